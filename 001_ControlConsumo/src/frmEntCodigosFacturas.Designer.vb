<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntCodigosFacturas
    Inherits ControlConsumo.FrmAHeredarEnt2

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
        Me.components = New System.ComponentModel.Container()
        Dim BannerTextInfo1 As Syncfusion.Windows.Forms.BannerTextInfo = New Syncfusion.Windows.Forms.BannerTextInfo()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FechaDesdeDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.FechaHastaDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LlaveCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.txtAutorizacion = New ControlConsumo.CuadroDeTexto()
        Me.txtNroInicial = New ControlConsumo.CuadroDeTexto()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNIT = New ControlConsumo.CuadroDeTexto()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chbActivo = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.BannerTextProvider1 = New Syncfusion.Windows.Forms.BannerTextProvider(Me.components)
        Me.Label12 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(35, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 26)
        Me.Label1.TabIndex = 1000000002
        Me.Label1.Text = "Desde" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Fecha Tramite"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FechaDesdeDateTimePicker
        '
        Me.HelpProvider1.SetHelpString(Me.FechaDesdeDateTimePicker, "Fecha que se genero la dosificacion, verifiquela en el PDF ")
        Me.FechaDesdeDateTimePicker.Location = New System.Drawing.Point(114, 74)
        Me.FechaDesdeDateTimePicker.Name = "FechaDesdeDateTimePicker"
        Me.HelpProvider1.SetShowHelp(Me.FechaDesdeDateTimePicker, True)
        Me.FechaDesdeDateTimePicker.Size = New System.Drawing.Size(186, 20)
        Me.FechaDesdeDateTimePicker.TabIndex = 2
        '
        'FechaHastaDateTimePicker
        '
        Me.HelpProvider1.SetHelpString(Me.FechaHastaDateTimePicker, "Fecha que expira la dosificacion, verifiquela en el PDF ")
        Me.FechaHastaDateTimePicker.Location = New System.Drawing.Point(114, 115)
        Me.FechaHastaDateTimePicker.Name = "FechaHastaDateTimePicker"
        Me.HelpProvider1.SetShowHelp(Me.FechaHastaDateTimePicker, True)
        Me.FechaHastaDateTimePicker.Size = New System.Drawing.Size(186, 20)
        Me.FechaHastaDateTimePicker.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 26)
        Me.Label2.TabIndex = 1000000004
        Me.Label2.Text = "Hasta" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Fecha Limite Emision"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(77, 227)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 1000000007
        Me.Label3.Text = "Llave"
        '
        'LlaveCuadroDeTexto
        '
        Me.LlaveCuadroDeTexto.EsUnicoCampo = ""
        Me.LlaveCuadroDeTexto.EsUnicoCampoID = ""
        Me.LlaveCuadroDeTexto.EsUnicoID = 0
        Me.LlaveCuadroDeTexto.EsUnicoTabla = ""
        Me.HelpProvider1.SetHelpString(Me.LlaveCuadroDeTexto, "Esta llave se encuentra en el txt de la dosificacion, copiela tal cual esta ahi.")
        Me.LlaveCuadroDeTexto.Location = New System.Drawing.Point(114, 223)
        Me.LlaveCuadroDeTexto.Minimo = 0
        Me.LlaveCuadroDeTexto.Modificado = False
        Me.LlaveCuadroDeTexto.Name = "LlaveCuadroDeTexto"
        Me.LlaveCuadroDeTexto.Numerico_EsNumerico = False
        Me.LlaveCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.LlaveCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.LlaveCuadroDeTexto.Obligatorio = True
        Me.LlaveCuadroDeTexto.ParametroID = 0
        Me.HelpProvider1.SetShowHelp(Me.LlaveCuadroDeTexto, True)
        Me.LlaveCuadroDeTexto.Size = New System.Drawing.Size(424, 20)
        Me.LlaveCuadroDeTexto.TabIndex = 7
        Me.LlaveCuadroDeTexto.ValorMaximo = 0.0R
        Me.LlaveCuadroDeTexto.ValorMinimo = 0.0R
        '
        'txtAutorizacion
        '
        BannerTextInfo1.Text = "*Normalmente son 15 digitos"
        BannerTextInfo1.Visible = True
        Me.BannerTextProvider1.SetBannerText(Me.txtAutorizacion, BannerTextInfo1)
        Me.txtAutorizacion.EsUnicoCampo = ""
        Me.txtAutorizacion.EsUnicoCampoID = ""
        Me.txtAutorizacion.EsUnicoID = 0
        Me.txtAutorizacion.EsUnicoTabla = ""
        Me.HelpProvider1.SetHelpString(Me.txtAutorizacion, "Codigo de Autorizacion que viene en el txt de la dosificacion (15 caracteres)")
        Me.txtAutorizacion.Location = New System.Drawing.Point(114, 173)
        Me.txtAutorizacion.Minimo = 0
        Me.txtAutorizacion.Modificado = False
        Me.txtAutorizacion.Name = "txtAutorizacion"
        Me.txtAutorizacion.Numerico_EsNumerico = True
        Me.txtAutorizacion.Numerico_NumeroDecimales = 0
        Me.txtAutorizacion.Numerico_SeparadorMiles = False
        Me.txtAutorizacion.Obligatorio = True
        Me.txtAutorizacion.ParametroID = 0
        Me.HelpProvider1.SetShowHelp(Me.txtAutorizacion, True)
        Me.txtAutorizacion.Size = New System.Drawing.Size(102, 20)
        Me.txtAutorizacion.TabIndex = 5
        Me.txtAutorizacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAutorizacion.ValorMaximo = 0.0R
        Me.txtAutorizacion.ValorMinimo = 0.0R
        '
        'txtNroInicial
        '
        Me.txtNroInicial.EsUnicoCampo = ""
        Me.txtNroInicial.EsUnicoCampoID = ""
        Me.txtNroInicial.EsUnicoID = 0
        Me.txtNroInicial.EsUnicoTabla = ""
        Me.HelpProvider1.SetHelpString(Me.txtNroInicial, "Comienza de 0 en todas las nuevas dosificaciones")
        Me.txtNroInicial.Location = New System.Drawing.Point(114, 198)
        Me.txtNroInicial.Minimo = 0
        Me.txtNroInicial.Modificado = False
        Me.txtNroInicial.Name = "txtNroInicial"
        Me.txtNroInicial.Numerico_EsNumerico = True
        Me.txtNroInicial.Numerico_NumeroDecimales = 0
        Me.txtNroInicial.Numerico_SeparadorMiles = False
        Me.txtNroInicial.Obligatorio = True
        Me.txtNroInicial.ParametroID = 0
        Me.txtNroInicial.ReadOnly = True
        Me.HelpProvider1.SetShowHelp(Me.txtNroInicial, True)
        Me.txtNroInicial.Size = New System.Drawing.Size(102, 20)
        Me.txtNroInicial.TabIndex = 6
        Me.txtNroInicial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNroInicial.ValorMaximo = 0.0R
        Me.txtNroInicial.ValorMinimo = 0.0R
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(47, 201)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 1000000011
        Me.Label4.Text = "Nro Factura"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 1000000012
        Me.Label5.Text = "Nro Autorizacion"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(85, 151)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 13)
        Me.Label6.TabIndex = 1000000014
        Me.Label6.Text = "NIT"
        '
        'txtNIT
        '
        Me.txtNIT.EsUnicoCampo = ""
        Me.txtNIT.EsUnicoCampoID = ""
        Me.txtNIT.EsUnicoID = 0
        Me.txtNIT.EsUnicoTabla = ""
        Me.HelpProvider1.SetHelpString(Me.txtNIT, "NIT de la empresa")
        Me.txtNIT.Location = New System.Drawing.Point(114, 148)
        Me.txtNIT.Minimo = 0
        Me.txtNIT.Modificado = False
        Me.txtNIT.Name = "txtNIT"
        Me.txtNIT.Numerico_EsNumerico = True
        Me.txtNIT.Numerico_NumeroDecimales = 0
        Me.txtNIT.Numerico_SeparadorMiles = False
        Me.txtNIT.Obligatorio = True
        Me.txtNIT.ParametroID = 0
        Me.HelpProvider1.SetShowHelp(Me.txtNIT, True)
        Me.txtNIT.Size = New System.Drawing.Size(102, 20)
        Me.txtNIT.TabIndex = 4
        Me.txtNIT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNIT.ValorMaximo = 0.0R
        Me.txtNIT.ValorMinimo = 0.0R
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(458, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(127, 26)
        Me.Label7.TabIndex = 1000000015
        Me.Label7.Text = "*Presione F1 en cada" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " campo para ver la ayuda"
        '
        'chbActivo
        '
        Me.chbActivo.AutoSize = True
        Me.chbActivo.Checked = True
        Me.chbActivo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbActivo.Location = New System.Drawing.Point(114, 50)
        Me.chbActivo.Name = "chbActivo"
        Me.chbActivo.Size = New System.Drawing.Size(56, 17)
        Me.chbActivo.TabIndex = 1
        Me.chbActivo.Text = "Activa"
        Me.chbActivo.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(302, 79)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(261, 13)
        Me.Label8.TabIndex = 1000000017
        Me.Label8.Text = "*Fecha en q se saco la dosificacion (Arriba en el PDF)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(302, 119)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(271, 13)
        Me.Label9.TabIndex = 1000000018
        Me.Label9.Text = "*Fecha de expiracion de la dosificacion (esta en el PDF)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(220, 203)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(209, 13)
        Me.Label10.TabIndex = 1000000019
        Me.Label10.Text = "*Toda dosificacion nueva comienza con 0."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(220, 178)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(184, 13)
        Me.Label11.TabIndex = 1000000020
        Me.Label11.Text = "*No se confunda con Nro de Tramite."
        '
        'BannerTextProvider1
        '
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(222, 151)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(112, 13)
        Me.Label12.TabIndex = 1000000021
        Me.Label12.Text = "*el NIT de la empresa."
        '
        'frmEntCodigosFacturas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(585, 258)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.chbActivo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtNIT)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtNroInicial)
        Me.Controls.Add(Me.txtAutorizacion)
        Me.Controls.Add(Me.LlaveCuadroDeTexto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.FechaHastaDateTimePicker)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.FechaDesdeDateTimePicker)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Name = "frmEntCodigosFacturas"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.FechaDesdeDateTimePicker, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.FechaHastaDateTimePicker, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.LlaveCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.txtAutorizacion, 0)
        Me.Controls.SetChildIndex(Me.txtNroInicial, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.txtNIT, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.chbActivo, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.Label9, 0)
        Me.Controls.SetChildIndex(Me.Label10, 0)
        Me.Controls.SetChildIndex(Me.Label11, 0)
        Me.Controls.SetChildIndex(Me.Label12, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FechaDesdeDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FechaHastaDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LlaveCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents txtAutorizacion As ControlConsumo.CuadroDeTexto
    Friend WithEvents txtNroInicial As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNIT As ControlConsumo.CuadroDeTexto
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chbActivo As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents BannerTextProvider1 As Syncfusion.Windows.Forms.BannerTextProvider
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
