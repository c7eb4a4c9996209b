<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPagondoConTecladoNumerico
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
        Dim BannerTextInfo20 As Syncfusion.Windows.Forms.BannerTextInfo = New Syncfusion.Windows.Forms.BannerTextInfo()
        Dim BannerTextInfo21 As Syncfusion.Windows.Forms.BannerTextInfo = New Syncfusion.Windows.Forms.BannerTextInfo()
        Dim BannerTextInfo22 As Syncfusion.Windows.Forms.BannerTextInfo = New Syncfusion.Windows.Forms.BannerTextInfo()
        Dim BannerTextInfo23 As Syncfusion.Windows.Forms.BannerTextInfo = New Syncfusion.Windows.Forms.BannerTextInfo()
        Me.Button1 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Button2 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button3 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button4 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button5 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button6 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button7 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button8 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button9 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button10 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button42 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butOK = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butClose = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.rbBs = New System.Windows.Forms.RadioButton()
        Me.rbDolares = New System.Windows.Forms.RadioButton()
        Me.txtTipoCambio = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button11 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button12 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button13 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button14 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button15 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button16 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button17 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button18 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.lblPagandoCon = New System.Windows.Forms.Label()
        Me.chbConTarjeta = New System.Windows.Forms.RadioButton()
        Me.chbConTarjeta2 = New System.Windows.Forms.RadioButton()
        Me.rbDolares2 = New System.Windows.Forms.RadioButton()
        Me.rbBs2 = New System.Windows.Forms.RadioButton()
        Me.Button29 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button30 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button31 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button32 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button33 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button34 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button35 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button36 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button37 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button38 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.txtCodigo2 = New System.Windows.Forms.TextBox()
        Me.Button39 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butPagar2Cuentas = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.cboCuentas1 = New System.Windows.Forms.ComboBox()
        Me.chbOtros = New System.Windows.Forms.RadioButton()
        Me.chbConQR = New System.Windows.Forms.RadioButton()
        Me.txtTarjeta1 = New System.Windows.Forms.TextBox()
        Me.BannerTextProvider1 = New Syncfusion.Windows.Forms.BannerTextProvider(Me.components)
        Me.txtTarjeta2 = New System.Windows.Forms.TextBox()
        Me.txtTarjeta24fin = New System.Windows.Forms.TextBox()
        Me.txtTarjeta24ini = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.butOk2 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.txtMontoPorPagar = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.butComa = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.chbEspecial = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button1.BeforeTouchSize = New System.Drawing.Size(70, 70)
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(156, 376)
        Me.Button1.Name = "Button1"
        Me.Button1.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button1.Size = New System.Drawing.Size(70, 70)
        Me.Button1.TabIndex = 92
        Me.Button1.Text = "1"
        Me.Button1.ThemeName = "Office2010"
        Me.Button1.UseVisualStyle = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtCodigo
        '
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(154, 187)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(216, 38)
        Me.txtCodigo.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button2.BeforeTouchSize = New System.Drawing.Size(70, 70)
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(228, 376)
        Me.Button2.Name = "Button2"
        Me.Button2.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button2.Size = New System.Drawing.Size(70, 70)
        Me.Button2.TabIndex = 94
        Me.Button2.Text = "2"
        Me.Button2.ThemeName = "Office2010"
        Me.Button2.UseVisualStyle = True
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button3.BeforeTouchSize = New System.Drawing.Size(70, 70)
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(300, 376)
        Me.Button3.Name = "Button3"
        Me.Button3.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button3.Size = New System.Drawing.Size(70, 70)
        Me.Button3.TabIndex = 95
        Me.Button3.Text = "3"
        Me.Button3.ThemeName = "Office2010"
        Me.Button3.UseVisualStyle = True
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button4.BeforeTouchSize = New System.Drawing.Size(70, 70)
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(156, 304)
        Me.Button4.Name = "Button4"
        Me.Button4.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button4.Size = New System.Drawing.Size(70, 70)
        Me.Button4.TabIndex = 96
        Me.Button4.Text = "4"
        Me.Button4.ThemeName = "Office2010"
        Me.Button4.UseVisualStyle = True
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button5.BeforeTouchSize = New System.Drawing.Size(70, 70)
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(228, 304)
        Me.Button5.Name = "Button5"
        Me.Button5.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button5.Size = New System.Drawing.Size(70, 70)
        Me.Button5.TabIndex = 100
        Me.Button5.Text = "5"
        Me.Button5.ThemeName = "Office2010"
        Me.Button5.UseVisualStyle = True
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button6.BeforeTouchSize = New System.Drawing.Size(70, 70)
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(300, 304)
        Me.Button6.Name = "Button6"
        Me.Button6.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button6.Size = New System.Drawing.Size(70, 70)
        Me.Button6.TabIndex = 99
        Me.Button6.Text = "6"
        Me.Button6.ThemeName = "Office2010"
        Me.Button6.UseVisualStyle = True
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button7.BeforeTouchSize = New System.Drawing.Size(70, 70)
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(156, 232)
        Me.Button7.Name = "Button7"
        Me.Button7.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button7.Size = New System.Drawing.Size(70, 70)
        Me.Button7.TabIndex = 98
        Me.Button7.Text = "7"
        Me.Button7.ThemeName = "Office2010"
        Me.Button7.UseVisualStyle = True
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button8.BeforeTouchSize = New System.Drawing.Size(70, 70)
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(228, 232)
        Me.Button8.Name = "Button8"
        Me.Button8.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button8.Size = New System.Drawing.Size(70, 70)
        Me.Button8.TabIndex = 97
        Me.Button8.Text = "8"
        Me.Button8.ThemeName = "Office2010"
        Me.Button8.UseVisualStyle = True
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button9.BeforeTouchSize = New System.Drawing.Size(70, 70)
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(300, 232)
        Me.Button9.Name = "Button9"
        Me.Button9.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button9.Size = New System.Drawing.Size(70, 70)
        Me.Button9.TabIndex = 101
        Me.Button9.Text = "9"
        Me.Button9.ThemeName = "Office2010"
        Me.Button9.UseVisualStyle = True
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button10.BeforeTouchSize = New System.Drawing.Size(70, 70)
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(228, 449)
        Me.Button10.Name = "Button10"
        Me.Button10.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button10.Size = New System.Drawing.Size(70, 70)
        Me.Button10.TabIndex = 102
        Me.Button10.Text = "0"
        Me.Button10.ThemeName = "Office2010"
        Me.Button10.UseVisualStyle = True
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button42.BeforeTouchSize = New System.Drawing.Size(70, 70)
        Me.Button42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button42.Location = New System.Drawing.Point(156, 449)
        Me.Button42.Name = "Button42"
        Me.Button42.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button42.Size = New System.Drawing.Size(70, 70)
        Me.Button42.TabIndex = 134
        Me.Button42.Text = "Borrar"
        Me.Button42.ThemeName = "Office2010"
        Me.Button42.UseVisualStyle = True
        Me.Button42.UseVisualStyleBackColor = True
        '
        'butOK
        '
        Me.butOK.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butOK.BeforeTouchSize = New System.Drawing.Size(104, 60)
        Me.butOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butOK.Location = New System.Drawing.Point(156, 522)
        Me.butOK.Name = "butOK"
        Me.butOK.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butOK.Size = New System.Drawing.Size(104, 60)
        Me.butOK.TabIndex = 136
        Me.butOK.Text = "OK (F5)"
        Me.butOK.ThemeName = "Office2010"
        Me.butOK.UseVisualStyle = True
        Me.butOK.UseVisualStyleBackColor = True
        '
        'butClose
        '
        Me.butClose.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butClose.BeforeTouchSize = New System.Drawing.Size(107, 60)
        Me.butClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butClose.Location = New System.Drawing.Point(263, 522)
        Me.butClose.Name = "butClose"
        Me.butClose.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butClose.Size = New System.Drawing.Size(107, 60)
        Me.butClose.TabIndex = 137
        Me.butClose.Text = "Cancelar " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Esc)"
        Me.butClose.ThemeName = "Office2010"
        Me.butClose.UseVisualStyle = True
        Me.butClose.UseVisualStyleBackColor = True
        '
        'rbBs
        '
        Me.rbBs.AutoSize = True
        Me.rbBs.Checked = True
        Me.rbBs.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbBs.Location = New System.Drawing.Point(51, 92)
        Me.rbBs.Name = "rbBs"
        Me.rbBs.Size = New System.Drawing.Size(55, 29)
        Me.rbBs.TabIndex = 138
        Me.rbBs.TabStop = True
        Me.rbBs.Text = "Bs"
        Me.rbBs.UseVisualStyleBackColor = True
        '
        'rbDolares
        '
        Me.rbDolares.AutoSize = True
        Me.rbDolares.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDolares.Location = New System.Drawing.Point(49, 128)
        Me.rbDolares.Name = "rbDolares"
        Me.rbDolares.Size = New System.Drawing.Size(65, 29)
        Me.rbDolares.TabIndex = 139
        Me.rbDolares.Text = "$us"
        Me.rbDolares.UseVisualStyleBackColor = True
        '
        'txtTipoCambio
        '
        Me.txtTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoCambio.Location = New System.Drawing.Point(337, 20)
        Me.txtTipoCambio.Name = "txtTipoCambio"
        Me.txtTipoCambio.ReadOnly = True
        Me.txtTipoCambio.Size = New System.Drawing.Size(87, 29)
        Me.txtTipoCambio.TabIndex = 140
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(307, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 18)
        Me.Label5.TabIndex = 141
        Me.Label5.Text = "TC"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button11
        '
        Me.Button11.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button11.BeforeTouchSize = New System.Drawing.Size(88, 43)
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(25, 190)
        Me.Button11.Name = "Button11"
        Me.Button11.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button11.Size = New System.Drawing.Size(88, 43)
        Me.Button11.TabIndex = 142
        Me.Button11.Text = "1"
        Me.Button11.ThemeName = "Office2010"
        Me.Button11.UseVisualStyle = True
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button12.BeforeTouchSize = New System.Drawing.Size(88, 43)
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(25, 236)
        Me.Button12.Name = "Button12"
        Me.Button12.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button12.Size = New System.Drawing.Size(88, 43)
        Me.Button12.TabIndex = 143
        Me.Button12.Text = "2"
        Me.Button12.ThemeName = "Office2010"
        Me.Button12.UseVisualStyle = True
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button13.BeforeTouchSize = New System.Drawing.Size(88, 43)
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(25, 282)
        Me.Button13.Name = "Button13"
        Me.Button13.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button13.Size = New System.Drawing.Size(88, 43)
        Me.Button13.TabIndex = 144
        Me.Button13.Text = "5"
        Me.Button13.ThemeName = "Office2010"
        Me.Button13.UseVisualStyle = True
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button14.BeforeTouchSize = New System.Drawing.Size(88, 43)
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(25, 328)
        Me.Button14.Name = "Button14"
        Me.Button14.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button14.Size = New System.Drawing.Size(88, 43)
        Me.Button14.TabIndex = 145
        Me.Button14.Text = "10"
        Me.Button14.ThemeName = "Office2010"
        Me.Button14.UseVisualStyle = True
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button15.BeforeTouchSize = New System.Drawing.Size(88, 43)
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(25, 374)
        Me.Button15.Name = "Button15"
        Me.Button15.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button15.Size = New System.Drawing.Size(88, 43)
        Me.Button15.TabIndex = 146
        Me.Button15.Text = "20"
        Me.Button15.ThemeName = "Office2010"
        Me.Button15.UseVisualStyle = True
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button16.BeforeTouchSize = New System.Drawing.Size(88, 43)
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.Location = New System.Drawing.Point(25, 420)
        Me.Button16.Name = "Button16"
        Me.Button16.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button16.Size = New System.Drawing.Size(88, 43)
        Me.Button16.TabIndex = 147
        Me.Button16.Text = "50"
        Me.Button16.ThemeName = "Office2010"
        Me.Button16.UseVisualStyle = True
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button17.BeforeTouchSize = New System.Drawing.Size(88, 43)
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(25, 466)
        Me.Button17.Name = "Button17"
        Me.Button17.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button17.Size = New System.Drawing.Size(88, 43)
        Me.Button17.TabIndex = 148
        Me.Button17.Text = "100"
        Me.Button17.ThemeName = "Office2010"
        Me.Button17.UseVisualStyle = True
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button18.BeforeTouchSize = New System.Drawing.Size(88, 43)
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(25, 512)
        Me.Button18.Name = "Button18"
        Me.Button18.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button18.Size = New System.Drawing.Size(88, 43)
        Me.Button18.TabIndex = 149
        Me.Button18.Text = "200"
        Me.Button18.ThemeName = "Office2010"
        Me.Button18.UseVisualStyle = True
        Me.Button18.UseVisualStyleBackColor = True
        '
        'lblPagandoCon
        '
        Me.lblPagandoCon.AutoSize = True
        Me.lblPagandoCon.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPagandoCon.Location = New System.Drawing.Point(20, 166)
        Me.lblPagandoCon.Name = "lblPagandoCon"
        Me.lblPagandoCon.Size = New System.Drawing.Size(96, 18)
        Me.lblPagandoCon.TabIndex = 150
        Me.lblPagandoCon.Text = "Pagando con"
        Me.lblPagandoCon.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chbConTarjeta
        '
        Me.chbConTarjeta.AutoSize = True
        Me.chbConTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me.chbConTarjeta.Location = New System.Drawing.Point(127, 85)
        Me.chbConTarjeta.Name = "chbConTarjeta"
        Me.chbConTarjeta.Size = New System.Drawing.Size(142, 29)
        Me.chbConTarjeta.TabIndex = 151
        Me.chbConTarjeta.Text = "Tarjeta (F4)"
        Me.chbConTarjeta.UseVisualStyleBackColor = True
        '
        'chbConTarjeta2
        '
        Me.chbConTarjeta2.AutoSize = True
        Me.chbConTarjeta2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbConTarjeta2.Location = New System.Drawing.Point(104, 51)
        Me.chbConTarjeta2.Name = "chbConTarjeta2"
        Me.chbConTarjeta2.Size = New System.Drawing.Size(107, 33)
        Me.chbConTarjeta2.TabIndex = 179
        Me.chbConTarjeta2.Text = "Tarjeta"
        Me.chbConTarjeta2.UseVisualStyleBackColor = True
        '
        'rbDolares2
        '
        Me.rbDolares2.AutoSize = True
        Me.rbDolares2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDolares2.Location = New System.Drawing.Point(29, 47)
        Me.rbDolares2.Name = "rbDolares2"
        Me.rbDolares2.Size = New System.Drawing.Size(69, 33)
        Me.rbDolares2.TabIndex = 167
        Me.rbDolares2.Text = "$us"
        Me.rbDolares2.UseVisualStyleBackColor = True
        '
        'rbBs2
        '
        Me.rbBs2.AutoSize = True
        Me.rbBs2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbBs2.Location = New System.Drawing.Point(31, 15)
        Me.rbBs2.Name = "rbBs2"
        Me.rbBs2.Size = New System.Drawing.Size(59, 33)
        Me.rbBs2.TabIndex = 166
        Me.rbBs2.Text = "Bs"
        Me.rbBs2.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button29.BeforeTouchSize = New System.Drawing.Size(64, 64)
        Me.Button29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button29.Location = New System.Drawing.Point(34, 331)
        Me.Button29.Name = "Button29"
        Me.Button29.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button29.Size = New System.Drawing.Size(64, 64)
        Me.Button29.TabIndex = 163
        Me.Button29.Text = "Borrar"
        Me.Button29.ThemeName = "Office2010"
        Me.Button29.UseVisualStyle = True
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button30.BeforeTouchSize = New System.Drawing.Size(64, 64)
        Me.Button30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.Location = New System.Drawing.Point(103, 332)
        Me.Button30.Name = "Button30"
        Me.Button30.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button30.Size = New System.Drawing.Size(64, 64)
        Me.Button30.TabIndex = 162
        Me.Button30.Text = "0"
        Me.Button30.ThemeName = "Office2010"
        Me.Button30.UseVisualStyle = True
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button31.BeforeTouchSize = New System.Drawing.Size(64, 64)
        Me.Button31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button31.Location = New System.Drawing.Point(171, 131)
        Me.Button31.Name = "Button31"
        Me.Button31.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button31.Size = New System.Drawing.Size(64, 64)
        Me.Button31.TabIndex = 161
        Me.Button31.Text = "9"
        Me.Button31.ThemeName = "Office2010"
        Me.Button31.UseVisualStyle = True
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button32.BeforeTouchSize = New System.Drawing.Size(64, 64)
        Me.Button32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button32.Location = New System.Drawing.Point(103, 198)
        Me.Button32.Name = "Button32"
        Me.Button32.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button32.Size = New System.Drawing.Size(64, 64)
        Me.Button32.TabIndex = 160
        Me.Button32.Text = "5"
        Me.Button32.ThemeName = "Office2010"
        Me.Button32.UseVisualStyle = True
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button33.BeforeTouchSize = New System.Drawing.Size(64, 64)
        Me.Button33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.Location = New System.Drawing.Point(171, 198)
        Me.Button33.Name = "Button33"
        Me.Button33.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button33.Size = New System.Drawing.Size(64, 64)
        Me.Button33.TabIndex = 159
        Me.Button33.Text = "6"
        Me.Button33.ThemeName = "Office2010"
        Me.Button33.UseVisualStyle = True
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button34.BeforeTouchSize = New System.Drawing.Size(64, 64)
        Me.Button34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.Location = New System.Drawing.Point(34, 129)
        Me.Button34.Name = "Button34"
        Me.Button34.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button34.Size = New System.Drawing.Size(64, 64)
        Me.Button34.TabIndex = 158
        Me.Button34.Text = "7"
        Me.Button34.ThemeName = "Office2010"
        Me.Button34.UseVisualStyle = True
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button35.BeforeTouchSize = New System.Drawing.Size(64, 64)
        Me.Button35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.Location = New System.Drawing.Point(103, 131)
        Me.Button35.Name = "Button35"
        Me.Button35.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button35.Size = New System.Drawing.Size(64, 64)
        Me.Button35.TabIndex = 157
        Me.Button35.Text = "8"
        Me.Button35.ThemeName = "Office2010"
        Me.Button35.UseVisualStyle = True
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Button36
        '
        Me.Button36.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button36.BeforeTouchSize = New System.Drawing.Size(64, 64)
        Me.Button36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button36.Location = New System.Drawing.Point(34, 196)
        Me.Button36.Name = "Button36"
        Me.Button36.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button36.Size = New System.Drawing.Size(64, 64)
        Me.Button36.TabIndex = 156
        Me.Button36.Text = "4"
        Me.Button36.ThemeName = "Office2010"
        Me.Button36.UseVisualStyle = True
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button37.BeforeTouchSize = New System.Drawing.Size(64, 64)
        Me.Button37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button37.Location = New System.Drawing.Point(171, 265)
        Me.Button37.Name = "Button37"
        Me.Button37.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button37.Size = New System.Drawing.Size(64, 64)
        Me.Button37.TabIndex = 155
        Me.Button37.Text = "3"
        Me.Button37.ThemeName = "Office2010"
        Me.Button37.UseVisualStyle = True
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button38.BeforeTouchSize = New System.Drawing.Size(64, 64)
        Me.Button38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button38.Location = New System.Drawing.Point(103, 265)
        Me.Button38.Name = "Button38"
        Me.Button38.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button38.Size = New System.Drawing.Size(64, 64)
        Me.Button38.TabIndex = 154
        Me.Button38.Text = "2"
        Me.Button38.ThemeName = "Office2010"
        Me.Button38.UseVisualStyle = True
        Me.Button38.UseVisualStyleBackColor = True
        '
        'txtCodigo2
        '
        Me.txtCodigo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo2.Location = New System.Drawing.Point(34, 86)
        Me.txtCodigo2.Name = "txtCodigo2"
        Me.txtCodigo2.Size = New System.Drawing.Size(201, 38)
        Me.txtCodigo2.TabIndex = 152
        Me.txtCodigo2.Text = "0"
        '
        'Button39
        '
        Me.Button39.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.Button39.BeforeTouchSize = New System.Drawing.Size(64, 64)
        Me.Button39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button39.Location = New System.Drawing.Point(34, 263)
        Me.Button39.Name = "Button39"
        Me.Button39.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button39.Size = New System.Drawing.Size(64, 64)
        Me.Button39.TabIndex = 153
        Me.Button39.Text = "1"
        Me.Button39.ThemeName = "Office2010"
        Me.Button39.UseVisualStyle = True
        Me.Button39.UseVisualStyleBackColor = True
        '
        'butPagar2Cuentas
        '
        Me.butPagar2Cuentas.BeforeTouchSize = New System.Drawing.Size(50, 52)
        Me.butPagar2Cuentas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butPagar2Cuentas.Location = New System.Drawing.Point(489, 14)
        Me.butPagar2Cuentas.Name = "butPagar2Cuentas"
        Me.butPagar2Cuentas.Size = New System.Drawing.Size(50, 52)
        Me.butPagar2Cuentas.TabIndex = 180
        Me.butPagar2Cuentas.Text = ">>"
        Me.butPagar2Cuentas.UseVisualStyleBackColor = True
        Me.butPagar2Cuentas.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(376, 198)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 18)
        Me.Label2.TabIndex = 182
        Me.Label2.Text = "Monto"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!)
        Me.RadioButton1.Location = New System.Drawing.Point(8, 12)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(68, 24)
        Me.RadioButton1.TabIndex = 184
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Mesa"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!)
        Me.RadioButton2.Location = New System.Drawing.Point(7, 38)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(73, 24)
        Me.RadioButton2.TabIndex = 185
        Me.RadioButton2.Text = "Llevar"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Visible = False
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!)
        Me.RadioButton4.Location = New System.Drawing.Point(148, 38)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(64, 24)
        Me.RadioButton4.TabIndex = 187
        Me.RadioButton4.Text = "Moto"
        Me.RadioButton4.UseVisualStyleBackColor = True
        Me.RadioButton4.Visible = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!)
        Me.RadioButton3.Location = New System.Drawing.Point(84, 38)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(61, 24)
        Me.RadioButton3.TabIndex = 186
        Me.RadioButton3.Text = "Auto"
        Me.RadioButton3.UseVisualStyleBackColor = True
        Me.RadioButton3.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(397, 13)
        Me.Label4.TabIndex = 188
        Me.Label4.Text = "----------------------------------------------------------------------------------------------------------------------------------"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton5)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(32, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(409, 65)
        Me.GroupBox1.TabIndex = 189
        Me.GroupBox1.TabStop = False
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!)
        Me.RadioButton5.Location = New System.Drawing.Point(218, 38)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(106, 24)
        Me.RadioButton5.TabIndex = 188
        Me.RadioButton5.Text = "PedidosYa"
        Me.RadioButton5.UseVisualStyleBackColor = True
        Me.RadioButton5.Visible = False
        '
        'cboCuentas1
        '
        Me.cboCuentas1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCuentas1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCuentas1.FormattingEnabled = True
        Me.cboCuentas1.Location = New System.Drawing.Point(203, 119)
        Me.cboCuentas1.Name = "cboCuentas1"
        Me.cboCuentas1.Size = New System.Drawing.Size(250, 26)
        Me.cboCuentas1.TabIndex = 190
        Me.cboCuentas1.Visible = False
        '
        'chbOtros
        '
        Me.chbOtros.AutoSize = True
        Me.chbOtros.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbOtros.Location = New System.Drawing.Point(127, 118)
        Me.chbOtros.Name = "chbOtros"
        Me.chbOtros.Size = New System.Drawing.Size(82, 29)
        Me.chbOtros.TabIndex = 191
        Me.chbOtros.Text = "Otros"
        Me.chbOtros.UseVisualStyleBackColor = True
        '
        'chbConQR
        '
        Me.chbConQR.AutoSize = True
        Me.chbConQR.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbConQR.Location = New System.Drawing.Point(127, 153)
        Me.chbConQR.Name = "chbConQR"
        Me.chbConQR.Size = New System.Drawing.Size(106, 29)
        Me.chbConQR.TabIndex = 192
        Me.chbConQR.Text = "Con QR"
        Me.chbConQR.UseVisualStyleBackColor = True
        '
        'txtTarjeta1
        '
        BannerTextInfo20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BannerTextInfo20.Text = "4 Nros"
        BannerTextInfo20.Visible = True
        Me.BannerTextProvider1.SetBannerText(Me.txtTarjeta1, BannerTextInfo20)
        Me.txtTarjeta1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTarjeta1.Location = New System.Drawing.Point(270, 84)
        Me.txtTarjeta1.Name = "txtTarjeta1"
        Me.txtTarjeta1.Size = New System.Drawing.Size(67, 29)
        Me.txtTarjeta1.TabIndex = 193
        Me.txtTarjeta1.Visible = False
        '
        'txtTarjeta2
        '
        BannerTextInfo21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BannerTextInfo21.Text = "4 Nros"
        BannerTextInfo21.Visible = True
        Me.BannerTextProvider1.SetBannerText(Me.txtTarjeta2, BannerTextInfo21)
        Me.txtTarjeta2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTarjeta2.Location = New System.Drawing.Point(343, 84)
        Me.txtTarjeta2.Name = "txtTarjeta2"
        Me.txtTarjeta2.Size = New System.Drawing.Size(67, 29)
        Me.txtTarjeta2.TabIndex = 194
        Me.txtTarjeta2.Visible = False
        '
        'txtTarjeta24fin
        '
        BannerTextInfo22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BannerTextInfo22.Text = "4 Nros"
        BannerTextInfo22.Visible = True
        Me.BannerTextProvider1.SetBannerText(Me.txtTarjeta24fin, BannerTextInfo22)
        Me.txtTarjeta24fin.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTarjeta24fin.Location = New System.Drawing.Point(180, 20)
        Me.txtTarjeta24fin.Name = "txtTarjeta24fin"
        Me.txtTarjeta24fin.Size = New System.Drawing.Size(67, 29)
        Me.txtTarjeta24fin.TabIndex = 196
        Me.txtTarjeta24fin.Visible = False
        '
        'txtTarjeta24ini
        '
        BannerTextInfo23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BannerTextInfo23.Text = "4 Nros"
        BannerTextInfo23.Visible = True
        Me.BannerTextProvider1.SetBannerText(Me.txtTarjeta24ini, BannerTextInfo23)
        Me.txtTarjeta24ini.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTarjeta24ini.Location = New System.Drawing.Point(107, 20)
        Me.txtTarjeta24ini.Name = "txtTarjeta24ini"
        Me.txtTarjeta24ini.Size = New System.Drawing.Size(67, 29)
        Me.txtTarjeta24ini.TabIndex = 195
        Me.txtTarjeta24ini.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.butOk2)
        Me.GroupBox2.Controls.Add(Me.txtTarjeta24fin)
        Me.GroupBox2.Controls.Add(Me.txtTarjeta24ini)
        Me.GroupBox2.Controls.Add(Me.chbConTarjeta2)
        Me.GroupBox2.Controls.Add(Me.rbDolares2)
        Me.GroupBox2.Controls.Add(Me.rbBs2)
        Me.GroupBox2.Controls.Add(Me.Button29)
        Me.GroupBox2.Controls.Add(Me.Button30)
        Me.GroupBox2.Controls.Add(Me.Button31)
        Me.GroupBox2.Controls.Add(Me.Button32)
        Me.GroupBox2.Controls.Add(Me.Button33)
        Me.GroupBox2.Controls.Add(Me.Button34)
        Me.GroupBox2.Controls.Add(Me.Button35)
        Me.GroupBox2.Controls.Add(Me.Button36)
        Me.GroupBox2.Controls.Add(Me.Button37)
        Me.GroupBox2.Controls.Add(Me.Button38)
        Me.GroupBox2.Controls.Add(Me.txtCodigo2)
        Me.GroupBox2.Controls.Add(Me.Button39)
        Me.GroupBox2.Location = New System.Drawing.Point(472, 72)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(291, 414)
        Me.GroupBox2.TabIndex = 197
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Complemento"
        Me.GroupBox2.Visible = False
        '
        'butOk2
        '
        Me.butOk2.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butOk2.BeforeTouchSize = New System.Drawing.Size(64, 64)
        Me.butOk2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butOk2.Location = New System.Drawing.Point(173, 333)
        Me.butOk2.Name = "butOk2"
        Me.butOk2.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butOk2.Size = New System.Drawing.Size(64, 64)
        Me.butOk2.TabIndex = 199
        Me.butOk2.Text = "OK"
        Me.butOk2.ThemeName = "Office2010"
        Me.butOk2.UseVisualStyle = True
        Me.butOk2.UseVisualStyleBackColor = True
        '
        'txtMontoPorPagar
        '
        Me.txtMontoPorPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMontoPorPagar.Location = New System.Drawing.Point(154, 17)
        Me.txtMontoPorPagar.Name = "txtMontoPorPagar"
        Me.txtMontoPorPagar.ReadOnly = True
        Me.txtMontoPorPagar.Size = New System.Drawing.Size(143, 38)
        Me.txtMontoPorPagar.TabIndex = 197
        Me.txtMontoPorPagar.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(46, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 24)
        Me.Label1.TabIndex = 198
        Me.Label1.Text = "Por Pagar"
        '
        'butComa
        '
        Me.butComa.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.butComa.BeforeTouchSize = New System.Drawing.Size(70, 70)
        Me.butComa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butComa.Location = New System.Drawing.Point(300, 449)
        Me.butComa.Name = "butComa"
        Me.butComa.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butComa.Size = New System.Drawing.Size(70, 70)
        Me.butComa.TabIndex = 199
        Me.butComa.Text = ","
        Me.butComa.ThemeName = "Office2010"
        Me.butComa.UseVisualStyle = True
        Me.butComa.UseVisualStyleBackColor = True
        '
        'chbEspecial
        '
        Me.chbEspecial.AutoSize = True
        Me.chbEspecial.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbEspecial.Location = New System.Drawing.Point(250, 151)
        Me.chbEspecial.Name = "chbEspecial"
        Me.chbEspecial.Size = New System.Drawing.Size(112, 29)
        Me.chbEspecial.TabIndex = 191
        Me.chbEspecial.Text = "Especial"
        Me.chbEspecial.UseVisualStyleBackColor = True
        Me.chbEspecial.Visible = False
        '
        'frmPagondoConTecladoNumerico
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(461, 593)
        Me.Controls.Add(Me.butComa)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtTarjeta2)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.butClose)
        Me.Controls.Add(Me.txtTipoCambio)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.butPagar2Cuentas)
        Me.Controls.Add(Me.Button42)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtTarjeta1)
        Me.Controls.Add(Me.chbConQR)
        Me.Controls.Add(Me.cboCuentas1)
        Me.Controls.Add(Me.chbEspecial)
        Me.Controls.Add(Me.chbOtros)
        Me.Controls.Add(Me.chbConTarjeta)
        Me.Controls.Add(Me.rbBs)
        Me.Controls.Add(Me.rbDolares)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblPagandoCon)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMontoPorPagar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "frmPagondoConTecladoNumerico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Teclado Numerico"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents rbBs As System.Windows.Forms.RadioButton
    Friend WithEvents rbDolares As System.Windows.Forms.RadioButton
    Friend WithEvents txtTipoCambio As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblPagandoCon As System.Windows.Forms.Label
    Friend WithEvents chbConTarjeta As System.Windows.Forms.RadioButton
    Friend WithEvents chbConTarjeta2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbDolares2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbBs2 As System.Windows.Forms.RadioButton
    Friend WithEvents txtCodigo2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button2 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button3 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button4 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button5 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button6 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button7 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button8 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button9 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button10 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button42 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butOK As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butClose As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button11 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button12 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button13 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button14 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button15 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button16 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button17 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button18 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button29 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button30 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button31 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button32 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button33 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button34 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button35 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button36 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button37 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button38 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button39 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butPagar2Cuentas As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents cboCuentas1 As System.Windows.Forms.ComboBox
    Friend WithEvents chbOtros As System.Windows.Forms.RadioButton
    Friend WithEvents chbConQR As System.Windows.Forms.RadioButton
    Friend WithEvents txtTarjeta1 As System.Windows.Forms.TextBox
    Friend WithEvents BannerTextProvider1 As Syncfusion.Windows.Forms.BannerTextProvider
    Friend WithEvents txtTarjeta2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTarjeta24fin As System.Windows.Forms.TextBox
    Friend WithEvents txtTarjeta24ini As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMontoPorPagar As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents butOk2 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butComa As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents chbEspecial As System.Windows.Forms.RadioButton
End Class
