<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntControles_NT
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
        Me.PaqueteActivoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.PesoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.NombreCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ControlDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.VENCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.IMCCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PesoPerdidoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PorcentajePerdidoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TotalPerdidoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ObservacionesCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.hipoglucemiaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.EstreñimientoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.HidratacionCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.ActividadCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GrasaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.MasaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.PermitidoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtPeso = New ControlConsumo.CuadroDeTexto()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtDif = New ControlConsumo.CuadroDeTexto()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PaqueteActivoCuadroDeTexto
        '
        Me.PaqueteActivoCuadroDeTexto.Enabled = False
        Me.PaqueteActivoCuadroDeTexto.EsUnicoCampo = ""
        Me.PaqueteActivoCuadroDeTexto.EsUnicoCampoID = ""
        Me.PaqueteActivoCuadroDeTexto.EsUnicoID = 0
        Me.PaqueteActivoCuadroDeTexto.EsUnicoTabla = ""
        Me.PaqueteActivoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaqueteActivoCuadroDeTexto.Location = New System.Drawing.Point(179, 465)
        Me.PaqueteActivoCuadroDeTexto.MaxLength = 250
        Me.PaqueteActivoCuadroDeTexto.Minimo = 0
        Me.PaqueteActivoCuadroDeTexto.Modificado = False
        Me.PaqueteActivoCuadroDeTexto.Multiline = True
        Me.PaqueteActivoCuadroDeTexto.Name = "PaqueteActivoCuadroDeTexto"
        Me.PaqueteActivoCuadroDeTexto.Numerico_EsNumerico = False
        Me.PaqueteActivoCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.PaqueteActivoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.PaqueteActivoCuadroDeTexto.Obligatorio = False
        Me.PaqueteActivoCuadroDeTexto.ParametroID = 0
        Me.PaqueteActivoCuadroDeTexto.Size = New System.Drawing.Size(466, 39)
        Me.PaqueteActivoCuadroDeTexto.TabIndex = 16
        Me.PaqueteActivoCuadroDeTexto.ValorMaximo = 500.0R
        Me.PaqueteActivoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'PesoCuadroDeTexto
        '
        Me.PesoCuadroDeTexto.EsUnicoCampo = ""
        Me.PesoCuadroDeTexto.EsUnicoCampoID = ""
        Me.PesoCuadroDeTexto.EsUnicoID = 0
        Me.PesoCuadroDeTexto.EsUnicoTabla = ""
        Me.PesoCuadroDeTexto.Location = New System.Drawing.Point(117, 17)
        Me.PesoCuadroDeTexto.MaxLength = 5
        Me.PesoCuadroDeTexto.Minimo = 0
        Me.PesoCuadroDeTexto.Modificado = False
        Me.PesoCuadroDeTexto.Name = "PesoCuadroDeTexto"
        Me.PesoCuadroDeTexto.Numerico_EsNumerico = True
        Me.PesoCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.PesoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.PesoCuadroDeTexto.Obligatorio = False
        Me.PesoCuadroDeTexto.ParametroID = 0
        Me.PesoCuadroDeTexto.Size = New System.Drawing.Size(51, 20)
        Me.PesoCuadroDeTexto.TabIndex = 3
        Me.PesoCuadroDeTexto.Text = "0"
        Me.PesoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PesoCuadroDeTexto.ValorMaximo = 500.0R
        Me.PesoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'NombreCuadroDeTexto
        '
        Me.NombreCuadroDeTexto.Enabled = False
        Me.NombreCuadroDeTexto.EsUnicoCampo = ""
        Me.NombreCuadroDeTexto.EsUnicoCampoID = ""
        Me.NombreCuadroDeTexto.EsUnicoID = 0
        Me.NombreCuadroDeTexto.EsUnicoTabla = ""
        Me.NombreCuadroDeTexto.Location = New System.Drawing.Point(192, 82)
        Me.NombreCuadroDeTexto.Minimo = 0
        Me.NombreCuadroDeTexto.Modificado = False
        Me.NombreCuadroDeTexto.Name = "NombreCuadroDeTexto"
        Me.NombreCuadroDeTexto.Numerico_EsNumerico = False
        Me.NombreCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.NombreCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NombreCuadroDeTexto.Obligatorio = False
        Me.NombreCuadroDeTexto.ParametroID = 0
        Me.NombreCuadroDeTexto.Size = New System.Drawing.Size(165, 20)
        Me.NombreCuadroDeTexto.TabIndex = 2
        Me.NombreCuadroDeTexto.ValorMaximo = 0.0R
        Me.NombreCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(104, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 1000000074
        Me.Label1.Text = "Nombre:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(104, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 1000000075
        Me.Label2.Text = "Fecha Control:"
        '
        'ControlDateTimePicker
        '
        Me.ControlDateTimePicker.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.ControlDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ControlDateTimePicker.Location = New System.Drawing.Point(192, 54)
        Me.ControlDateTimePicker.Name = "ControlDateTimePicker"
        Me.ControlDateTimePicker.Size = New System.Drawing.Size(165, 20)
        Me.ControlDateTimePicker.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(75, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 1000000077
        Me.Label3.Text = "Peso:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(198, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 15)
        Me.Label5.TabIndex = 1000000081
        Me.Label5.Text = "VEN:"
        '
        'VENCuadroDeTexto
        '
        Me.VENCuadroDeTexto.EsUnicoCampo = ""
        Me.VENCuadroDeTexto.EsUnicoCampoID = ""
        Me.VENCuadroDeTexto.EsUnicoID = 0
        Me.VENCuadroDeTexto.EsUnicoTabla = ""
        Me.VENCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VENCuadroDeTexto.Location = New System.Drawing.Point(234, 67)
        Me.VENCuadroDeTexto.MaxLength = 100
        Me.VENCuadroDeTexto.Minimo = 0
        Me.VENCuadroDeTexto.Modificado = False
        Me.VENCuadroDeTexto.Name = "VENCuadroDeTexto"
        Me.VENCuadroDeTexto.Numerico_EsNumerico = False
        Me.VENCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.VENCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.VENCuadroDeTexto.Obligatorio = False
        Me.VENCuadroDeTexto.ParametroID = 0
        Me.VENCuadroDeTexto.Size = New System.Drawing.Size(100, 21)
        Me.VENCuadroDeTexto.TabIndex = 10
        Me.VENCuadroDeTexto.ValorMaximo = 0.0R
        Me.VENCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(326, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 1000000079
        Me.Label4.Text = "IMC:"
        '
        'IMCCuadroDeTexto
        '
        Me.IMCCuadroDeTexto.EsUnicoCampo = ""
        Me.IMCCuadroDeTexto.EsUnicoCampoID = ""
        Me.IMCCuadroDeTexto.EsUnicoID = 0
        Me.IMCCuadroDeTexto.EsUnicoTabla = ""
        Me.IMCCuadroDeTexto.Location = New System.Drawing.Point(361, 41)
        Me.IMCCuadroDeTexto.Minimo = 0
        Me.IMCCuadroDeTexto.Modificado = False
        Me.IMCCuadroDeTexto.Name = "IMCCuadroDeTexto"
        Me.IMCCuadroDeTexto.Numerico_EsNumerico = True
        Me.IMCCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.IMCCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.IMCCuadroDeTexto.Obligatorio = False
        Me.IMCCuadroDeTexto.ParametroID = 0
        Me.IMCCuadroDeTexto.ReadOnly = True
        Me.IMCCuadroDeTexto.Size = New System.Drawing.Size(52, 20)
        Me.IMCCuadroDeTexto.TabIndex = 7
        Me.IMCCuadroDeTexto.Text = "0"
        Me.IMCCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.IMCCuadroDeTexto.ValorMaximo = 500.0R
        Me.IMCCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(72, 467)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 15)
        Me.Label6.TabIndex = 1000000082
        Me.Label6.Text = "Plan Entregado:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(38, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 1000000084
        Me.Label7.Text = "Peso Perdido:"
        '
        'PesoPerdidoCuadroDeTexto
        '
        Me.PesoPerdidoCuadroDeTexto.EsUnicoCampo = ""
        Me.PesoPerdidoCuadroDeTexto.EsUnicoCampoID = ""
        Me.PesoPerdidoCuadroDeTexto.EsUnicoID = 0
        Me.PesoPerdidoCuadroDeTexto.EsUnicoTabla = ""
        Me.PesoPerdidoCuadroDeTexto.Location = New System.Drawing.Point(117, 43)
        Me.PesoPerdidoCuadroDeTexto.Minimo = 0
        Me.PesoPerdidoCuadroDeTexto.Modificado = False
        Me.PesoPerdidoCuadroDeTexto.Name = "PesoPerdidoCuadroDeTexto"
        Me.PesoPerdidoCuadroDeTexto.Numerico_EsNumerico = True
        Me.PesoPerdidoCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.PesoPerdidoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.PesoPerdidoCuadroDeTexto.Obligatorio = False
        Me.PesoPerdidoCuadroDeTexto.ParametroID = 0
        Me.PesoPerdidoCuadroDeTexto.ReadOnly = True
        Me.PesoPerdidoCuadroDeTexto.Size = New System.Drawing.Size(51, 20)
        Me.PesoPerdidoCuadroDeTexto.TabIndex = 6
        Me.PesoPerdidoCuadroDeTexto.Text = "0"
        Me.PesoPerdidoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PesoPerdidoCuadroDeTexto.ValorMaximo = 500.0R
        Me.PesoPerdidoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 13)
        Me.Label8.TabIndex = 1000000086
        Me.Label8.Text = "Porcentaje Perdido:"
        '
        'PorcentajePerdidoCuadroDeTexto
        '
        Me.PorcentajePerdidoCuadroDeTexto.EsUnicoCampo = ""
        Me.PorcentajePerdidoCuadroDeTexto.EsUnicoCampoID = ""
        Me.PorcentajePerdidoCuadroDeTexto.EsUnicoID = 0
        Me.PorcentajePerdidoCuadroDeTexto.EsUnicoTabla = ""
        Me.PorcentajePerdidoCuadroDeTexto.Location = New System.Drawing.Point(117, 69)
        Me.PorcentajePerdidoCuadroDeTexto.Minimo = 0
        Me.PorcentajePerdidoCuadroDeTexto.Modificado = False
        Me.PorcentajePerdidoCuadroDeTexto.Name = "PorcentajePerdidoCuadroDeTexto"
        Me.PorcentajePerdidoCuadroDeTexto.Numerico_EsNumerico = True
        Me.PorcentajePerdidoCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.PorcentajePerdidoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.PorcentajePerdidoCuadroDeTexto.Obligatorio = False
        Me.PorcentajePerdidoCuadroDeTexto.ParametroID = 0
        Me.PorcentajePerdidoCuadroDeTexto.ReadOnly = True
        Me.PorcentajePerdidoCuadroDeTexto.Size = New System.Drawing.Size(51, 20)
        Me.PorcentajePerdidoCuadroDeTexto.TabIndex = 8
        Me.PorcentajePerdidoCuadroDeTexto.Text = "0"
        Me.PorcentajePerdidoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PorcentajePerdidoCuadroDeTexto.ValorMaximo = 500.0R
        Me.PorcentajePerdidoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(46, 212)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(126, 13)
        Me.Label9.TabIndex = 1000000088
        Me.Label9.Text = "Porcentaje Cumplimiento:"
        '
        'TotalPerdidoCuadroDeTexto
        '
        Me.TotalPerdidoCuadroDeTexto.EsUnicoCampo = ""
        Me.TotalPerdidoCuadroDeTexto.EsUnicoCampoID = ""
        Me.TotalPerdidoCuadroDeTexto.EsUnicoID = 0
        Me.TotalPerdidoCuadroDeTexto.EsUnicoTabla = ""
        Me.TotalPerdidoCuadroDeTexto.Location = New System.Drawing.Point(179, 209)
        Me.TotalPerdidoCuadroDeTexto.Minimo = 0
        Me.TotalPerdidoCuadroDeTexto.Modificado = False
        Me.TotalPerdidoCuadroDeTexto.Name = "TotalPerdidoCuadroDeTexto"
        Me.TotalPerdidoCuadroDeTexto.Numerico_EsNumerico = True
        Me.TotalPerdidoCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.TotalPerdidoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.TotalPerdidoCuadroDeTexto.Obligatorio = False
        Me.TotalPerdidoCuadroDeTexto.ParametroID = 0
        Me.TotalPerdidoCuadroDeTexto.Size = New System.Drawing.Size(51, 20)
        Me.TotalPerdidoCuadroDeTexto.TabIndex = 9
        Me.TotalPerdidoCuadroDeTexto.Text = "0"
        Me.TotalPerdidoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TotalPerdidoCuadroDeTexto.ValorMaximo = 500.0R
        Me.TotalPerdidoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(72, 242)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 13)
        Me.Label10.TabIndex = 1000000090
        Me.Label10.Text = "Sint. Hipoglucemia :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(57, 288)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(116, 13)
        Me.Label11.TabIndex = 1000000092
        Me.Label11.Text = "Estreñimiento, Diarrea :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(59, 334)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(112, 13)
        Me.Label12.TabIndex = 1000000094
        Me.Label12.Text = "Grado de hidratacion :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(42, 378)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(134, 13)
        Me.Label13.TabIndex = 1000000096
        Me.Label13.Text = "Cump. de actividad Fisica :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(14, 507)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(81, 13)
        Me.Label14.TabIndex = 1000000098
        Me.Label14.Text = "Observaciones:"
        '
        'ObservacionesCuadroDeTexto
        '
        Me.ObservacionesCuadroDeTexto.EsUnicoCampo = ""
        Me.ObservacionesCuadroDeTexto.EsUnicoCampoID = ""
        Me.ObservacionesCuadroDeTexto.EsUnicoID = 0
        Me.ObservacionesCuadroDeTexto.EsUnicoTabla = ""
        Me.ObservacionesCuadroDeTexto.Location = New System.Drawing.Point(17, 523)
        Me.ObservacionesCuadroDeTexto.MaxLength = 250
        Me.ObservacionesCuadroDeTexto.Minimo = 0
        Me.ObservacionesCuadroDeTexto.Modificado = False
        Me.ObservacionesCuadroDeTexto.Multiline = True
        Me.ObservacionesCuadroDeTexto.Name = "ObservacionesCuadroDeTexto"
        Me.ObservacionesCuadroDeTexto.Numerico_EsNumerico = False
        Me.ObservacionesCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.ObservacionesCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ObservacionesCuadroDeTexto.Obligatorio = False
        Me.ObservacionesCuadroDeTexto.ParametroID = 0
        Me.ObservacionesCuadroDeTexto.Size = New System.Drawing.Size(628, 41)
        Me.ObservacionesCuadroDeTexto.TabIndex = 17
        Me.ObservacionesCuadroDeTexto.ValorMaximo = 0.0R
        Me.ObservacionesCuadroDeTexto.ValorMinimo = 0.0R
        '
        'hipoglucemiaCuadroDeTexto
        '
        Me.hipoglucemiaCuadroDeTexto.EsUnicoCampo = ""
        Me.hipoglucemiaCuadroDeTexto.EsUnicoCampoID = ""
        Me.hipoglucemiaCuadroDeTexto.EsUnicoID = 0
        Me.hipoglucemiaCuadroDeTexto.EsUnicoTabla = ""
        Me.hipoglucemiaCuadroDeTexto.Location = New System.Drawing.Point(179, 240)
        Me.hipoglucemiaCuadroDeTexto.MaxLength = 250
        Me.hipoglucemiaCuadroDeTexto.Minimo = 0
        Me.hipoglucemiaCuadroDeTexto.Modificado = False
        Me.hipoglucemiaCuadroDeTexto.Multiline = True
        Me.hipoglucemiaCuadroDeTexto.Name = "hipoglucemiaCuadroDeTexto"
        Me.hipoglucemiaCuadroDeTexto.Numerico_EsNumerico = False
        Me.hipoglucemiaCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.hipoglucemiaCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.hipoglucemiaCuadroDeTexto.Obligatorio = False
        Me.hipoglucemiaCuadroDeTexto.ParametroID = 0
        Me.hipoglucemiaCuadroDeTexto.Size = New System.Drawing.Size(466, 39)
        Me.hipoglucemiaCuadroDeTexto.TabIndex = 11
        Me.hipoglucemiaCuadroDeTexto.ValorMaximo = 0.0R
        Me.hipoglucemiaCuadroDeTexto.ValorMinimo = 0.0R
        '
        'EstreñimientoCuadroDeTexto
        '
        Me.EstreñimientoCuadroDeTexto.EsUnicoCampo = ""
        Me.EstreñimientoCuadroDeTexto.EsUnicoCampoID = ""
        Me.EstreñimientoCuadroDeTexto.EsUnicoID = 0
        Me.EstreñimientoCuadroDeTexto.EsUnicoTabla = ""
        Me.EstreñimientoCuadroDeTexto.Location = New System.Drawing.Point(179, 285)
        Me.EstreñimientoCuadroDeTexto.MaxLength = 250
        Me.EstreñimientoCuadroDeTexto.Minimo = 0
        Me.EstreñimientoCuadroDeTexto.Modificado = False
        Me.EstreñimientoCuadroDeTexto.Multiline = True
        Me.EstreñimientoCuadroDeTexto.Name = "EstreñimientoCuadroDeTexto"
        Me.EstreñimientoCuadroDeTexto.Numerico_EsNumerico = False
        Me.EstreñimientoCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.EstreñimientoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.EstreñimientoCuadroDeTexto.Obligatorio = False
        Me.EstreñimientoCuadroDeTexto.ParametroID = 0
        Me.EstreñimientoCuadroDeTexto.Size = New System.Drawing.Size(466, 39)
        Me.EstreñimientoCuadroDeTexto.TabIndex = 12
        Me.EstreñimientoCuadroDeTexto.ValorMaximo = 0.0R
        Me.EstreñimientoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'HidratacionCuadroDeTexto
        '
        Me.HidratacionCuadroDeTexto.EsUnicoCampo = ""
        Me.HidratacionCuadroDeTexto.EsUnicoCampoID = ""
        Me.HidratacionCuadroDeTexto.EsUnicoID = 0
        Me.HidratacionCuadroDeTexto.EsUnicoTabla = ""
        Me.HidratacionCuadroDeTexto.Location = New System.Drawing.Point(177, 330)
        Me.HidratacionCuadroDeTexto.MaxLength = 250
        Me.HidratacionCuadroDeTexto.Minimo = 0
        Me.HidratacionCuadroDeTexto.Modificado = False
        Me.HidratacionCuadroDeTexto.Multiline = True
        Me.HidratacionCuadroDeTexto.Name = "HidratacionCuadroDeTexto"
        Me.HidratacionCuadroDeTexto.Numerico_EsNumerico = False
        Me.HidratacionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.HidratacionCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.HidratacionCuadroDeTexto.Obligatorio = False
        Me.HidratacionCuadroDeTexto.ParametroID = 0
        Me.HidratacionCuadroDeTexto.Size = New System.Drawing.Size(466, 39)
        Me.HidratacionCuadroDeTexto.TabIndex = 13
        Me.HidratacionCuadroDeTexto.ValorMaximo = 0.0R
        Me.HidratacionCuadroDeTexto.ValorMinimo = 0.0R
        '
        'ActividadCuadroDeTexto
        '
        Me.ActividadCuadroDeTexto.EsUnicoCampo = ""
        Me.ActividadCuadroDeTexto.EsUnicoCampoID = ""
        Me.ActividadCuadroDeTexto.EsUnicoID = 0
        Me.ActividadCuadroDeTexto.EsUnicoTabla = ""
        Me.ActividadCuadroDeTexto.Location = New System.Drawing.Point(177, 375)
        Me.ActividadCuadroDeTexto.MaxLength = 250
        Me.ActividadCuadroDeTexto.Minimo = 0
        Me.ActividadCuadroDeTexto.Modificado = False
        Me.ActividadCuadroDeTexto.Multiline = True
        Me.ActividadCuadroDeTexto.Name = "ActividadCuadroDeTexto"
        Me.ActividadCuadroDeTexto.Numerico_EsNumerico = False
        Me.ActividadCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.ActividadCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ActividadCuadroDeTexto.Obligatorio = False
        Me.ActividadCuadroDeTexto.ParametroID = 0
        Me.ActividadCuadroDeTexto.Size = New System.Drawing.Size(466, 39)
        Me.ActividadCuadroDeTexto.TabIndex = 14
        Me.ActividadCuadroDeTexto.ValorMaximo = 0.0R
        Me.ActividadCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(194, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 13)
        Me.Label15.TabIndex = 1000000104
        Me.Label15.Text = "Grasa:"
        '
        'GrasaCuadroDeTexto
        '
        Me.GrasaCuadroDeTexto.EsUnicoCampo = ""
        Me.GrasaCuadroDeTexto.EsUnicoCampoID = ""
        Me.GrasaCuadroDeTexto.EsUnicoID = 0
        Me.GrasaCuadroDeTexto.EsUnicoTabla = ""
        Me.GrasaCuadroDeTexto.Location = New System.Drawing.Point(234, 17)
        Me.GrasaCuadroDeTexto.Minimo = 0
        Me.GrasaCuadroDeTexto.Modificado = False
        Me.GrasaCuadroDeTexto.Name = "GrasaCuadroDeTexto"
        Me.GrasaCuadroDeTexto.Numerico_EsNumerico = True
        Me.GrasaCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.GrasaCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.GrasaCuadroDeTexto.Obligatorio = False
        Me.GrasaCuadroDeTexto.ParametroID = 0
        Me.GrasaCuadroDeTexto.Size = New System.Drawing.Size(51, 20)
        Me.GrasaCuadroDeTexto.TabIndex = 4
        Me.GrasaCuadroDeTexto.Text = "0"
        Me.GrasaCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GrasaCuadroDeTexto.ValorMaximo = 500.0R
        Me.GrasaCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(322, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 13)
        Me.Label16.TabIndex = 1000000106
        Me.Label16.Text = "Masa:"
        '
        'MasaCuadroDeTexto
        '
        Me.MasaCuadroDeTexto.EsUnicoCampo = ""
        Me.MasaCuadroDeTexto.EsUnicoCampoID = ""
        Me.MasaCuadroDeTexto.EsUnicoID = 0
        Me.MasaCuadroDeTexto.EsUnicoTabla = ""
        Me.MasaCuadroDeTexto.Location = New System.Drawing.Point(361, 17)
        Me.MasaCuadroDeTexto.Minimo = 0
        Me.MasaCuadroDeTexto.Modificado = False
        Me.MasaCuadroDeTexto.Name = "MasaCuadroDeTexto"
        Me.MasaCuadroDeTexto.Numerico_EsNumerico = True
        Me.MasaCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.MasaCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.MasaCuadroDeTexto.Obligatorio = False
        Me.MasaCuadroDeTexto.ParametroID = 0
        Me.MasaCuadroDeTexto.Size = New System.Drawing.Size(51, 20)
        Me.MasaCuadroDeTexto.TabIndex = 5
        Me.MasaCuadroDeTexto.Text = "0"
        Me.MasaCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MasaCuadroDeTexto.ValorMaximo = 500.0R
        Me.MasaCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(286, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 13)
        Me.Label17.TabIndex = 1000000107
        Me.Label17.Text = "%"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(413, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(15, 13)
        Me.Label18.TabIndex = 1000000108
        Me.Label18.Text = "%"
        '
        'PermitidoCuadroDeTexto
        '
        Me.PermitidoCuadroDeTexto.EsUnicoCampo = ""
        Me.PermitidoCuadroDeTexto.EsUnicoCampoID = ""
        Me.PermitidoCuadroDeTexto.EsUnicoID = 0
        Me.PermitidoCuadroDeTexto.EsUnicoTabla = ""
        Me.PermitidoCuadroDeTexto.Location = New System.Drawing.Point(177, 420)
        Me.PermitidoCuadroDeTexto.MaxLength = 250
        Me.PermitidoCuadroDeTexto.Minimo = 0
        Me.PermitidoCuadroDeTexto.Modificado = False
        Me.PermitidoCuadroDeTexto.Multiline = True
        Me.PermitidoCuadroDeTexto.Name = "PermitidoCuadroDeTexto"
        Me.PermitidoCuadroDeTexto.Numerico_EsNumerico = False
        Me.PermitidoCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.PermitidoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.PermitidoCuadroDeTexto.Obligatorio = False
        Me.PermitidoCuadroDeTexto.ParametroID = 0
        Me.PermitidoCuadroDeTexto.Size = New System.Drawing.Size(466, 39)
        Me.PermitidoCuadroDeTexto.TabIndex = 15
        Me.PermitidoCuadroDeTexto.ValorMaximo = 0.0R
        Me.PermitidoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(115, 423)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 13)
        Me.Label19.TabIndex = 210
        Me.Label19.Text = "Permitido :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.MasaCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.GrasaCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.PorcentajePerdidoCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.PesoPerdidoCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.IMCCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.VENCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.PesoCuadroDeTexto)
        Me.GroupBox1.Location = New System.Drawing.Point(93, 104)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(479, 98)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Enabled = False
        Me.Label20.Location = New System.Drawing.Point(10, 14)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 13)
        Me.Label20.TabIndex = 1000000100
        Me.Label20.Text = "Peso_Inicio:"
        '
        'txtPeso
        '
        Me.txtPeso.EsUnicoCampo = ""
        Me.txtPeso.EsUnicoCampoID = ""
        Me.txtPeso.EsUnicoID = 0
        Me.txtPeso.EsUnicoTabla = ""
        Me.txtPeso.Location = New System.Drawing.Point(81, 11)
        Me.txtPeso.Minimo = 0
        Me.txtPeso.Modificado = False
        Me.txtPeso.Name = "txtPeso"
        Me.txtPeso.Numerico_EsNumerico = False
        Me.txtPeso.Numerico_NumeroDecimales = 0
        Me.txtPeso.Numerico_SeparadorMiles = False
        Me.txtPeso.Obligatorio = False
        Me.txtPeso.ParametroID = 0
        Me.txtPeso.ReadOnly = True
        Me.txtPeso.Size = New System.Drawing.Size(70, 20)
        Me.txtPeso.TabIndex = 1000000099
        Me.txtPeso.ValorMaximo = 0.0R
        Me.txtPeso.ValorMinimo = 0.0R
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Enabled = False
        Me.Label21.Location = New System.Drawing.Point(22, 37)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 13)
        Me.Label21.TabIndex = 1000000102
        Me.Label21.Text = "Dif_Peso:"
        '
        'txtDif
        '
        Me.txtDif.EsUnicoCampo = ""
        Me.txtDif.EsUnicoCampoID = ""
        Me.txtDif.EsUnicoID = 0
        Me.txtDif.EsUnicoTabla = ""
        Me.txtDif.Location = New System.Drawing.Point(81, 34)
        Me.txtDif.Minimo = 0
        Me.txtDif.Modificado = False
        Me.txtDif.Name = "txtDif"
        Me.txtDif.Numerico_EsNumerico = False
        Me.txtDif.Numerico_NumeroDecimales = 0
        Me.txtDif.Numerico_SeparadorMiles = False
        Me.txtDif.Obligatorio = False
        Me.txtDif.ParametroID = 0
        Me.txtDif.ReadOnly = True
        Me.txtDif.Size = New System.Drawing.Size(70, 20)
        Me.txtDif.TabIndex = 1000000101
        Me.txtDif.ValorMaximo = 0.0R
        Me.txtDif.ValorMinimo = 0.0R
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.txtDif)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.txtPeso)
        Me.GroupBox2.Location = New System.Drawing.Point(509, 42)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(160, 60)
        Me.GroupBox2.TabIndex = 1000000103
        Me.GroupBox2.TabStop = False
        '
        'frmEntControles_NT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(670, 576)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PermitidoCuadroDeTexto)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.ActividadCuadroDeTexto)
        Me.Controls.Add(Me.HidratacionCuadroDeTexto)
        Me.Controls.Add(Me.EstreñimientoCuadroDeTexto)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.hipoglucemiaCuadroDeTexto)
        Me.Controls.Add(Me.TotalPerdidoCuadroDeTexto)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.ObservacionesCuadroDeTexto)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ControlDateTimePicker)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PaqueteActivoCuadroDeTexto)
        Me.Controls.Add(Me.NombreCuadroDeTexto)
        Me.KeyPreview = True
        Me.Name = "frmEntControles_NT"
        Me.Text = "frmEntControles_NT"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.NombreCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.PaqueteActivoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.ControlDateTimePicker, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.Label10, 0)
        Me.Controls.SetChildIndex(Me.Label11, 0)
        Me.Controls.SetChildIndex(Me.Label12, 0)
        Me.Controls.SetChildIndex(Me.Label13, 0)
        Me.Controls.SetChildIndex(Me.ObservacionesCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.Label14, 0)
        Me.Controls.SetChildIndex(Me.TotalPerdidoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.hipoglucemiaCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.Label9, 0)
        Me.Controls.SetChildIndex(Me.EstreñimientoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.HidratacionCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.ActividadCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.Label19, 0)
        Me.Controls.SetChildIndex(Me.PermitidoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox2, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PesoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents NombreCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ControlDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents VENCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents IMCCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PesoPerdidoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PorcentajePerdidoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TotalPerdidoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ObservacionesCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents hipoglucemiaCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents EstreñimientoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents HidratacionCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents ActividadCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GrasaCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents MasaCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PermitidoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents PaqueteActivoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtPeso As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtDif As ControlConsumo.CuadroDeTexto
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
