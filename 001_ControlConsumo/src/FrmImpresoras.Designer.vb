<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImpresoras
    Inherits ControlConsumo.FrmAheredar2

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImpresoras))
        Me.dgvGrilla1 = New System.Windows.Forms.DataGridView()
        Me.chbAgruparPorNombreFisico = New System.Windows.Forms.CheckBox()
        CType(Me.dgvGrilla1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvGrilla1
        '
        Me.dgvGrilla1.AllowUserToAddRows = False
        Me.dgvGrilla1.AllowUserToDeleteRows = False
        Me.dgvGrilla1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGrilla1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGrilla1.Location = New System.Drawing.Point(0, 39)
        Me.dgvGrilla1.Name = "dgvGrilla1"
        Me.dgvGrilla1.ReadOnly = True
        Me.dgvGrilla1.Size = New System.Drawing.Size(729, 422)
        Me.dgvGrilla1.TabIndex = 38
        '
        'chbAgruparPorNombreFisico
        '
        Me.chbAgruparPorNombreFisico.AutoSize = True
        Me.chbAgruparPorNombreFisico.Location = New System.Drawing.Point(347, 12)
        Me.chbAgruparPorNombreFisico.Name = "chbAgruparPorNombreFisico"
        Me.chbAgruparPorNombreFisico.Size = New System.Drawing.Size(204, 17)
        Me.chbAgruparPorNombreFisico.TabIndex = 1000000045
        Me.chbAgruparPorNombreFisico.Text = "Agrupar Comandas por Nombre Fisico"
        Me.chbAgruparPorNombreFisico.UseVisualStyleBackColor = True
        '
        'FrmImpresoras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(729, 461)
        Me.Controls.Add(Me.chbAgruparPorNombreFisico)
        Me.Controls.Add(Me.dgvGrilla1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmImpresoras"
        Me.Text = "FrmImpresoras"
        Me.Controls.SetChildIndex(Me.dgvGrilla1, 0)
        Me.Controls.SetChildIndex(Me.chbAgruparPorNombreFisico, 0)
        CType(Me.dgvGrilla1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvGrilla1 As System.Windows.Forms.DataGridView
    Friend WithEvents chbAgruparPorNombreFisico As CheckBox
End Class
