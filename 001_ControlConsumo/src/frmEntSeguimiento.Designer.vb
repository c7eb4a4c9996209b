<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntSeguimiento
    Inherits FrmAHeredarEnt2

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
        Me.EdadLabel = New System.Windows.Forms.Label()
        Me.DireccionLabel = New System.Windows.Forms.Label()
        Me.FechaLabel = New System.Windows.Forms.Label()
        Me.TelefonoLabel = New System.Windows.Forms.Label()
        Me.APPLabel = New System.Windows.Forms.Label()
        Me.ActividadLabel = New System.Windows.Forms.Label()
        Me.HijosLabel = New System.Windows.Forms.Label()
        Me.AlergiaLabel = New System.Windows.Forms.Label()
        Me.CirugiasLabel = New System.Windows.Forms.Label()
        Me.FisicaLabel = New System.Windows.Forms.Label()
        Me.ObservacionesLabel = New System.Windows.Forms.Label()
        Me.HEALabel = New System.Windows.Forms.Label()
        Me.MCLabel = New System.Windows.Forms.Label()
        Me.TratamientosLabel = New System.Windows.Forms.Label()
        Me.PrecioLabel = New System.Windows.Forms.Label()
        Me.CinturaBCuadroDeTexto = New CuadroDeTexto()
        Me.PesoCuadroDeTexto = New CuadroDeTexto()
        Me.CaderasCuadroDeTexto = New CuadroDeTexto()
        Me.EspaldaCuadroDeTexto = New CuadroDeTexto()
        Me.PechoCuadroDeTexto = New CuadroDeTexto()
        Me.GluteosCuadroDeTexto = New CuadroDeTexto()
        Me.CinturaMCuadroDeTexto = New CuadroDeTexto()
        Me.HombrosCuadroDeTexto = New CuadroDeTexto()
        Me.BrazoDCuadroDeTexto = New CuadroDeTexto()
        Me.BrazoICuadroDeTexto = New CuadroDeTexto()
        Me.CinturaACuadroDeTexto = New CuadroDeTexto()
        Me.PiernaICuadroDeTexto = New CuadroDeTexto()
        Me.PiernaDCuadroDeTexto = New CuadroDeTexto()
        Me.GemeloDCuadroDeTexto = New CuadroDeTexto()
        Me.FechaDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GemeloICuadroDeTexto = New CuadroDeTexto()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ObservacionCuadroDeTexto = New CuadroDeTexto()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtTodoCorrecto
        '
        Me.txtTodoCorrecto.BackColor = System.Drawing.Color.White
        Me.txtTodoCorrecto.Location = New System.Drawing.Point(3, 39)
        '
        'EdadLabel
        '
        Me.EdadLabel.AutoSize = True
        Me.EdadLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EdadLabel.Location = New System.Drawing.Point(333, 107)
        Me.EdadLabel.Name = "EdadLabel"
        Me.EdadLabel.Size = New System.Drawing.Size(83, 16)
        Me.EdadLabel.TabIndex = 1000000010
        Me.EdadLabel.Text = "Cintura Baja:"
        '
        'DireccionLabel
        '
        Me.DireccionLabel.AutoSize = True
        Me.DireccionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DireccionLabel.Location = New System.Drawing.Point(71, 107)
        Me.DireccionLabel.Name = "DireccionLabel"
        Me.DireccionLabel.Size = New System.Drawing.Size(46, 16)
        Me.DireccionLabel.TabIndex = 1000000012
        Me.DireccionLabel.Text = "Peso :"
        '
        'FechaLabel
        '
        Me.FechaLabel.AutoSize = True
        Me.FechaLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaLabel.Location = New System.Drawing.Point(65, 77)
        Me.FechaLabel.Name = "FechaLabel"
        Me.FechaLabel.Size = New System.Drawing.Size(52, 16)
        Me.FechaLabel.TabIndex = 1000000013
        Me.FechaLabel.Text = "Fecha :"
        '
        'TelefonoLabel
        '
        Me.TelefonoLabel.AutoSize = True
        Me.TelefonoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TelefonoLabel.Location = New System.Drawing.Point(353, 138)
        Me.TelefonoLabel.Name = "TelefonoLabel"
        Me.TelefonoLabel.Size = New System.Drawing.Size(63, 16)
        Me.TelefonoLabel.TabIndex = 1000000014
        Me.TelefonoLabel.Text = "Caderas:"
        '
        'APPLabel
        '
        Me.APPLabel.AutoSize = True
        Me.APPLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.APPLabel.Location = New System.Drawing.Point(55, 135)
        Me.APPLabel.Name = "APPLabel"
        Me.APPLabel.Size = New System.Drawing.Size(62, 16)
        Me.APPLabel.TabIndex = 1000000015
        Me.APPLabel.Text = "Espalda:"
        '
        'ActividadLabel
        '
        Me.ActividadLabel.AutoSize = True
        Me.ActividadLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActividadLabel.Location = New System.Drawing.Point(67, 163)
        Me.ActividadLabel.Name = "ActividadLabel"
        Me.ActividadLabel.Size = New System.Drawing.Size(50, 16)
        Me.ActividadLabel.TabIndex = 1000000016
        Me.ActividadLabel.Text = "Pecho:"
        '
        'HijosLabel
        '
        Me.HijosLabel.AutoSize = True
        Me.HijosLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HijosLabel.Location = New System.Drawing.Point(359, 165)
        Me.HijosLabel.Name = "HijosLabel"
        Me.HijosLabel.Size = New System.Drawing.Size(57, 16)
        Me.HijosLabel.TabIndex = 1000000018
        Me.HijosLabel.Text = "Gluteos:"
        '
        'AlergiaLabel
        '
        Me.AlergiaLabel.AutoSize = True
        Me.AlergiaLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlergiaLabel.Location = New System.Drawing.Point(21, 304)
        Me.AlergiaLabel.Name = "AlergiaLabel"
        Me.AlergiaLabel.Size = New System.Drawing.Size(96, 16)
        Me.AlergiaLabel.TabIndex = 1000000019
        Me.AlergiaLabel.Text = "Cintura Media.:"
        '
        'CirugiasLabel
        '
        Me.CirugiasLabel.AutoSize = True
        Me.CirugiasLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CirugiasLabel.Location = New System.Drawing.Point(50, 188)
        Me.CirugiasLabel.Name = "CirugiasLabel"
        Me.CirugiasLabel.Size = New System.Drawing.Size(67, 16)
        Me.CirugiasLabel.TabIndex = 1000000020
        Me.CirugiasLabel.Text = "Hombros:"
        '
        'FisicaLabel
        '
        Me.FisicaLabel.AutoSize = True
        Me.FisicaLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FisicaLabel.Location = New System.Drawing.Point(43, 219)
        Me.FisicaLabel.Name = "FisicaLabel"
        Me.FisicaLabel.Size = New System.Drawing.Size(74, 16)
        Me.FisicaLabel.TabIndex = 1000000012
        Me.FisicaLabel.Text = "Brazo Der.:"
        '
        'ObservacionesLabel
        '
        Me.ObservacionesLabel.AutoSize = True
        Me.ObservacionesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ObservacionesLabel.Location = New System.Drawing.Point(48, 247)
        Me.ObservacionesLabel.Name = "ObservacionesLabel"
        Me.ObservacionesLabel.Size = New System.Drawing.Size(69, 16)
        Me.ObservacionesLabel.TabIndex = 1000000012
        Me.ObservacionesLabel.Text = "Brazo Izq.:"
        '
        'HEALabel
        '
        Me.HEALabel.AutoSize = True
        Me.HEALabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HEALabel.Location = New System.Drawing.Point(39, 275)
        Me.HEALabel.Name = "HEALabel"
        Me.HEALabel.Size = New System.Drawing.Size(78, 16)
        Me.HEALabel.TabIndex = 1000000012
        Me.HEALabel.Text = "Cintura Alta:"
        '
        'MCLabel
        '
        Me.MCLabel.AutoSize = True
        Me.MCLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MCLabel.Location = New System.Drawing.Point(346, 222)
        Me.MCLabel.Name = "MCLabel"
        Me.MCLabel.Size = New System.Drawing.Size(70, 16)
        Me.MCLabel.TabIndex = 1000000012
        Me.MCLabel.Text = "Pierna Izq:"
        '
        'TratamientosLabel
        '
        Me.TratamientosLabel.AutoSize = True
        Me.TratamientosLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TratamientosLabel.Location = New System.Drawing.Point(341, 194)
        Me.TratamientosLabel.Name = "TratamientosLabel"
        Me.TratamientosLabel.Size = New System.Drawing.Size(75, 16)
        Me.TratamientosLabel.TabIndex = 1000000012
        Me.TratamientosLabel.Text = "Pierna Der:"
        '
        'PrecioLabel
        '
        Me.PrecioLabel.AutoSize = True
        Me.PrecioLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecioLabel.Location = New System.Drawing.Point(329, 250)
        Me.PrecioLabel.Name = "PrecioLabel"
        Me.PrecioLabel.Size = New System.Drawing.Size(87, 16)
        Me.PrecioLabel.TabIndex = 1000000012
        Me.PrecioLabel.Text = "Gemelo Der.:"
        '
        'CinturaBCuadroDeTexto
        '
        Me.CinturaBCuadroDeTexto.EsUnicoCampo = ""
        Me.CinturaBCuadroDeTexto.EsUnicoCampoID = ""
        Me.CinturaBCuadroDeTexto.EsUnicoID = 0
        Me.CinturaBCuadroDeTexto.EsUnicoTabla = ""
        Me.CinturaBCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CinturaBCuadroDeTexto.Location = New System.Drawing.Point(432, 107)
        Me.CinturaBCuadroDeTexto.MaxLength = 255
        Me.CinturaBCuadroDeTexto.Minimo = 0
        Me.CinturaBCuadroDeTexto.Modificado = False
        Me.CinturaBCuadroDeTexto.Name = "CinturaBCuadroDeTexto"
        Me.CinturaBCuadroDeTexto.Numerico_EsNumerico = True
        Me.CinturaBCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CinturaBCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.CinturaBCuadroDeTexto.Obligatorio = False
        Me.CinturaBCuadroDeTexto.ParametroID = 0
        Me.CinturaBCuadroDeTexto.Size = New System.Drawing.Size(100, 22)
        Me.CinturaBCuadroDeTexto.TabIndex = 11
        Me.CinturaBCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CinturaBCuadroDeTexto.ValorMaximo = 0.0R
        Me.CinturaBCuadroDeTexto.ValorMinimo = 0.0R
        '
        'PesoCuadroDeTexto
        '
        Me.PesoCuadroDeTexto.BackColor = System.Drawing.Color.White
        Me.PesoCuadroDeTexto.EsUnicoCampo = ""
        Me.PesoCuadroDeTexto.EsUnicoCampoID = ""
        Me.PesoCuadroDeTexto.EsUnicoID = 0
        Me.PesoCuadroDeTexto.EsUnicoTabla = ""
        Me.PesoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PesoCuadroDeTexto.Location = New System.Drawing.Point(133, 104)
        Me.PesoCuadroDeTexto.MaxLength = 255
        Me.PesoCuadroDeTexto.Minimo = 0
        Me.PesoCuadroDeTexto.Modificado = False
        Me.PesoCuadroDeTexto.Name = "PesoCuadroDeTexto"
        Me.PesoCuadroDeTexto.Numerico_EsNumerico = True
        Me.PesoCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.PesoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.PesoCuadroDeTexto.Obligatorio = False
        Me.PesoCuadroDeTexto.ParametroID = 0
        Me.PesoCuadroDeTexto.Size = New System.Drawing.Size(100, 22)
        Me.PesoCuadroDeTexto.TabIndex = 2
        Me.PesoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PesoCuadroDeTexto.ValorMaximo = 0.0R
        Me.PesoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'CaderasCuadroDeTexto
        '
        Me.CaderasCuadroDeTexto.EsUnicoCampo = ""
        Me.CaderasCuadroDeTexto.EsUnicoCampoID = ""
        Me.CaderasCuadroDeTexto.EsUnicoID = 0
        Me.CaderasCuadroDeTexto.EsUnicoTabla = ""
        Me.CaderasCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaderasCuadroDeTexto.Location = New System.Drawing.Point(432, 135)
        Me.CaderasCuadroDeTexto.MaxLength = 255
        Me.CaderasCuadroDeTexto.Minimo = 0
        Me.CaderasCuadroDeTexto.Modificado = False
        Me.CaderasCuadroDeTexto.Name = "CaderasCuadroDeTexto"
        Me.CaderasCuadroDeTexto.Numerico_EsNumerico = True
        Me.CaderasCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CaderasCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.CaderasCuadroDeTexto.Obligatorio = False
        Me.CaderasCuadroDeTexto.ParametroID = 0
        Me.CaderasCuadroDeTexto.Size = New System.Drawing.Size(100, 22)
        Me.CaderasCuadroDeTexto.TabIndex = 12
        Me.CaderasCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CaderasCuadroDeTexto.ValorMaximo = 0.0R
        Me.CaderasCuadroDeTexto.ValorMinimo = 0.0R
        '
        'EspaldaCuadroDeTexto
        '
        Me.EspaldaCuadroDeTexto.BackColor = System.Drawing.Color.White
        Me.EspaldaCuadroDeTexto.EsUnicoCampo = ""
        Me.EspaldaCuadroDeTexto.EsUnicoCampoID = ""
        Me.EspaldaCuadroDeTexto.EsUnicoID = 0
        Me.EspaldaCuadroDeTexto.EsUnicoTabla = ""
        Me.EspaldaCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EspaldaCuadroDeTexto.Location = New System.Drawing.Point(133, 132)
        Me.EspaldaCuadroDeTexto.MaxLength = 255
        Me.EspaldaCuadroDeTexto.Minimo = 0
        Me.EspaldaCuadroDeTexto.Modificado = False
        Me.EspaldaCuadroDeTexto.Name = "EspaldaCuadroDeTexto"
        Me.EspaldaCuadroDeTexto.Numerico_EsNumerico = True
        Me.EspaldaCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.EspaldaCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.EspaldaCuadroDeTexto.Obligatorio = False
        Me.EspaldaCuadroDeTexto.ParametroID = 0
        Me.EspaldaCuadroDeTexto.Size = New System.Drawing.Size(100, 22)
        Me.EspaldaCuadroDeTexto.TabIndex = 3
        Me.EspaldaCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.EspaldaCuadroDeTexto.ValorMaximo = 0.0R
        Me.EspaldaCuadroDeTexto.ValorMinimo = 0.0R
        '
        'PechoCuadroDeTexto
        '
        Me.PechoCuadroDeTexto.BackColor = System.Drawing.Color.White
        Me.PechoCuadroDeTexto.EsUnicoCampo = ""
        Me.PechoCuadroDeTexto.EsUnicoCampoID = ""
        Me.PechoCuadroDeTexto.EsUnicoID = 0
        Me.PechoCuadroDeTexto.EsUnicoTabla = ""
        Me.PechoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PechoCuadroDeTexto.Location = New System.Drawing.Point(133, 160)
        Me.PechoCuadroDeTexto.MaxLength = 255
        Me.PechoCuadroDeTexto.Minimo = 0
        Me.PechoCuadroDeTexto.Modificado = False
        Me.PechoCuadroDeTexto.Name = "PechoCuadroDeTexto"
        Me.PechoCuadroDeTexto.Numerico_EsNumerico = True
        Me.PechoCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.PechoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.PechoCuadroDeTexto.Obligatorio = False
        Me.PechoCuadroDeTexto.ParametroID = 0
        Me.PechoCuadroDeTexto.Size = New System.Drawing.Size(100, 22)
        Me.PechoCuadroDeTexto.TabIndex = 4
        Me.PechoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PechoCuadroDeTexto.ValorMaximo = 0.0R
        Me.PechoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'GluteosCuadroDeTexto
        '
        Me.GluteosCuadroDeTexto.EsUnicoCampo = ""
        Me.GluteosCuadroDeTexto.EsUnicoCampoID = ""
        Me.GluteosCuadroDeTexto.EsUnicoID = 0
        Me.GluteosCuadroDeTexto.EsUnicoTabla = ""
        Me.GluteosCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GluteosCuadroDeTexto.Location = New System.Drawing.Point(432, 163)
        Me.GluteosCuadroDeTexto.MaxLength = 255
        Me.GluteosCuadroDeTexto.Minimo = 0
        Me.GluteosCuadroDeTexto.Modificado = False
        Me.GluteosCuadroDeTexto.Name = "GluteosCuadroDeTexto"
        Me.GluteosCuadroDeTexto.Numerico_EsNumerico = True
        Me.GluteosCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.GluteosCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.GluteosCuadroDeTexto.Obligatorio = False
        Me.GluteosCuadroDeTexto.ParametroID = 0
        Me.GluteosCuadroDeTexto.Size = New System.Drawing.Size(100, 22)
        Me.GluteosCuadroDeTexto.TabIndex = 13
        Me.GluteosCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GluteosCuadroDeTexto.ValorMaximo = 0.0R
        Me.GluteosCuadroDeTexto.ValorMinimo = 0.0R
        '
        'CinturaMCuadroDeTexto
        '
        Me.CinturaMCuadroDeTexto.EsUnicoCampo = ""
        Me.CinturaMCuadroDeTexto.EsUnicoCampoID = ""
        Me.CinturaMCuadroDeTexto.EsUnicoID = 0
        Me.CinturaMCuadroDeTexto.EsUnicoTabla = ""
        Me.CinturaMCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CinturaMCuadroDeTexto.Location = New System.Drawing.Point(133, 301)
        Me.CinturaMCuadroDeTexto.MaxLength = 255
        Me.CinturaMCuadroDeTexto.Minimo = 0
        Me.CinturaMCuadroDeTexto.Modificado = False
        Me.CinturaMCuadroDeTexto.Name = "CinturaMCuadroDeTexto"
        Me.CinturaMCuadroDeTexto.Numerico_EsNumerico = True
        Me.CinturaMCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CinturaMCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.CinturaMCuadroDeTexto.Obligatorio = False
        Me.CinturaMCuadroDeTexto.ParametroID = 0
        Me.CinturaMCuadroDeTexto.Size = New System.Drawing.Size(100, 22)
        Me.CinturaMCuadroDeTexto.TabIndex = 9
        Me.CinturaMCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CinturaMCuadroDeTexto.ValorMaximo = 0.0R
        Me.CinturaMCuadroDeTexto.ValorMinimo = 0.0R
        '
        'HombrosCuadroDeTexto
        '
        Me.HombrosCuadroDeTexto.BackColor = System.Drawing.Color.White
        Me.HombrosCuadroDeTexto.EsUnicoCampo = ""
        Me.HombrosCuadroDeTexto.EsUnicoCampoID = ""
        Me.HombrosCuadroDeTexto.EsUnicoID = 0
        Me.HombrosCuadroDeTexto.EsUnicoTabla = ""
        Me.HombrosCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HombrosCuadroDeTexto.Location = New System.Drawing.Point(133, 188)
        Me.HombrosCuadroDeTexto.MaxLength = 255
        Me.HombrosCuadroDeTexto.Minimo = 0
        Me.HombrosCuadroDeTexto.Modificado = False
        Me.HombrosCuadroDeTexto.Name = "HombrosCuadroDeTexto"
        Me.HombrosCuadroDeTexto.Numerico_EsNumerico = True
        Me.HombrosCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.HombrosCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.HombrosCuadroDeTexto.Obligatorio = False
        Me.HombrosCuadroDeTexto.ParametroID = 0
        Me.HombrosCuadroDeTexto.Size = New System.Drawing.Size(100, 22)
        Me.HombrosCuadroDeTexto.TabIndex = 5
        Me.HombrosCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.HombrosCuadroDeTexto.ValorMaximo = 0.0R
        Me.HombrosCuadroDeTexto.ValorMinimo = 0.0R
        '
        'BrazoDCuadroDeTexto
        '
        Me.BrazoDCuadroDeTexto.BackColor = System.Drawing.Color.White
        Me.BrazoDCuadroDeTexto.EsUnicoCampo = ""
        Me.BrazoDCuadroDeTexto.EsUnicoCampoID = ""
        Me.BrazoDCuadroDeTexto.EsUnicoID = 0
        Me.BrazoDCuadroDeTexto.EsUnicoTabla = ""
        Me.BrazoDCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrazoDCuadroDeTexto.Location = New System.Drawing.Point(133, 216)
        Me.BrazoDCuadroDeTexto.MaxLength = 255
        Me.BrazoDCuadroDeTexto.Minimo = 0
        Me.BrazoDCuadroDeTexto.Modificado = False
        Me.BrazoDCuadroDeTexto.Name = "BrazoDCuadroDeTexto"
        Me.BrazoDCuadroDeTexto.Numerico_EsNumerico = True
        Me.BrazoDCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.BrazoDCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.BrazoDCuadroDeTexto.Obligatorio = False
        Me.BrazoDCuadroDeTexto.ParametroID = 0
        Me.BrazoDCuadroDeTexto.Size = New System.Drawing.Size(100, 22)
        Me.BrazoDCuadroDeTexto.TabIndex = 6
        Me.BrazoDCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.BrazoDCuadroDeTexto.ValorMaximo = 0.0R
        Me.BrazoDCuadroDeTexto.ValorMinimo = 0.0R
        '
        'BrazoICuadroDeTexto
        '
        Me.BrazoICuadroDeTexto.BackColor = System.Drawing.Color.White
        Me.BrazoICuadroDeTexto.EsUnicoCampo = ""
        Me.BrazoICuadroDeTexto.EsUnicoCampoID = ""
        Me.BrazoICuadroDeTexto.EsUnicoID = 0
        Me.BrazoICuadroDeTexto.EsUnicoTabla = ""
        Me.BrazoICuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrazoICuadroDeTexto.Location = New System.Drawing.Point(133, 244)
        Me.BrazoICuadroDeTexto.MaxLength = 255
        Me.BrazoICuadroDeTexto.Minimo = 0
        Me.BrazoICuadroDeTexto.Modificado = False
        Me.BrazoICuadroDeTexto.Name = "BrazoICuadroDeTexto"
        Me.BrazoICuadroDeTexto.Numerico_EsNumerico = True
        Me.BrazoICuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.BrazoICuadroDeTexto.Numerico_SeparadorMiles = False
        Me.BrazoICuadroDeTexto.Obligatorio = False
        Me.BrazoICuadroDeTexto.ParametroID = 0
        Me.BrazoICuadroDeTexto.Size = New System.Drawing.Size(100, 22)
        Me.BrazoICuadroDeTexto.TabIndex = 7
        Me.BrazoICuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.BrazoICuadroDeTexto.ValorMaximo = 0.0R
        Me.BrazoICuadroDeTexto.ValorMinimo = 0.0R
        '
        'CinturaACuadroDeTexto
        '
        Me.CinturaACuadroDeTexto.BackColor = System.Drawing.Color.White
        Me.CinturaACuadroDeTexto.EsUnicoCampo = ""
        Me.CinturaACuadroDeTexto.EsUnicoCampoID = ""
        Me.CinturaACuadroDeTexto.EsUnicoID = 0
        Me.CinturaACuadroDeTexto.EsUnicoTabla = ""
        Me.CinturaACuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CinturaACuadroDeTexto.Location = New System.Drawing.Point(133, 272)
        Me.CinturaACuadroDeTexto.MaxLength = 255
        Me.CinturaACuadroDeTexto.Minimo = 0
        Me.CinturaACuadroDeTexto.Modificado = False
        Me.CinturaACuadroDeTexto.Name = "CinturaACuadroDeTexto"
        Me.CinturaACuadroDeTexto.Numerico_EsNumerico = True
        Me.CinturaACuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CinturaACuadroDeTexto.Numerico_SeparadorMiles = False
        Me.CinturaACuadroDeTexto.Obligatorio = False
        Me.CinturaACuadroDeTexto.ParametroID = 0
        Me.CinturaACuadroDeTexto.Size = New System.Drawing.Size(100, 22)
        Me.CinturaACuadroDeTexto.TabIndex = 8
        Me.CinturaACuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CinturaACuadroDeTexto.ValorMaximo = 0.0R
        Me.CinturaACuadroDeTexto.ValorMinimo = 0.0R
        '
        'PiernaICuadroDeTexto
        '
        Me.PiernaICuadroDeTexto.EsUnicoCampo = ""
        Me.PiernaICuadroDeTexto.EsUnicoCampoID = ""
        Me.PiernaICuadroDeTexto.EsUnicoID = 0
        Me.PiernaICuadroDeTexto.EsUnicoTabla = ""
        Me.PiernaICuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PiernaICuadroDeTexto.Location = New System.Drawing.Point(432, 219)
        Me.PiernaICuadroDeTexto.MaxLength = 255
        Me.PiernaICuadroDeTexto.Minimo = 0
        Me.PiernaICuadroDeTexto.Modificado = False
        Me.PiernaICuadroDeTexto.Name = "PiernaICuadroDeTexto"
        Me.PiernaICuadroDeTexto.Numerico_EsNumerico = True
        Me.PiernaICuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.PiernaICuadroDeTexto.Numerico_SeparadorMiles = False
        Me.PiernaICuadroDeTexto.Obligatorio = False
        Me.PiernaICuadroDeTexto.ParametroID = 0
        Me.PiernaICuadroDeTexto.Size = New System.Drawing.Size(100, 22)
        Me.PiernaICuadroDeTexto.TabIndex = 15
        Me.PiernaICuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PiernaICuadroDeTexto.ValorMaximo = 0.0R
        Me.PiernaICuadroDeTexto.ValorMinimo = 0.0R
        '
        'PiernaDCuadroDeTexto
        '
        Me.PiernaDCuadroDeTexto.EsUnicoCampo = ""
        Me.PiernaDCuadroDeTexto.EsUnicoCampoID = ""
        Me.PiernaDCuadroDeTexto.EsUnicoID = 0
        Me.PiernaDCuadroDeTexto.EsUnicoTabla = ""
        Me.PiernaDCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PiernaDCuadroDeTexto.Location = New System.Drawing.Point(432, 191)
        Me.PiernaDCuadroDeTexto.MaxLength = 255
        Me.PiernaDCuadroDeTexto.Minimo = 0
        Me.PiernaDCuadroDeTexto.Modificado = False
        Me.PiernaDCuadroDeTexto.Name = "PiernaDCuadroDeTexto"
        Me.PiernaDCuadroDeTexto.Numerico_EsNumerico = True
        Me.PiernaDCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.PiernaDCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.PiernaDCuadroDeTexto.Obligatorio = False
        Me.PiernaDCuadroDeTexto.ParametroID = 0
        Me.PiernaDCuadroDeTexto.Size = New System.Drawing.Size(100, 22)
        Me.PiernaDCuadroDeTexto.TabIndex = 14
        Me.PiernaDCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PiernaDCuadroDeTexto.ValorMaximo = 0.0R
        Me.PiernaDCuadroDeTexto.ValorMinimo = 0.0R
        '
        'GemeloDCuadroDeTexto
        '
        Me.GemeloDCuadroDeTexto.EsUnicoCampo = ""
        Me.GemeloDCuadroDeTexto.EsUnicoCampoID = ""
        Me.GemeloDCuadroDeTexto.EsUnicoID = 0
        Me.GemeloDCuadroDeTexto.EsUnicoTabla = ""
        Me.GemeloDCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GemeloDCuadroDeTexto.Location = New System.Drawing.Point(432, 247)
        Me.GemeloDCuadroDeTexto.MaxLength = 255
        Me.GemeloDCuadroDeTexto.Minimo = 0
        Me.GemeloDCuadroDeTexto.Modificado = False
        Me.GemeloDCuadroDeTexto.Name = "GemeloDCuadroDeTexto"
        Me.GemeloDCuadroDeTexto.Numerico_EsNumerico = True
        Me.GemeloDCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.GemeloDCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.GemeloDCuadroDeTexto.Obligatorio = False
        Me.GemeloDCuadroDeTexto.ParametroID = 0
        Me.GemeloDCuadroDeTexto.Size = New System.Drawing.Size(100, 22)
        Me.GemeloDCuadroDeTexto.TabIndex = 16
        Me.GemeloDCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GemeloDCuadroDeTexto.ValorMaximo = 0.0R
        Me.GemeloDCuadroDeTexto.ValorMinimo = 0.0R
        '
        'FechaDateTimePicker
        '
        Me.FechaDateTimePicker.CustomFormat = "dd/MM/yyyy"
        Me.FechaDateTimePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FechaDateTimePicker.Location = New System.Drawing.Point(133, 75)
        Me.FechaDateTimePicker.Margin = New System.Windows.Forms.Padding(2)
        Me.FechaDateTimePicker.Name = "FechaDateTimePicker"
        Me.FechaDateTimePicker.Size = New System.Drawing.Size(138, 22)
        Me.FechaDateTimePicker.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(546, 247)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 16)
        Me.Label1.TabIndex = 1000000021
        Me.Label1.Text = "Cm"
        '
        'GemeloICuadroDeTexto
        '
        Me.GemeloICuadroDeTexto.EsUnicoCampo = ""
        Me.GemeloICuadroDeTexto.EsUnicoCampoID = ""
        Me.GemeloICuadroDeTexto.EsUnicoID = 0
        Me.GemeloICuadroDeTexto.EsUnicoTabla = ""
        Me.GemeloICuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GemeloICuadroDeTexto.Location = New System.Drawing.Point(432, 275)
        Me.GemeloICuadroDeTexto.MaxLength = 255
        Me.GemeloICuadroDeTexto.Minimo = 0
        Me.GemeloICuadroDeTexto.Modificado = False
        Me.GemeloICuadroDeTexto.Name = "GemeloICuadroDeTexto"
        Me.GemeloICuadroDeTexto.Numerico_EsNumerico = True
        Me.GemeloICuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.GemeloICuadroDeTexto.Numerico_SeparadorMiles = False
        Me.GemeloICuadroDeTexto.Obligatorio = False
        Me.GemeloICuadroDeTexto.ParametroID = 0
        Me.GemeloICuadroDeTexto.Size = New System.Drawing.Size(100, 22)
        Me.GemeloICuadroDeTexto.TabIndex = 17
        Me.GemeloICuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GemeloICuadroDeTexto.ValorMaximo = 0.0R
        Me.GemeloICuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(334, 278)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 16)
        Me.Label2.TabIndex = 1000000023
        Me.Label2.Text = "Gemelo Izq.:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(247, 301)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 16)
        Me.Label3.TabIndex = 1000000024
        Me.Label3.Text = "Cm"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(246, 272)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 16)
        Me.Label4.TabIndex = 1000000025
        Me.Label4.Text = "Cm"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(246, 244)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 16)
        Me.Label5.TabIndex = 1000000026
        Me.Label5.Text = "Cm"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(246, 216)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 16)
        Me.Label6.TabIndex = 1000000027
        Me.Label6.Text = "Cm"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(246, 188)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 16)
        Me.Label7.TabIndex = 1000000028
        Me.Label7.Text = "Cm"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(247, 163)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 16)
        Me.Label8.TabIndex = 1000000029
        Me.Label8.Text = "Cm"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(247, 132)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 16)
        Me.Label9.TabIndex = 1000000030
        Me.Label9.Text = "Cm"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(546, 107)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 16)
        Me.Label10.TabIndex = 1000000024
        Me.Label10.Text = "Cm"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(546, 135)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 16)
        Me.Label11.TabIndex = 1000000024
        Me.Label11.Text = "Cm"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(545, 163)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(28, 16)
        Me.Label12.TabIndex = 1000000024
        Me.Label12.Text = "Cm"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(545, 188)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 16)
        Me.Label13.TabIndex = 1000000024
        Me.Label13.Text = "Cm"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(545, 216)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(28, 16)
        Me.Label14.TabIndex = 1000000024
        Me.Label14.Text = "Cm"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(545, 278)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(28, 16)
        Me.Label15.TabIndex = 1000000024
        Me.Label15.Text = "Cm"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(247, 104)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 16)
        Me.Label16.TabIndex = 1000000030
        Me.Label16.Text = "Kg"
        '
        'ObservacionCuadroDeTexto
        '
        Me.ObservacionCuadroDeTexto.EsUnicoCampo = ""
        Me.ObservacionCuadroDeTexto.EsUnicoCampoID = ""
        Me.ObservacionCuadroDeTexto.EsUnicoID = 0
        Me.ObservacionCuadroDeTexto.EsUnicoTabla = ""
        Me.ObservacionCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ObservacionCuadroDeTexto.Location = New System.Drawing.Point(133, 329)
        Me.ObservacionCuadroDeTexto.MaxLength = 255
        Me.ObservacionCuadroDeTexto.Minimo = 0
        Me.ObservacionCuadroDeTexto.Modificado = False
        Me.ObservacionCuadroDeTexto.Multiline = True
        Me.ObservacionCuadroDeTexto.Name = "ObservacionCuadroDeTexto"
        Me.ObservacionCuadroDeTexto.Numerico_EsNumerico = False
        Me.ObservacionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.ObservacionCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ObservacionCuadroDeTexto.Obligatorio = False
        Me.ObservacionCuadroDeTexto.ParametroID = 0
        Me.ObservacionCuadroDeTexto.Size = New System.Drawing.Size(440, 56)
        Me.ObservacionCuadroDeTexto.TabIndex = 10
        Me.ObservacionCuadroDeTexto.ValorMaximo = 0.0R
        Me.ObservacionCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(26, 335)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(91, 16)
        Me.Label17.TabIndex = 1000000032
        Me.Label17.Text = "Observacion :"
        '
        'frmEntSeguimiento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(629, 435)
        Me.Controls.Add(Me.ObservacionCuadroDeTexto)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GemeloICuadroDeTexto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FechaDateTimePicker)
        Me.Controls.Add(Me.GemeloDCuadroDeTexto)
        Me.Controls.Add(Me.PiernaDCuadroDeTexto)
        Me.Controls.Add(Me.PiernaICuadroDeTexto)
        Me.Controls.Add(Me.CinturaACuadroDeTexto)
        Me.Controls.Add(Me.BrazoICuadroDeTexto)
        Me.Controls.Add(Me.BrazoDCuadroDeTexto)
        Me.Controls.Add(Me.HombrosCuadroDeTexto)
        Me.Controls.Add(Me.CinturaMCuadroDeTexto)
        Me.Controls.Add(Me.GluteosCuadroDeTexto)
        Me.Controls.Add(Me.PechoCuadroDeTexto)
        Me.Controls.Add(Me.EspaldaCuadroDeTexto)
        Me.Controls.Add(Me.CaderasCuadroDeTexto)
        Me.Controls.Add(Me.PesoCuadroDeTexto)
        Me.Controls.Add(Me.CinturaBCuadroDeTexto)
        Me.Controls.Add(Me.PrecioLabel)
        Me.Controls.Add(Me.TratamientosLabel)
        Me.Controls.Add(Me.MCLabel)
        Me.Controls.Add(Me.HEALabel)
        Me.Controls.Add(Me.ObservacionesLabel)
        Me.Controls.Add(Me.FisicaLabel)
        Me.Controls.Add(Me.CirugiasLabel)
        Me.Controls.Add(Me.AlergiaLabel)
        Me.Controls.Add(Me.HijosLabel)
        Me.Controls.Add(Me.ActividadLabel)
        Me.Controls.Add(Me.APPLabel)
        Me.Controls.Add(Me.TelefonoLabel)
        Me.Controls.Add(Me.FechaLabel)
        Me.Controls.Add(Me.DireccionLabel)
        Me.Controls.Add(Me.EdadLabel)
        Me.Name = "frmEntSeguimiento"
        Me.Controls.SetChildIndex(Me.EdadLabel, 0)
        Me.Controls.SetChildIndex(Me.DireccionLabel, 0)
        Me.Controls.SetChildIndex(Me.FechaLabel, 0)
        Me.Controls.SetChildIndex(Me.TelefonoLabel, 0)
        Me.Controls.SetChildIndex(Me.APPLabel, 0)
        Me.Controls.SetChildIndex(Me.ActividadLabel, 0)
        Me.Controls.SetChildIndex(Me.HijosLabel, 0)
        Me.Controls.SetChildIndex(Me.AlergiaLabel, 0)
        Me.Controls.SetChildIndex(Me.CirugiasLabel, 0)
        Me.Controls.SetChildIndex(Me.FisicaLabel, 0)
        Me.Controls.SetChildIndex(Me.ObservacionesLabel, 0)
        Me.Controls.SetChildIndex(Me.HEALabel, 0)
        Me.Controls.SetChildIndex(Me.MCLabel, 0)
        Me.Controls.SetChildIndex(Me.TratamientosLabel, 0)
        Me.Controls.SetChildIndex(Me.PrecioLabel, 0)
        Me.Controls.SetChildIndex(Me.CinturaBCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.PesoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.CaderasCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.EspaldaCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.PechoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.GluteosCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.CinturaMCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.HombrosCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.BrazoDCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.BrazoICuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.CinturaACuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.PiernaICuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.PiernaDCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.GemeloDCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.FechaDateTimePicker, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.GemeloICuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Label10, 0)
        Me.Controls.SetChildIndex(Me.Label11, 0)
        Me.Controls.SetChildIndex(Me.Label12, 0)
        Me.Controls.SetChildIndex(Me.Label13, 0)
        Me.Controls.SetChildIndex(Me.Label14, 0)
        Me.Controls.SetChildIndex(Me.Label15, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.Label9, 0)
        Me.Controls.SetChildIndex(Me.Label16, 0)
        Me.Controls.SetChildIndex(Me.Label17, 0)
        Me.Controls.SetChildIndex(Me.ObservacionCuadroDeTexto, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents EdadLabel As System.Windows.Forms.Label
    Friend WithEvents DireccionLabel As System.Windows.Forms.Label
    Friend WithEvents TelefonoLabel As System.Windows.Forms.Label
    Friend WithEvents APPLabel As System.Windows.Forms.Label
    Friend WithEvents ActividadLabel As System.Windows.Forms.Label
    Friend WithEvents HijosLabel As System.Windows.Forms.Label
    Friend WithEvents AlergiaLabel As System.Windows.Forms.Label
    Friend WithEvents CirugiasLabel As System.Windows.Forms.Label
    Friend WithEvents FisicaLabel As System.Windows.Forms.Label
    Friend WithEvents ObservacionesLabel As System.Windows.Forms.Label
    Friend WithEvents HEALabel As System.Windows.Forms.Label
    Friend WithEvents MCLabel As System.Windows.Forms.Label
    Friend WithEvents TratamientosLabel As System.Windows.Forms.Label
    Friend WithEvents PrecioLabel As System.Windows.Forms.Label
    Friend WithEvents FechaLabel As System.Windows.Forms.Label
    Friend WithEvents CinturaBCuadroDeTexto As CuadroDeTexto
    Friend WithEvents PesoCuadroDeTexto As CuadroDeTexto
    Friend WithEvents CaderasCuadroDeTexto As CuadroDeTexto
    Friend WithEvents EspaldaCuadroDeTexto As CuadroDeTexto
    Friend WithEvents PechoCuadroDeTexto As CuadroDeTexto
    Friend WithEvents GluteosCuadroDeTexto As CuadroDeTexto
    Friend WithEvents CinturaMCuadroDeTexto As CuadroDeTexto
    Friend WithEvents HombrosCuadroDeTexto As CuadroDeTexto
    Friend WithEvents BrazoDCuadroDeTexto As CuadroDeTexto
    Friend WithEvents BrazoICuadroDeTexto As CuadroDeTexto
    Friend WithEvents CinturaACuadroDeTexto As CuadroDeTexto
    Friend WithEvents PiernaICuadroDeTexto As CuadroDeTexto
    Friend WithEvents PiernaDCuadroDeTexto As CuadroDeTexto
    Friend WithEvents GemeloDCuadroDeTexto As CuadroDeTexto
    Friend WithEvents FechaDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GemeloICuadroDeTexto As CuadroDeTexto
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ObservacionCuadroDeTexto As CuadroDeTexto
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
