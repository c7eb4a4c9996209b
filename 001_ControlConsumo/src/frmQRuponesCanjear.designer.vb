<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQRuponesCanjear
    Inherits System.Windows.Forms.Form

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
        Me.butCanjear = New System.Windows.Forms.Button()
        Me.butValidar = New System.Windows.Forms.Button()
        Me.lblResultado = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'butCanjear
        '
        Me.butCanjear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCanjear.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCanjear.Location = New System.Drawing.Point(369, 12)
        Me.butCanjear.Name = "butCanjear"
        Me.butCanjear.Size = New System.Drawing.Size(99, 39)
        Me.butCanjear.TabIndex = 10
        Me.butCanjear.Text = "Canjear "
        Me.butCanjear.UseVisualStyleBackColor = True
        Me.butCanjear.Visible = False
        '
        'butValidar
        '
        Me.butValidar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butValidar.Location = New System.Drawing.Point(256, 12)
        Me.butValidar.Name = "butValidar"
        Me.butValidar.Size = New System.Drawing.Size(107, 39)
        Me.butValidar.TabIndex = 9
        Me.butValidar.Text = "Validar"
        Me.butValidar.UseVisualStyleBackColor = True
        '
        'lblResultado
        '
        Me.lblResultado.AutoSize = True
        Me.lblResultado.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultado.Location = New System.Drawing.Point(24, 67)
        Me.lblResultado.Name = "lblResultado"
        Me.lblResultado.Size = New System.Drawing.Size(94, 24)
        Me.lblResultado.TabIndex = 11
        Me.lblResultado.Text = "Resultado"
        '
        'txtCodigo
        '
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(37, 14)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(197, 31)
        Me.txtCodigo.TabIndex = 8
        '
        'frmQRuponesCanjear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(491, 301)
        Me.Controls.Add(Me.butCanjear)
        Me.Controls.Add(Me.butValidar)
        Me.Controls.Add(Me.lblResultado)
        Me.Controls.Add(Me.txtCodigo)
        Me.Name = "frmQRuponesCanjear"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "QRupones"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents butCanjear As Button
    Friend WithEvents butValidar As Button
    Friend WithEvents lblResultado As Label
    Friend WithEvents txtCodigo As TextBox
End Class
