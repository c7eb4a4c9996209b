<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCodigosFacturas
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
        Me.butCertificacion = New System.Windows.Forms.Button()
        Me.butListanegra = New System.Windows.Forms.Button()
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
        Me.dgvGrilla.Size = New System.Drawing.Size(1008, 422)
        Me.dgvGrilla.TabIndex = 12
        '
        'butCertificacion
        '
        Me.butCertificacion.Location = New System.Drawing.Point(510, 7)
        Me.butCertificacion.Name = "butCertificacion"
        Me.butCertificacion.Size = New System.Drawing.Size(75, 23)
        Me.butCertificacion.TabIndex = 39
        Me.butCertificacion.Text = "Certificacion"
        Me.butCertificacion.UseVisualStyleBackColor = True
        Me.butCertificacion.Visible = False
        '
        'butListanegra
        '
        Me.butListanegra.BackColor = System.Drawing.Color.White
        Me.butListanegra.Location = New System.Drawing.Point(396, 5)
        Me.butListanegra.Name = "butListanegra"
        Me.butListanegra.Size = New System.Drawing.Size(92, 25)
        Me.butListanegra.TabIndex = 153
        Me.butListanegra.Text = "Lista Negra"
        Me.butListanegra.UseVisualStyleBackColor = False
        '
        'frmCodigosFacturas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1008, 461)
        Me.Controls.Add(Me.butListanegra)
        Me.Controls.Add(Me.butCertificacion)
        Me.Controls.Add(Me.dgvGrilla)
        Me.KeyPreview = True
        Me.Name = "frmCodigosFacturas"
        Me.Controls.SetChildIndex(Me.dgvGrilla, 0)
        Me.Controls.SetChildIndex(Me.butCertificacion, 0)
        Me.Controls.SetChildIndex(Me.butListanegra, 0)
        CType(Me.dgvGrilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvGrilla As System.Windows.Forms.DataGridView
    Friend WithEvents butCertificacion As System.Windows.Forms.Button
    Friend WithEvents butListanegra As System.Windows.Forms.Button
End Class
