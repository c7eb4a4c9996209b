<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntProveedores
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
        Dim NombreEmpresaLabel As System.Windows.Forms.Label
        Dim NombreContactoLabel As System.Windows.Forms.Label
        Dim NitLabel As System.Windows.Forms.Label
        Dim TelefonoOficinaLabel As System.Windows.Forms.Label
        Dim CelularLabel As System.Windows.Forms.Label
        Dim EmailLabel As System.Windows.Forms.Label
        Dim DireccionLabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Me.NombreEmpresaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.NombreContactoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.NitCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.TelefonoDomicilioCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.TelefonoOficinaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.CelularCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.EmailCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.DireccionCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.ObservacionesCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.TelfDomicilioLabel = New System.Windows.Forms.Label()
        Me.ObservacionesLabel = New System.Windows.Forms.Label()
        Me.DiasCreditoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.ChbDatosBancarios = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.NroCuentaCuadroDeTexto = New System.Windows.Forms.TextBox()
        Me.TitularCuadroDeTexto = New System.Windows.Forms.TextBox()
        Me.CboBanco = New System.Windows.Forms.ComboBox()
        NombreEmpresaLabel = New System.Windows.Forms.Label()
        NombreContactoLabel = New System.Windows.Forms.Label()
        NitLabel = New System.Windows.Forms.Label()
        TelefonoOficinaLabel = New System.Windows.Forms.Label()
        CelularLabel = New System.Windows.Forms.Label()
        EmailLabel = New System.Windows.Forms.Label()
        DireccionLabel = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTodoCorrecto
        '
        Me.txtTodoCorrecto.Margin = New System.Windows.Forms.Padding(4)
        '
        'NombreEmpresaLabel
        '
        NombreEmpresaLabel.AutoSize = True
        NombreEmpresaLabel.Location = New System.Drawing.Point(26, 56)
        NombreEmpresaLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        NombreEmpresaLabel.Name = "NombreEmpresaLabel"
        NombreEmpresaLabel.Size = New System.Drawing.Size(91, 13)
        NombreEmpresaLabel.TabIndex = 1000000002
        NombreEmpresaLabel.Text = "Nombre Empresa:"
        '
        'NombreContactoLabel
        '
        NombreContactoLabel.AutoSize = True
        NombreContactoLabel.Location = New System.Drawing.Point(24, 79)
        NombreContactoLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        NombreContactoLabel.Name = "NombreContactoLabel"
        NombreContactoLabel.Size = New System.Drawing.Size(93, 13)
        NombreContactoLabel.TabIndex = 1000000004
        NombreContactoLabel.Text = "Nombre Contacto:"
        '
        'NitLabel
        '
        NitLabel.AutoSize = True
        NitLabel.Location = New System.Drawing.Point(94, 100)
        NitLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        NitLabel.Name = "NitLabel"
        NitLabel.Size = New System.Drawing.Size(23, 13)
        NitLabel.TabIndex = 1000000006
        NitLabel.Text = "Nit:"
        '
        'TelefonoOficinaLabel
        '
        TelefonoOficinaLabel.AutoSize = True
        TelefonoOficinaLabel.Location = New System.Drawing.Point(29, 147)
        TelefonoOficinaLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        TelefonoOficinaLabel.Name = "TelefonoOficinaLabel"
        TelefonoOficinaLabel.Size = New System.Drawing.Size(88, 13)
        TelefonoOficinaLabel.TabIndex = 1000000010
        TelefonoOficinaLabel.Text = "Telefono Oficina:"
        '
        'CelularLabel
        '
        CelularLabel.AutoSize = True
        CelularLabel.Location = New System.Drawing.Point(75, 169)
        CelularLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        CelularLabel.Name = "CelularLabel"
        CelularLabel.Size = New System.Drawing.Size(42, 13)
        CelularLabel.TabIndex = 1000000012
        CelularLabel.Text = "Celular:"
        '
        'EmailLabel
        '
        EmailLabel.AutoSize = True
        EmailLabel.Location = New System.Drawing.Point(82, 215)
        EmailLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        EmailLabel.Name = "EmailLabel"
        EmailLabel.Size = New System.Drawing.Size(35, 13)
        EmailLabel.TabIndex = 1000000014
        EmailLabel.Text = "Email:"
        '
        'DireccionLabel
        '
        DireccionLabel.AutoSize = True
        DireccionLabel.Location = New System.Drawing.Point(62, 239)
        DireccionLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        DireccionLabel.Name = "DireccionLabel"
        DireccionLabel.Size = New System.Drawing.Size(55, 13)
        DireccionLabel.TabIndex = 1000000016
        DireccionLabel.Text = "Direccion:"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(35, 193)
        Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(82, 13)
        Label1.TabIndex = 1000000012
        Label1.Text = "Dias de Credito:"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(190, 193)
        Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(107, 13)
        Label2.TabIndex = 1000000012
        Label2.Text = "Ver Datos Bancarios:"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(32, 26)
        Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(44, 13)
        Label3.TabIndex = 1000000012
        Label3.Text = "Banco :"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(19, 47)
        Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(57, 26)
        Label4.TabIndex = 1000000012
        Label4.Text = "Titular de" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "la cuenta :"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(9, 87)
        Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(67, 13)
        Label5.TabIndex = 1000000012
        Label5.Text = "Nro Cuenta :"
        '
        'NombreEmpresaCuadroDeTexto
        '
        Me.NombreEmpresaCuadroDeTexto.EsUnicoCampo = "NombreEmpresa"
        Me.NombreEmpresaCuadroDeTexto.EsUnicoCampoID = "ProveedorID"
        Me.NombreEmpresaCuadroDeTexto.EsUnicoID = 0
        Me.NombreEmpresaCuadroDeTexto.EsUnicoTabla = "Proveedores"
        Me.NombreEmpresaCuadroDeTexto.Location = New System.Drawing.Point(120, 53)
        Me.NombreEmpresaCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.NombreEmpresaCuadroDeTexto.MaxLength = 100
        Me.NombreEmpresaCuadroDeTexto.Minimo = 0
        Me.NombreEmpresaCuadroDeTexto.Modificado = False
        Me.NombreEmpresaCuadroDeTexto.Name = "NombreEmpresaCuadroDeTexto"
        Me.NombreEmpresaCuadroDeTexto.Numerico_EsNumerico = False
        Me.NombreEmpresaCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.NombreEmpresaCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NombreEmpresaCuadroDeTexto.Obligatorio = True
        Me.NombreEmpresaCuadroDeTexto.ParametroID = 0
        Me.NombreEmpresaCuadroDeTexto.Size = New System.Drawing.Size(190, 20)
        Me.NombreEmpresaCuadroDeTexto.TabIndex = 1
        Me.NombreEmpresaCuadroDeTexto.ValorMaximo = 0.0R
        Me.NombreEmpresaCuadroDeTexto.ValorMinimo = 0.0R
        '
        'NombreContactoCuadroDeTexto
        '
        Me.NombreContactoCuadroDeTexto.EsUnicoCampo = ""
        Me.NombreContactoCuadroDeTexto.EsUnicoCampoID = ""
        Me.NombreContactoCuadroDeTexto.EsUnicoID = 0
        Me.NombreContactoCuadroDeTexto.EsUnicoTabla = ""
        Me.NombreContactoCuadroDeTexto.Location = New System.Drawing.Point(120, 76)
        Me.NombreContactoCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.NombreContactoCuadroDeTexto.MaxLength = 100
        Me.NombreContactoCuadroDeTexto.Minimo = 0
        Me.NombreContactoCuadroDeTexto.Modificado = False
        Me.NombreContactoCuadroDeTexto.Name = "NombreContactoCuadroDeTexto"
        Me.NombreContactoCuadroDeTexto.Numerico_EsNumerico = False
        Me.NombreContactoCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.NombreContactoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NombreContactoCuadroDeTexto.Obligatorio = False
        Me.NombreContactoCuadroDeTexto.ParametroID = 0
        Me.NombreContactoCuadroDeTexto.Size = New System.Drawing.Size(190, 20)
        Me.NombreContactoCuadroDeTexto.TabIndex = 2
        Me.NombreContactoCuadroDeTexto.ValorMaximo = 0.0R
        Me.NombreContactoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'NitCuadroDeTexto
        '
        Me.NitCuadroDeTexto.EsUnicoCampo = ""
        Me.NitCuadroDeTexto.EsUnicoCampoID = ""
        Me.NitCuadroDeTexto.EsUnicoID = 0
        Me.NitCuadroDeTexto.EsUnicoTabla = ""
        Me.NitCuadroDeTexto.Location = New System.Drawing.Point(120, 99)
        Me.NitCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.NitCuadroDeTexto.MaxLength = 20
        Me.NitCuadroDeTexto.Minimo = 0
        Me.NitCuadroDeTexto.Modificado = False
        Me.NitCuadroDeTexto.Name = "NitCuadroDeTexto"
        Me.NitCuadroDeTexto.Numerico_EsNumerico = False
        Me.NitCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.NitCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NitCuadroDeTexto.Obligatorio = False
        Me.NitCuadroDeTexto.ParametroID = 0
        Me.NitCuadroDeTexto.Size = New System.Drawing.Size(132, 20)
        Me.NitCuadroDeTexto.TabIndex = 3
        Me.NitCuadroDeTexto.ValorMaximo = 0.0R
        Me.NitCuadroDeTexto.ValorMinimo = 0.0R
        '
        'TelefonoDomicilioCuadroDeTexto
        '
        Me.TelefonoDomicilioCuadroDeTexto.EsUnicoCampo = ""
        Me.TelefonoDomicilioCuadroDeTexto.EsUnicoCampoID = ""
        Me.TelefonoDomicilioCuadroDeTexto.EsUnicoID = 0
        Me.TelefonoDomicilioCuadroDeTexto.EsUnicoTabla = ""
        Me.TelefonoDomicilioCuadroDeTexto.Location = New System.Drawing.Point(120, 122)
        Me.TelefonoDomicilioCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.TelefonoDomicilioCuadroDeTexto.Minimo = 0
        Me.TelefonoDomicilioCuadroDeTexto.Modificado = False
        Me.TelefonoDomicilioCuadroDeTexto.Name = "TelefonoDomicilioCuadroDeTexto"
        Me.TelefonoDomicilioCuadroDeTexto.Numerico_EsNumerico = True
        Me.TelefonoDomicilioCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.TelefonoDomicilioCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.TelefonoDomicilioCuadroDeTexto.Obligatorio = False
        Me.TelefonoDomicilioCuadroDeTexto.ParametroID = 0
        Me.TelefonoDomicilioCuadroDeTexto.Size = New System.Drawing.Size(132, 20)
        Me.TelefonoDomicilioCuadroDeTexto.TabIndex = 4
        Me.TelefonoDomicilioCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TelefonoDomicilioCuadroDeTexto.ValorMaximo = 0.0R
        Me.TelefonoDomicilioCuadroDeTexto.ValorMinimo = 0.0R
        '
        'TelefonoOficinaCuadroDeTexto
        '
        Me.TelefonoOficinaCuadroDeTexto.EsUnicoCampo = ""
        Me.TelefonoOficinaCuadroDeTexto.EsUnicoCampoID = ""
        Me.TelefonoOficinaCuadroDeTexto.EsUnicoID = 0
        Me.TelefonoOficinaCuadroDeTexto.EsUnicoTabla = ""
        Me.TelefonoOficinaCuadroDeTexto.Location = New System.Drawing.Point(120, 144)
        Me.TelefonoOficinaCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.TelefonoOficinaCuadroDeTexto.Minimo = 0
        Me.TelefonoOficinaCuadroDeTexto.Modificado = False
        Me.TelefonoOficinaCuadroDeTexto.Name = "TelefonoOficinaCuadroDeTexto"
        Me.TelefonoOficinaCuadroDeTexto.Numerico_EsNumerico = True
        Me.TelefonoOficinaCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.TelefonoOficinaCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.TelefonoOficinaCuadroDeTexto.Obligatorio = False
        Me.TelefonoOficinaCuadroDeTexto.ParametroID = 0
        Me.TelefonoOficinaCuadroDeTexto.Size = New System.Drawing.Size(132, 20)
        Me.TelefonoOficinaCuadroDeTexto.TabIndex = 5
        Me.TelefonoOficinaCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TelefonoOficinaCuadroDeTexto.ValorMaximo = 0.0R
        Me.TelefonoOficinaCuadroDeTexto.ValorMinimo = 0.0R
        '
        'CelularCuadroDeTexto
        '
        Me.CelularCuadroDeTexto.EsUnicoCampo = ""
        Me.CelularCuadroDeTexto.EsUnicoCampoID = ""
        Me.CelularCuadroDeTexto.EsUnicoID = 0
        Me.CelularCuadroDeTexto.EsUnicoTabla = ""
        Me.CelularCuadroDeTexto.Location = New System.Drawing.Point(120, 167)
        Me.CelularCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.CelularCuadroDeTexto.Minimo = 0
        Me.CelularCuadroDeTexto.Modificado = False
        Me.CelularCuadroDeTexto.Name = "CelularCuadroDeTexto"
        Me.CelularCuadroDeTexto.Numerico_EsNumerico = True
        Me.CelularCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CelularCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.CelularCuadroDeTexto.Obligatorio = False
        Me.CelularCuadroDeTexto.ParametroID = 0
        Me.CelularCuadroDeTexto.Size = New System.Drawing.Size(132, 20)
        Me.CelularCuadroDeTexto.TabIndex = 6
        Me.CelularCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CelularCuadroDeTexto.ValorMaximo = 0.0R
        Me.CelularCuadroDeTexto.ValorMinimo = 0.0R
        '
        'EmailCuadroDeTexto
        '
        Me.EmailCuadroDeTexto.EsUnicoCampo = ""
        Me.EmailCuadroDeTexto.EsUnicoCampoID = ""
        Me.EmailCuadroDeTexto.EsUnicoID = 0
        Me.EmailCuadroDeTexto.EsUnicoTabla = ""
        Me.EmailCuadroDeTexto.Location = New System.Drawing.Point(120, 214)
        Me.EmailCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.EmailCuadroDeTexto.MaxLength = 100
        Me.EmailCuadroDeTexto.Minimo = 0
        Me.EmailCuadroDeTexto.Modificado = False
        Me.EmailCuadroDeTexto.Name = "EmailCuadroDeTexto"
        Me.EmailCuadroDeTexto.Numerico_EsNumerico = False
        Me.EmailCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.EmailCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.EmailCuadroDeTexto.Obligatorio = False
        Me.EmailCuadroDeTexto.ParametroID = 0
        Me.EmailCuadroDeTexto.Size = New System.Drawing.Size(190, 20)
        Me.EmailCuadroDeTexto.TabIndex = 8
        Me.EmailCuadroDeTexto.ValorMaximo = 0.0R
        Me.EmailCuadroDeTexto.ValorMinimo = 0.0R
        '
        'DireccionCuadroDeTexto
        '
        Me.DireccionCuadroDeTexto.EsUnicoCampo = ""
        Me.DireccionCuadroDeTexto.EsUnicoCampoID = ""
        Me.DireccionCuadroDeTexto.EsUnicoID = 0
        Me.DireccionCuadroDeTexto.EsUnicoTabla = ""
        Me.DireccionCuadroDeTexto.Location = New System.Drawing.Point(120, 237)
        Me.DireccionCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.DireccionCuadroDeTexto.MaxLength = 255
        Me.DireccionCuadroDeTexto.Minimo = 0
        Me.DireccionCuadroDeTexto.Modificado = False
        Me.DireccionCuadroDeTexto.Multiline = True
        Me.DireccionCuadroDeTexto.Name = "DireccionCuadroDeTexto"
        Me.DireccionCuadroDeTexto.Numerico_EsNumerico = False
        Me.DireccionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.DireccionCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.DireccionCuadroDeTexto.Obligatorio = False
        Me.DireccionCuadroDeTexto.ParametroID = 0
        Me.DireccionCuadroDeTexto.Size = New System.Drawing.Size(190, 49)
        Me.DireccionCuadroDeTexto.TabIndex = 9
        Me.DireccionCuadroDeTexto.ValorMaximo = 0.0R
        Me.DireccionCuadroDeTexto.ValorMinimo = 0.0R
        '
        'ObservacionesCuadroDeTexto
        '
        Me.ObservacionesCuadroDeTexto.EsUnicoCampo = ""
        Me.ObservacionesCuadroDeTexto.EsUnicoCampoID = ""
        Me.ObservacionesCuadroDeTexto.EsUnicoID = 0
        Me.ObservacionesCuadroDeTexto.EsUnicoTabla = ""
        Me.ObservacionesCuadroDeTexto.Location = New System.Drawing.Point(120, 292)
        Me.ObservacionesCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.ObservacionesCuadroDeTexto.MaxLength = 2500
        Me.ObservacionesCuadroDeTexto.Minimo = 0
        Me.ObservacionesCuadroDeTexto.Modificado = False
        Me.ObservacionesCuadroDeTexto.Multiline = True
        Me.ObservacionesCuadroDeTexto.Name = "ObservacionesCuadroDeTexto"
        Me.ObservacionesCuadroDeTexto.Numerico_EsNumerico = False
        Me.ObservacionesCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.ObservacionesCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ObservacionesCuadroDeTexto.Obligatorio = False
        Me.ObservacionesCuadroDeTexto.ParametroID = 0
        Me.ObservacionesCuadroDeTexto.Size = New System.Drawing.Size(190, 76)
        Me.ObservacionesCuadroDeTexto.TabIndex = 10
        Me.ObservacionesCuadroDeTexto.ValorMaximo = 0.0R
        Me.ObservacionesCuadroDeTexto.ValorMinimo = 0.0R
        '
        'TelfDomicilioLabel
        '
        Me.TelfDomicilioLabel.AutoSize = True
        Me.TelfDomicilioLabel.Location = New System.Drawing.Point(16, 125)
        Me.TelfDomicilioLabel.Name = "TelfDomicilioLabel"
        Me.TelfDomicilioLabel.Size = New System.Drawing.Size(100, 13)
        Me.TelfDomicilioLabel.TabIndex = 1000000019
        Me.TelfDomicilioLabel.Text = "Telefono Domicilio :"
        '
        'ObservacionesLabel
        '
        Me.ObservacionesLabel.AutoSize = True
        Me.ObservacionesLabel.Location = New System.Drawing.Point(33, 294)
        Me.ObservacionesLabel.Name = "ObservacionesLabel"
        Me.ObservacionesLabel.Size = New System.Drawing.Size(84, 13)
        Me.ObservacionesLabel.TabIndex = 1000000020
        Me.ObservacionesLabel.Text = "Observaciones :"
        '
        'DiasCreditoCuadroDeTexto
        '
        Me.DiasCreditoCuadroDeTexto.EsUnicoCampo = ""
        Me.DiasCreditoCuadroDeTexto.EsUnicoCampoID = ""
        Me.DiasCreditoCuadroDeTexto.EsUnicoID = 0
        Me.DiasCreditoCuadroDeTexto.EsUnicoTabla = ""
        Me.DiasCreditoCuadroDeTexto.Location = New System.Drawing.Point(120, 191)
        Me.DiasCreditoCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.DiasCreditoCuadroDeTexto.Minimo = 0
        Me.DiasCreditoCuadroDeTexto.Modificado = False
        Me.DiasCreditoCuadroDeTexto.Name = "DiasCreditoCuadroDeTexto"
        Me.DiasCreditoCuadroDeTexto.Numerico_EsNumerico = True
        Me.DiasCreditoCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.DiasCreditoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.DiasCreditoCuadroDeTexto.Obligatorio = False
        Me.DiasCreditoCuadroDeTexto.ParametroID = 0
        Me.DiasCreditoCuadroDeTexto.Size = New System.Drawing.Size(54, 20)
        Me.DiasCreditoCuadroDeTexto.TabIndex = 7
        Me.DiasCreditoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DiasCreditoCuadroDeTexto.ValorMaximo = 0.0R
        Me.DiasCreditoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'ChbDatosBancarios
        '
        Me.ChbDatosBancarios.AutoSize = True
        Me.ChbDatosBancarios.Location = New System.Drawing.Point(296, 194)
        Me.ChbDatosBancarios.Name = "ChbDatosBancarios"
        Me.ChbDatosBancarios.Size = New System.Drawing.Size(15, 14)
        Me.ChbDatosBancarios.TabIndex = 1000000021
        Me.ChbDatosBancarios.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.NroCuentaCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.TitularCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.CboBanco)
        Me.GroupBox1.Controls.Add(Label5)
        Me.GroupBox1.Controls.Add(Label4)
        Me.GroupBox1.Controls.Add(Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(326, 53)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(277, 120)
        Me.GroupBox1.TabIndex = 1000000022
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datos Bancarios del Proveedor"
        '
        'NroCuentaCuadroDeTexto
        '
        Me.NroCuentaCuadroDeTexto.Location = New System.Drawing.Point(80, 84)
        Me.NroCuentaCuadroDeTexto.Name = "NroCuentaCuadroDeTexto"
        Me.NroCuentaCuadroDeTexto.Size = New System.Drawing.Size(188, 20)
        Me.NroCuentaCuadroDeTexto.TabIndex = 13
        '
        'TitularCuadroDeTexto
        '
        Me.TitularCuadroDeTexto.Location = New System.Drawing.Point(80, 52)
        Me.TitularCuadroDeTexto.Name = "TitularCuadroDeTexto"
        Me.TitularCuadroDeTexto.Size = New System.Drawing.Size(188, 20)
        Me.TitularCuadroDeTexto.TabIndex = 12
        '
        'CboBanco
        '
        Me.CboBanco.FormattingEnabled = True
        Me.CboBanco.Location = New System.Drawing.Point(80, 23)
        Me.CboBanco.Name = "CboBanco"
        Me.CboBanco.Size = New System.Drawing.Size(188, 21)
        Me.CboBanco.TabIndex = 11
        '
        'frmEntProveedores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(614, 379)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ChbDatosBancarios)
        Me.Controls.Add(Me.ObservacionesLabel)
        Me.Controls.Add(Me.TelfDomicilioLabel)
        Me.Controls.Add(NombreEmpresaLabel)
        Me.Controls.Add(Me.NombreEmpresaCuadroDeTexto)
        Me.Controls.Add(NombreContactoLabel)
        Me.Controls.Add(Me.NombreContactoCuadroDeTexto)
        Me.Controls.Add(NitLabel)
        Me.Controls.Add(Me.NitCuadroDeTexto)
        Me.Controls.Add(Me.TelefonoDomicilioCuadroDeTexto)
        Me.Controls.Add(TelefonoOficinaLabel)
        Me.Controls.Add(Me.TelefonoOficinaCuadroDeTexto)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Label1)
        Me.Controls.Add(CelularLabel)
        Me.Controls.Add(Me.DiasCreditoCuadroDeTexto)
        Me.Controls.Add(Me.CelularCuadroDeTexto)
        Me.Controls.Add(EmailLabel)
        Me.Controls.Add(Me.EmailCuadroDeTexto)
        Me.Controls.Add(DireccionLabel)
        Me.Controls.Add(Me.DireccionCuadroDeTexto)
        Me.Controls.Add(Me.ObservacionesCuadroDeTexto)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmEntProveedores"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.ObservacionesCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.DireccionCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(DireccionLabel, 0)
        Me.Controls.SetChildIndex(Me.EmailCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(EmailLabel, 0)
        Me.Controls.SetChildIndex(Me.CelularCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.DiasCreditoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(CelularLabel, 0)
        Me.Controls.SetChildIndex(Label1, 0)
        Me.Controls.SetChildIndex(Label2, 0)
        Me.Controls.SetChildIndex(Me.TelefonoOficinaCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(TelefonoOficinaLabel, 0)
        Me.Controls.SetChildIndex(Me.TelefonoDomicilioCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.NitCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(NitLabel, 0)
        Me.Controls.SetChildIndex(Me.NombreContactoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(NombreContactoLabel, 0)
        Me.Controls.SetChildIndex(Me.NombreEmpresaCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(NombreEmpresaLabel, 0)
        Me.Controls.SetChildIndex(Me.TelfDomicilioLabel, 0)
        Me.Controls.SetChildIndex(Me.ObservacionesLabel, 0)
        Me.Controls.SetChildIndex(Me.ChbDatosBancarios, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents NombreEmpresaCuadroDeTexto As CuadroDeTexto
    Friend WithEvents NombreContactoCuadroDeTexto As CuadroDeTexto
    Friend WithEvents NitCuadroDeTexto As CuadroDeTexto
    Friend WithEvents TelefonoDomicilioCuadroDeTexto As CuadroDeTexto
    Friend WithEvents TelefonoOficinaCuadroDeTexto As CuadroDeTexto
    Friend WithEvents CelularCuadroDeTexto As CuadroDeTexto
    Friend WithEvents EmailCuadroDeTexto As CuadroDeTexto
    Friend WithEvents DireccionCuadroDeTexto As CuadroDeTexto
    Friend WithEvents ObservacionesCuadroDeTexto As CuadroDeTexto
    Friend WithEvents TelfDomicilioLabel As System.Windows.Forms.Label
    Friend WithEvents ObservacionesLabel As System.Windows.Forms.Label
    Friend WithEvents DiasCreditoCuadroDeTexto As CuadroDeTexto
    Friend WithEvents ChbDatosBancarios As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NroCuentaCuadroDeTexto As System.Windows.Forms.TextBox
    Friend WithEvents TitularCuadroDeTexto As System.Windows.Forms.TextBox
    Friend WithEvents CboBanco As System.Windows.Forms.ComboBox

End Class
