Imports ControlConsumoLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntMeseros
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
        Dim FechaRecepcionLabel As System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NombreCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.TelefonoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CICuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chbActivo = New System.Windows.Forms.CheckBox()
        Me.txtContrasenha = New ControlConsumo.CuadroDeTexto()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCodigo = New ControlConsumo.CuadroDeTexto()
        Me.LabelCodigo = New System.Windows.Forms.Label()
        Me.cboTipoUsuario = New ControlConsumo.ComboSYBEMEX()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CuadroDeTexto1 = New ControlConsumo.CuadroDeTexto()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.gbClaves = New System.Windows.Forms.GroupBox()
        Me.chbEsAsistente = New System.Windows.Forms.CheckBox()
        Me.PorcentajeCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtpFechaInicio = New System.Windows.Forms.DateTimePicker()
        Me.gbWhatsapp = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.rbWsWebApi = New System.Windows.Forms.RadioButton()
        Me.rbWPintegrado = New System.Windows.Forms.RadioButton()
        Me.rbClipboard = New System.Windows.Forms.RadioButton()
        Me.rbWpWeb = New System.Windows.Forms.RadioButton()
        Me.tbWSPWindows = New System.Windows.Forms.RadioButton()
        Me.chbRepartidor = New System.Windows.Forms.CheckBox()
        Me.txtemail = New ControlConsumo.CuadroDeTexto()
        Me.Label9 = New System.Windows.Forms.Label()
        FechaRecepcionLabel = New System.Windows.Forms.Label()
        Me.gbClaves.SuspendLayout()
        Me.gbWhatsapp.SuspendLayout()
        Me.SuspendLayout()
        '
        'FechaRecepcionLabel
        '
        FechaRecepcionLabel.AutoSize = True
        FechaRecepcionLabel.Location = New System.Drawing.Point(30, 235)
        FechaRecepcionLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        FechaRecepcionLabel.Name = "FechaRecepcionLabel"
        FechaRecepcionLabel.Size = New System.Drawing.Size(68, 13)
        FechaRecepcionLabel.TabIndex = 1000000018
        FechaRecepcionLabel.Text = "Fecha Inicio:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(54, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 1000000002
        Me.Label1.Text = "Nombre"
        '
        'NombreCuadroDeTexto
        '
        Me.NombreCuadroDeTexto.EsUnicoCampo = "Nombre"
        Me.NombreCuadroDeTexto.EsUnicoCampoID = "MeseroID"
        Me.NombreCuadroDeTexto.EsUnicoID = 0
        Me.NombreCuadroDeTexto.EsUnicoTabla = "Meseros"
        Me.NombreCuadroDeTexto.Location = New System.Drawing.Point(101, 95)
        Me.NombreCuadroDeTexto.MaxLength = 100
        Me.NombreCuadroDeTexto.Minimo = 0
        Me.NombreCuadroDeTexto.Modificado = False
        Me.NombreCuadroDeTexto.Name = "NombreCuadroDeTexto"
        Me.NombreCuadroDeTexto.Numerico_EsNumerico = False
        Me.NombreCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.NombreCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NombreCuadroDeTexto.Obligatorio = True
        Me.NombreCuadroDeTexto.ParametroID = 0
        Me.NombreCuadroDeTexto.Size = New System.Drawing.Size(216, 20)
        Me.NombreCuadroDeTexto.TabIndex = 2
        Me.NombreCuadroDeTexto.ValorMaximo = 0.0R
        Me.NombreCuadroDeTexto.ValorMinimo = 0.0R
        '
        'TelefonoCuadroDeTexto
        '
        Me.TelefonoCuadroDeTexto.EsUnicoCampo = ""
        Me.TelefonoCuadroDeTexto.EsUnicoCampoID = ""
        Me.TelefonoCuadroDeTexto.EsUnicoID = 0
        Me.TelefonoCuadroDeTexto.EsUnicoTabla = ""
        Me.TelefonoCuadroDeTexto.Location = New System.Drawing.Point(101, 145)
        Me.TelefonoCuadroDeTexto.MaxLength = 20
        Me.TelefonoCuadroDeTexto.Minimo = 0
        Me.TelefonoCuadroDeTexto.Modificado = False
        Me.TelefonoCuadroDeTexto.Name = "TelefonoCuadroDeTexto"
        Me.TelefonoCuadroDeTexto.Numerico_EsNumerico = False
        Me.TelefonoCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.TelefonoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.TelefonoCuadroDeTexto.Obligatorio = False
        Me.TelefonoCuadroDeTexto.ParametroID = 0
        Me.TelefonoCuadroDeTexto.Size = New System.Drawing.Size(100, 20)
        Me.TelefonoCuadroDeTexto.TabIndex = 4
        Me.TelefonoCuadroDeTexto.ValorMaximo = 0.0R
        Me.TelefonoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(49, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 1000000004
        Me.Label2.Text = "Telefono"
        '
        'CICuadroDeTexto
        '
        Me.CICuadroDeTexto.EsUnicoCampo = ""
        Me.CICuadroDeTexto.EsUnicoCampoID = ""
        Me.CICuadroDeTexto.EsUnicoID = 0
        Me.CICuadroDeTexto.EsUnicoTabla = ""
        Me.CICuadroDeTexto.Location = New System.Drawing.Point(101, 171)
        Me.CICuadroDeTexto.MaxLength = 15
        Me.CICuadroDeTexto.Minimo = 0
        Me.CICuadroDeTexto.Modificado = False
        Me.CICuadroDeTexto.Name = "CICuadroDeTexto"
        Me.CICuadroDeTexto.Numerico_EsNumerico = False
        Me.CICuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CICuadroDeTexto.Numerico_SeparadorMiles = False
        Me.CICuadroDeTexto.Obligatorio = False
        Me.CICuadroDeTexto.ParametroID = 0
        Me.CICuadroDeTexto.Size = New System.Drawing.Size(100, 20)
        Me.CICuadroDeTexto.TabIndex = 5
        Me.CICuadroDeTexto.ValorMaximo = 0.0R
        Me.CICuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(81, 174)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 13)
        Me.Label3.TabIndex = 1000000006
        Me.Label3.Text = "CI"
        '
        'chbActivo
        '
        Me.chbActivo.AutoSize = True
        Me.chbActivo.Location = New System.Drawing.Point(101, 45)
        Me.chbActivo.Name = "chbActivo"
        Me.chbActivo.Size = New System.Drawing.Size(56, 17)
        Me.chbActivo.TabIndex = 10
        Me.chbActivo.Text = "Activo"
        Me.chbActivo.UseVisualStyleBackColor = True
        '
        'txtContrasenha
        '
        Me.txtContrasenha.EsUnicoCampo = ""
        Me.txtContrasenha.EsUnicoCampoID = ""
        Me.txtContrasenha.EsUnicoID = 0
        Me.txtContrasenha.EsUnicoTabla = ""
        Me.txtContrasenha.Location = New System.Drawing.Point(84, 48)
        Me.txtContrasenha.MaxLength = 15
        Me.txtContrasenha.Minimo = 0
        Me.txtContrasenha.Modificado = False
        Me.txtContrasenha.Name = "txtContrasenha"
        Me.txtContrasenha.Numerico_EsNumerico = False
        Me.txtContrasenha.Numerico_NumeroDecimales = 0
        Me.txtContrasenha.Numerico_SeparadorMiles = False
        Me.txtContrasenha.Obligatorio = False
        Me.txtContrasenha.ParametroID = 0
        Me.txtContrasenha.Size = New System.Drawing.Size(100, 20)
        Me.txtContrasenha.TabIndex = 9
        Me.txtContrasenha.UseSystemPasswordChar = True
        Me.txtContrasenha.ValorMaximo = 0.0R
        Me.txtContrasenha.ValorMinimo = 0.0R
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 1000000010
        Me.Label4.Text = "Contraseña"
        '
        'txtCodigo
        '
        Me.txtCodigo.EsUnicoCampo = ""
        Me.txtCodigo.EsUnicoCampoID = ""
        Me.txtCodigo.EsUnicoID = 0
        Me.txtCodigo.EsUnicoTabla = ""
        Me.txtCodigo.Location = New System.Drawing.Point(84, 24)
        Me.txtCodigo.MaxLength = 200
        Me.txtCodigo.Minimo = 0
        Me.txtCodigo.Modificado = False
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Numerico_EsNumerico = False
        Me.txtCodigo.Numerico_NumeroDecimales = 0
        Me.txtCodigo.Numerico_SeparadorMiles = False
        Me.txtCodigo.Obligatorio = False
        Me.txtCodigo.ParametroID = 0
        Me.txtCodigo.Size = New System.Drawing.Size(180, 20)
        Me.txtCodigo.TabIndex = 8
        Me.txtCodigo.UseSystemPasswordChar = True
        Me.txtCodigo.ValorMaximo = 0.0R
        Me.txtCodigo.ValorMinimo = 0.0R
        '
        'LabelCodigo
        '
        Me.LabelCodigo.AutoSize = True
        Me.LabelCodigo.Location = New System.Drawing.Point(40, 25)
        Me.LabelCodigo.Name = "LabelCodigo"
        Me.LabelCodigo.Size = New System.Drawing.Size(40, 13)
        Me.LabelCodigo.TabIndex = 1000000009
        Me.LabelCodigo.Text = "Codigo"
        '
        'cboTipoUsuario
        '
        Me.cboTipoUsuario.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTipoUsuario.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipoUsuario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoUsuario.FormattingEnabled = True
        Me.cboTipoUsuario.Location = New System.Drawing.Point(101, 67)
        Me.cboTipoUsuario.Name = "cboTipoUsuario"
        Me.cboTipoUsuario.Size = New System.Drawing.Size(216, 21)
        Me.cboTipoUsuario.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(31, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 13)
        Me.Label6.TabIndex = 1000000012
        Me.Label6.Text = "Tipo Usuario"
        '
        'CuadroDeTexto1
        '
        Me.CuadroDeTexto1.EsUnicoCampo = ""
        Me.CuadroDeTexto1.EsUnicoCampoID = ""
        Me.CuadroDeTexto1.EsUnicoID = 0
        Me.CuadroDeTexto1.EsUnicoTabla = ""
        Me.CuadroDeTexto1.Location = New System.Drawing.Point(84, 74)
        Me.CuadroDeTexto1.MaxLength = 15
        Me.CuadroDeTexto1.Minimo = 0
        Me.CuadroDeTexto1.Modificado = False
        Me.CuadroDeTexto1.Name = "CuadroDeTexto1"
        Me.CuadroDeTexto1.Numerico_EsNumerico = False
        Me.CuadroDeTexto1.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto1.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto1.Obligatorio = False
        Me.CuadroDeTexto1.ParametroID = 0
        Me.CuadroDeTexto1.Size = New System.Drawing.Size(100, 20)
        Me.CuadroDeTexto1.TabIndex = 10
        Me.CuadroDeTexto1.UseSystemPasswordChar = True
        Me.CuadroDeTexto1.ValorMaximo = 0.0R
        Me.CuadroDeTexto1.ValorMinimo = 0.0R
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(29, 77)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 13)
        Me.Label7.TabIndex = 1000000014
        Me.Label7.Text = "Confirmar"
        '
        'gbClaves
        '
        Me.gbClaves.Controls.Add(Me.LabelCodigo)
        Me.gbClaves.Controls.Add(Me.CuadroDeTexto1)
        Me.gbClaves.Controls.Add(Me.txtCodigo)
        Me.gbClaves.Controls.Add(Me.Label7)
        Me.gbClaves.Controls.Add(Me.Label4)
        Me.gbClaves.Controls.Add(Me.txtContrasenha)
        Me.gbClaves.Location = New System.Drawing.Point(343, 67)
        Me.gbClaves.Name = "gbClaves"
        Me.gbClaves.Size = New System.Drawing.Size(284, 109)
        Me.gbClaves.TabIndex = 6
        Me.gbClaves.TabStop = False
        Me.gbClaves.Text = "Seguridad"
        '
        'chbEsAsistente
        '
        Me.chbEsAsistente.AutoSize = True
        Me.chbEsAsistente.Location = New System.Drawing.Point(194, 46)
        Me.chbEsAsistente.Name = "chbEsAsistente"
        Me.chbEsAsistente.Size = New System.Drawing.Size(84, 17)
        Me.chbEsAsistente.TabIndex = 11
        Me.chbEsAsistente.Text = "Es Asistente"
        Me.chbEsAsistente.UseVisualStyleBackColor = True
        '
        'PorcentajeCuadroDeTexto
        '
        Me.PorcentajeCuadroDeTexto.EsUnicoCampo = ""
        Me.PorcentajeCuadroDeTexto.EsUnicoCampoID = ""
        Me.PorcentajeCuadroDeTexto.EsUnicoID = 0
        Me.PorcentajeCuadroDeTexto.EsUnicoTabla = ""
        Me.PorcentajeCuadroDeTexto.Location = New System.Drawing.Point(101, 197)
        Me.PorcentajeCuadroDeTexto.MaxLength = 15
        Me.PorcentajeCuadroDeTexto.Minimo = 0
        Me.PorcentajeCuadroDeTexto.Modificado = False
        Me.PorcentajeCuadroDeTexto.Name = "PorcentajeCuadroDeTexto"
        Me.PorcentajeCuadroDeTexto.Numerico_EsNumerico = False
        Me.PorcentajeCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.PorcentajeCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.PorcentajeCuadroDeTexto.Obligatorio = False
        Me.PorcentajeCuadroDeTexto.ParametroID = 0
        Me.PorcentajeCuadroDeTexto.Size = New System.Drawing.Size(55, 20)
        Me.PorcentajeCuadroDeTexto.TabIndex = 6
        Me.PorcentajeCuadroDeTexto.ValorMaximo = 0.0R
        Me.PorcentajeCuadroDeTexto.ValorMinimo = 0.0R
        Me.PorcentajeCuadroDeTexto.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(40, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 1000000015
        Me.Label5.Text = "Porcentaje"
        Me.Label5.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(162, 200)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 13)
        Me.Label8.TabIndex = 1000000016
        Me.Label8.Text = "%"
        Me.Label8.Visible = False
        '
        'dtpFechaInicio
        '
        Me.dtpFechaInicio.CustomFormat = "dd/MM/yyyy"
        Me.dtpFechaInicio.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaInicio.Location = New System.Drawing.Point(100, 232)
        Me.dtpFechaInicio.Margin = New System.Windows.Forms.Padding(2)
        Me.dtpFechaInicio.Name = "dtpFechaInicio"
        Me.dtpFechaInicio.Size = New System.Drawing.Size(101, 20)
        Me.dtpFechaInicio.TabIndex = 7
        '
        'gbWhatsapp
        '
        Me.gbWhatsapp.Controls.Add(Me.Button1)
        Me.gbWhatsapp.Controls.Add(Me.rbWsWebApi)
        Me.gbWhatsapp.Controls.Add(Me.rbWPintegrado)
        Me.gbWhatsapp.Controls.Add(Me.rbClipboard)
        Me.gbWhatsapp.Controls.Add(Me.rbWpWeb)
        Me.gbWhatsapp.Controls.Add(Me.tbWSPWindows)
        Me.gbWhatsapp.Location = New System.Drawing.Point(216, 172)
        Me.gbWhatsapp.Name = "gbWhatsapp"
        Me.gbWhatsapp.Size = New System.Drawing.Size(150, 163)
        Me.gbWhatsapp.TabIndex = 1000000020
        Me.gbWhatsapp.TabStop = False
        Me.gbWhatsapp.Text = "Comunicacion en esta PC"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(21, 135)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Test"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'rbWsWebApi
        '
        Me.rbWsWebApi.AutoSize = True
        Me.rbWsWebApi.Location = New System.Drawing.Point(8, 50)
        Me.rbWsWebApi.Name = "rbWsWebApi"
        Me.rbWsWebApi.Size = New System.Drawing.Size(91, 17)
        Me.rbWsWebApi.TabIndex = 4
        Me.rbWsWebApi.TabStop = True
        Me.rbWsWebApi.Text = "Wsp Web Api"
        Me.rbWsWebApi.UseVisualStyleBackColor = True
        '
        'rbWPintegrado
        '
        Me.rbWPintegrado.AutoSize = True
        Me.rbWPintegrado.Location = New System.Drawing.Point(8, 110)
        Me.rbWPintegrado.Name = "rbWPintegrado"
        Me.rbWPintegrado.Size = New System.Drawing.Size(95, 17)
        Me.rbWPintegrado.TabIndex = 3
        Me.rbWPintegrado.TabStop = True
        Me.rbWPintegrado.Text = "Wsp Integrado"
        Me.rbWPintegrado.UseVisualStyleBackColor = True
        '
        'rbClipboard
        '
        Me.rbClipboard.AutoSize = True
        Me.rbClipboard.Location = New System.Drawing.Point(8, 90)
        Me.rbClipboard.Name = "rbClipboard"
        Me.rbClipboard.Size = New System.Drawing.Size(69, 17)
        Me.rbClipboard.TabIndex = 2
        Me.rbClipboard.TabStop = True
        Me.rbClipboard.Text = "Clipboard"
        Me.rbClipboard.UseVisualStyleBackColor = True
        '
        'rbWpWeb
        '
        Me.rbWpWeb.AutoSize = True
        Me.rbWpWeb.Location = New System.Drawing.Point(8, 70)
        Me.rbWpWeb.Name = "rbWpWeb"
        Me.rbWpWeb.Size = New System.Drawing.Size(73, 17)
        Me.rbWpWeb.TabIndex = 1
        Me.rbWpWeb.TabStop = True
        Me.rbWpWeb.Text = "Wsp Web"
        Me.rbWpWeb.UseVisualStyleBackColor = True
        '
        'tbWSPWindows
        '
        Me.tbWSPWindows.AutoSize = True
        Me.tbWSPWindows.Location = New System.Drawing.Point(8, 31)
        Me.tbWSPWindows.Name = "tbWSPWindows"
        Me.tbWSPWindows.Size = New System.Drawing.Size(121, 17)
        Me.tbWSPWindows.TabIndex = 0
        Me.tbWSPWindows.TabStop = True
        Me.tbWSPWindows.Text = "Wsp Windows 2023"
        Me.tbWSPWindows.UseVisualStyleBackColor = True
        '
        'chbRepartidor
        '
        Me.chbRepartidor.AutoSize = True
        Me.chbRepartidor.Location = New System.Drawing.Point(207, 148)
        Me.chbRepartidor.Name = "chbRepartidor"
        Me.chbRepartidor.Size = New System.Drawing.Size(122, 17)
        Me.chbRepartidor.TabIndex = 1000000021
        Me.chbRepartidor.Text = "Es Grupo Whatsapp"
        Me.chbRepartidor.UseVisualStyleBackColor = True
        '
        'txtemail
        '
        Me.txtemail.EsUnicoCampo = "Nombre"
        Me.txtemail.EsUnicoCampoID = "Email"
        Me.txtemail.EsUnicoID = 0
        Me.txtemail.EsUnicoTabla = "Meseros"
        Me.txtemail.Location = New System.Drawing.Point(101, 120)
        Me.txtemail.MaxLength = 100
        Me.txtemail.Minimo = 0
        Me.txtemail.Modificado = False
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Numerico_EsNumerico = False
        Me.txtemail.Numerico_NumeroDecimales = 0
        Me.txtemail.Numerico_SeparadorMiles = False
        Me.txtemail.Obligatorio = False
        Me.txtemail.ParametroID = 0
        Me.txtemail.Size = New System.Drawing.Size(216, 20)
        Me.txtemail.TabIndex = 3
        Me.txtemail.ValorMaximo = 0.0R
        Me.txtemail.ValorMinimo = 0.0R
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(63, 124)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 13)
        Me.Label9.TabIndex = 1000000023
        Me.Label9.Text = "Email"
        '
        'frmEntMeseros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(634, 347)
        Me.Controls.Add(Me.txtemail)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chbRepartidor)
        Me.Controls.Add(Me.gbWhatsapp)
        Me.Controls.Add(FechaRecepcionLabel)
        Me.Controls.Add(Me.dtpFechaInicio)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.PorcentajeCuadroDeTexto)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chbEsAsistente)
        Me.Controls.Add(Me.gbClaves)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboTipoUsuario)
        Me.Controls.Add(Me.chbActivo)
        Me.Controls.Add(Me.CICuadroDeTexto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TelefonoCuadroDeTexto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NombreCuadroDeTexto)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Name = "frmEntMeseros"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.NombreCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.TelefonoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.CICuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.chbActivo, 0)
        Me.Controls.SetChildIndex(Me.cboTipoUsuario, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.gbClaves, 0)
        Me.Controls.SetChildIndex(Me.chbEsAsistente, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.PorcentajeCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.dtpFechaInicio, 0)
        Me.Controls.SetChildIndex(FechaRecepcionLabel, 0)
        Me.Controls.SetChildIndex(Me.gbWhatsapp, 0)
        Me.Controls.SetChildIndex(Me.chbRepartidor, 0)
        Me.Controls.SetChildIndex(Me.Label9, 0)
        Me.Controls.SetChildIndex(Me.txtemail, 0)
        Me.gbClaves.ResumeLayout(False)
        Me.gbClaves.PerformLayout()
        Me.gbWhatsapp.ResumeLayout(False)
        Me.gbWhatsapp.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NombreCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents TelefonoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CICuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chbActivo As System.Windows.Forms.CheckBox
    Friend WithEvents txtContrasenha As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As ControlConsumo.CuadroDeTexto
    Friend WithEvents LabelCodigo As System.Windows.Forms.Label
    Friend WithEvents cboTipoUsuario As ControlConsumo.ComboSYBEMEX
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CuadroDeTexto1 As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents gbClaves As System.Windows.Forms.GroupBox
    Friend WithEvents chbEsAsistente As System.Windows.Forms.CheckBox
    Friend WithEvents PorcentajeCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents gbWhatsapp As System.Windows.Forms.GroupBox
    Friend WithEvents rbClipboard As System.Windows.Forms.RadioButton
    Friend WithEvents rbWpWeb As System.Windows.Forms.RadioButton
    Friend WithEvents tbWSPWindows As System.Windows.Forms.RadioButton
    Friend WithEvents rbWPintegrado As System.Windows.Forms.RadioButton
    Friend WithEvents chbRepartidor As System.Windows.Forms.CheckBox
    Friend WithEvents txtemail As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents rbWsWebApi As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
