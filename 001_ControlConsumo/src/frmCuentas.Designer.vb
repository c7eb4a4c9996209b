<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCuentas
    Inherits ControlConsumo.FrmAheredar2

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvGrilla = New System.Windows.Forms.DataGridView()
        Me.lblPropina = New System.Windows.Forms.Label()
        Me.chbFacturarPropina = New System.Windows.Forms.CheckBox()
        CType(Me.dgvGrilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvGrilla
        '
        Me.dgvGrilla.AllowUserToAddRows = False
        Me.dgvGrilla.AllowUserToDeleteRows = False
        Me.dgvGrilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGrilla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGrilla.Location = New System.Drawing.Point(0, 39)
        Me.dgvGrilla.Name = "dgvGrilla"
        Me.dgvGrilla.ReadOnly = True
        Me.dgvGrilla.Size = New System.Drawing.Size(893, 422)
        Me.dgvGrilla.TabIndex = 12
        '
        'lblPropina
        '
        Me.lblPropina.AutoSize = True
        Me.lblPropina.Location = New System.Drawing.Point(342, 10)
        Me.lblPropina.Name = "lblPropina"
        Me.lblPropina.Size = New System.Drawing.Size(123, 13)
        Me.lblPropina.TabIndex = 1000000047
        Me.lblPropina.Text = "Propina en Facturacion :"
        '
        'chbFacturarPropina
        '
        Me.chbFacturarPropina.AutoSize = True
        Me.chbFacturarPropina.Location = New System.Drawing.Point(469, 10)
        Me.chbFacturarPropina.Name = "chbFacturarPropina"
        Me.chbFacturarPropina.Size = New System.Drawing.Size(15, 14)
        Me.chbFacturarPropina.TabIndex = 1000000046
        Me.chbFacturarPropina.UseVisualStyleBackColor = True
        '
        'frmCuentas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(893, 461)
        Me.Controls.Add(Me.lblPropina)
        Me.Controls.Add(Me.chbFacturarPropina)
        Me.Controls.Add(Me.dgvGrilla)
        Me.KeyPreview = True
        Me.Name = "frmCuentas"
        Me.Controls.SetChildIndex(Me.dgvGrilla, 0)
        Me.Controls.SetChildIndex(Me.chbFacturarPropina, 0)
        Me.Controls.SetChildIndex(Me.lblPropina, 0)
        CType(Me.dgvGrilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvGrilla As System.Windows.Forms.DataGridView
    Friend WithEvents lblPropina As System.Windows.Forms.Label
    Friend WithEvents chbFacturarPropina As System.Windows.Forms.CheckBox
End Class
