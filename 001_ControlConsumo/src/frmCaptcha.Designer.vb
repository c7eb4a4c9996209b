<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCaptcha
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCaptcha))
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.captchaValTxb = New System.Windows.Forms.TextBox()
        Me.ResultLbl = New System.Windows.Forms.Label()
        Me.BtnBuscar = New System.Windows.Forms.Button()
        Me.Button5 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butClose = New System.Windows.Forms.Button()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pictureBox1
        '
        Me.pictureBox1.Location = New System.Drawing.Point(31, 12)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(230, 56)
        Me.pictureBox1.TabIndex = 2
        Me.pictureBox1.TabStop = False
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(17, 89)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(73, 20)
        Me.label3.TabIndex = 11
        Me.label3.Text = "Captcha:"
        '
        'captchaValTxb
        '
        Me.captchaValTxb.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.captchaValTxb.Location = New System.Drawing.Point(93, 85)
        Me.captchaValTxb.Name = "captchaValTxb"
        Me.captchaValTxb.Size = New System.Drawing.Size(136, 29)
        Me.captchaValTxb.TabIndex = 1
        '
        'ResultLbl
        '
        Me.ResultLbl.AutoSize = True
        Me.ResultLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultLbl.Location = New System.Drawing.Point(24, 140)
        Me.ResultLbl.Name = "ResultLbl"
        Me.ResultLbl.Size = New System.Drawing.Size(29, 20)
        Me.ResultLbl.TabIndex = 14
        Me.ResultLbl.Text = "----"
        '
        'BtnBuscar
        '
        Me.BtnBuscar.Image = CType(resources.GetObject("BtnBuscar.Image"), System.Drawing.Image)
        Me.BtnBuscar.Location = New System.Drawing.Point(74, 172)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Size = New System.Drawing.Size(71, 58)
        Me.BtnBuscar.TabIndex = 15
        Me.BtnBuscar.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Appearance = CType(7, Syncfusion.Windows.Forms.ButtonAppearance)
        Me.Button5.BeforeTouchSize = New System.Drawing.Size(51, 49)
        Me.Button5.BorderStyleAdv = CType(2, Syncfusion.Windows.Forms.ButtonAdvBorderStyle)
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Image = My.Resources.Resources.Data_Synchronize1
        Me.Button5.Location = New System.Drawing.Point(267, 19)
        Me.Button5.Name = "Button5"
        Me.Button5.Office2010ColorScheme = CType(1, Syncfusion.Windows.Forms.Office2010Theme)
        Me.Button5.Size = New System.Drawing.Size(51, 49)
        Me.Button5.TabIndex = 107
        Me.Button5.ThemeName = "Office2010"
        Me.Button5.UseVisualStyle = True
        Me.Button5.UseVisualStyleBackColor = True
        '
        'butClose
        '
        Me.butClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butClose.BackgroundImage = My.Resources.Resources.Salir
        Me.butClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butClose.Location = New System.Drawing.Point(174, 169)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(70, 61)
        Me.butClose.TabIndex = 108
        Me.butClose.UseVisualStyleBackColor = True
        '
        'frmCaptcha
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 238)
        Me.Controls.Add(Me.butClose)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.BtnBuscar)
        Me.Controls.Add(Me.ResultLbl)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.captchaValTxb)
        Me.Controls.Add(Me.pictureBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCaptcha"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Captcha"
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pictureBox1 As PictureBox
    Private WithEvents label3 As Label
    Private WithEvents captchaValTxb As TextBox
    Private WithEvents ResultLbl As Label
    Friend WithEvents BtnBuscar As Button
    Friend WithEvents Button5 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butClose As Button
End Class
