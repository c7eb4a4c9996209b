<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntInfoNutricional
    Inherits ControlConsumo.FrmAHeredarEnt2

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
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PIDealCorregidoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PIdealCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.KGCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PDeseadoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PHabitualCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.VENCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.IMCCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TallaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.InicialCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NombreCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.PaqueteActivoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(233, 245)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(105, 15)
        Me.Label11.TabIndex = 1000000069
        Me.Label11.Text = "Código de vianda:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(226, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(106, 13)
        Me.Label10.TabIndex = 1000000067
        Me.Label10.Text = "Peso ideal corregido:"
        '
        'PIDealCorregidoCuadroDeTexto
        '
        Me.PIDealCorregidoCuadroDeTexto.EsUnicoCampo = ""
        Me.PIDealCorregidoCuadroDeTexto.EsUnicoCampoID = ""
        Me.PIDealCorregidoCuadroDeTexto.EsUnicoID = 0
        Me.PIDealCorregidoCuadroDeTexto.EsUnicoTabla = ""
        Me.PIDealCorregidoCuadroDeTexto.Location = New System.Drawing.Point(343, 123)
        Me.PIDealCorregidoCuadroDeTexto.Minimo = 0
        Me.PIDealCorregidoCuadroDeTexto.Modificado = False
        Me.PIDealCorregidoCuadroDeTexto.Name = "PIDealCorregidoCuadroDeTexto"
        Me.PIDealCorregidoCuadroDeTexto.Numerico_EsNumerico = True
        Me.PIDealCorregidoCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.PIDealCorregidoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.PIDealCorregidoCuadroDeTexto.Obligatorio = False
        Me.PIDealCorregidoCuadroDeTexto.ParametroID = 0
        Me.PIDealCorregidoCuadroDeTexto.Size = New System.Drawing.Size(51, 20)
        Me.PIDealCorregidoCuadroDeTexto.TabIndex = 9
        Me.PIDealCorregidoCuadroDeTexto.Text = "0"
        Me.PIDealCorregidoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PIDealCorregidoCuadroDeTexto.ValorMaximo = 500.0R
        Me.PIDealCorregidoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 125)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 13)
        Me.Label9.TabIndex = 1000000065
        Me.Label9.Text = "Peso ideal:"
        '
        'PIdealCuadroDeTexto
        '
        Me.PIdealCuadroDeTexto.EsUnicoCampo = ""
        Me.PIdealCuadroDeTexto.EsUnicoCampoID = ""
        Me.PIdealCuadroDeTexto.EsUnicoID = 0
        Me.PIdealCuadroDeTexto.EsUnicoTabla = ""
        Me.PIdealCuadroDeTexto.Location = New System.Drawing.Point(86, 122)
        Me.PIdealCuadroDeTexto.Minimo = 0
        Me.PIdealCuadroDeTexto.Modificado = False
        Me.PIdealCuadroDeTexto.Name = "PIdealCuadroDeTexto"
        Me.PIdealCuadroDeTexto.Numerico_EsNumerico = True
        Me.PIdealCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.PIdealCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.PIdealCuadroDeTexto.Obligatorio = False
        Me.PIdealCuadroDeTexto.ParametroID = 0
        Me.PIdealCuadroDeTexto.Size = New System.Drawing.Size(51, 20)
        Me.PIdealCuadroDeTexto.TabIndex = 8
        Me.PIdealCuadroDeTexto.Text = "0"
        Me.PIdealCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PIdealCuadroDeTexto.ValorMaximo = 500.0R
        Me.PIdealCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(129, 150)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 1000000063
        Me.Label8.Text = "Kg. a bajar:"
        '
        'KGCuadroDeTexto
        '
        Me.KGCuadroDeTexto.EsUnicoCampo = ""
        Me.KGCuadroDeTexto.EsUnicoCampoID = ""
        Me.KGCuadroDeTexto.EsUnicoID = 0
        Me.KGCuadroDeTexto.EsUnicoTabla = ""
        Me.KGCuadroDeTexto.Location = New System.Drawing.Point(196, 147)
        Me.KGCuadroDeTexto.Minimo = 0
        Me.KGCuadroDeTexto.Modificado = False
        Me.KGCuadroDeTexto.Name = "KGCuadroDeTexto"
        Me.KGCuadroDeTexto.Numerico_EsNumerico = True
        Me.KGCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.KGCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.KGCuadroDeTexto.Obligatorio = False
        Me.KGCuadroDeTexto.ParametroID = 0
        Me.KGCuadroDeTexto.ReadOnly = True
        Me.KGCuadroDeTexto.Size = New System.Drawing.Size(51, 20)
        Me.KGCuadroDeTexto.TabIndex = 10
        Me.KGCuadroDeTexto.Text = "0"
        Me.KGCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.KGCuadroDeTexto.ValorMaximo = 500.0R
        Me.KGCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(263, 99)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 1000000061
        Me.Label7.Text = "Peso deseado:"
        '
        'PDeseadoCuadroDeTexto
        '
        Me.PDeseadoCuadroDeTexto.EsUnicoCampo = ""
        Me.PDeseadoCuadroDeTexto.EsUnicoCampoID = ""
        Me.PDeseadoCuadroDeTexto.EsUnicoID = 0
        Me.PDeseadoCuadroDeTexto.EsUnicoTabla = ""
        Me.PDeseadoCuadroDeTexto.Location = New System.Drawing.Point(343, 96)
        Me.PDeseadoCuadroDeTexto.Minimo = 0
        Me.PDeseadoCuadroDeTexto.Modificado = False
        Me.PDeseadoCuadroDeTexto.Name = "PDeseadoCuadroDeTexto"
        Me.PDeseadoCuadroDeTexto.Numerico_EsNumerico = True
        Me.PDeseadoCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.PDeseadoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.PDeseadoCuadroDeTexto.Obligatorio = False
        Me.PDeseadoCuadroDeTexto.ParametroID = 0
        Me.PDeseadoCuadroDeTexto.Size = New System.Drawing.Size(51, 20)
        Me.PDeseadoCuadroDeTexto.TabIndex = 7
        Me.PDeseadoCuadroDeTexto.Text = "0"
        Me.PDeseadoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PDeseadoCuadroDeTexto.ValorMaximo = 500.0R
        Me.PDeseadoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 1000000059
        Me.Label6.Text = "Peso habitual:"
        '
        'PHabitualCuadroDeTexto
        '
        Me.PHabitualCuadroDeTexto.EsUnicoCampo = ""
        Me.PHabitualCuadroDeTexto.EsUnicoCampoID = ""
        Me.PHabitualCuadroDeTexto.EsUnicoID = 0
        Me.PHabitualCuadroDeTexto.EsUnicoTabla = ""
        Me.PHabitualCuadroDeTexto.Location = New System.Drawing.Point(86, 96)
        Me.PHabitualCuadroDeTexto.Minimo = 0
        Me.PHabitualCuadroDeTexto.Modificado = False
        Me.PHabitualCuadroDeTexto.Name = "PHabitualCuadroDeTexto"
        Me.PHabitualCuadroDeTexto.Numerico_EsNumerico = True
        Me.PHabitualCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.PHabitualCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.PHabitualCuadroDeTexto.Obligatorio = False
        Me.PHabitualCuadroDeTexto.ParametroID = 0
        Me.PHabitualCuadroDeTexto.Size = New System.Drawing.Size(51, 20)
        Me.PHabitualCuadroDeTexto.TabIndex = 6
        Me.PHabitualCuadroDeTexto.Text = "0"
        Me.PHabitualCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PHabitualCuadroDeTexto.ValorMaximo = 500.0R
        Me.PHabitualCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(48, 73)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 1000000057
        Me.Label5.Text = "VEN:"
        '
        'VENCuadroDeTexto
        '
        Me.VENCuadroDeTexto.EsUnicoCampo = ""
        Me.VENCuadroDeTexto.EsUnicoCampoID = ""
        Me.VENCuadroDeTexto.EsUnicoID = 0
        Me.VENCuadroDeTexto.EsUnicoTabla = ""
        Me.VENCuadroDeTexto.Location = New System.Drawing.Point(86, 70)
        Me.VENCuadroDeTexto.MaxLength = 100
        Me.VENCuadroDeTexto.Minimo = 0
        Me.VENCuadroDeTexto.Modificado = False
        Me.VENCuadroDeTexto.Name = "VENCuadroDeTexto"
        Me.VENCuadroDeTexto.Numerico_EsNumerico = False
        Me.VENCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.VENCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.VENCuadroDeTexto.Obligatorio = False
        Me.VENCuadroDeTexto.ParametroID = 0
        Me.VENCuadroDeTexto.Size = New System.Drawing.Size(308, 20)
        Me.VENCuadroDeTexto.TabIndex = 5
        Me.VENCuadroDeTexto.ValorMaximo = 0.0R
        Me.VENCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(308, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 1000000055
        Me.Label4.Text = "IMC:"
        '
        'IMCCuadroDeTexto
        '
        Me.IMCCuadroDeTexto.EsUnicoCampo = ""
        Me.IMCCuadroDeTexto.EsUnicoCampoID = ""
        Me.IMCCuadroDeTexto.EsUnicoID = 0
        Me.IMCCuadroDeTexto.EsUnicoTabla = ""
        Me.IMCCuadroDeTexto.Location = New System.Drawing.Point(343, 44)
        Me.IMCCuadroDeTexto.Minimo = 0
        Me.IMCCuadroDeTexto.Modificado = False
        Me.IMCCuadroDeTexto.Name = "IMCCuadroDeTexto"
        Me.IMCCuadroDeTexto.Numerico_EsNumerico = True
        Me.IMCCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.IMCCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.IMCCuadroDeTexto.Obligatorio = False
        Me.IMCCuadroDeTexto.ParametroID = 0
        Me.IMCCuadroDeTexto.ReadOnly = True
        Me.IMCCuadroDeTexto.Size = New System.Drawing.Size(51, 20)
        Me.IMCCuadroDeTexto.TabIndex = 4
        Me.IMCCuadroDeTexto.Text = "0"
        Me.IMCCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.IMCCuadroDeTexto.ValorMaximo = 0.0R
        Me.IMCCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(157, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 1000000053
        Me.Label3.Text = "Estatura (cm.):"
        '
        'TallaCuadroDeTexto
        '
        Me.TallaCuadroDeTexto.EsUnicoCampo = ""
        Me.TallaCuadroDeTexto.EsUnicoCampoID = ""
        Me.TallaCuadroDeTexto.EsUnicoID = 0
        Me.TallaCuadroDeTexto.EsUnicoTabla = ""
        Me.TallaCuadroDeTexto.Location = New System.Drawing.Point(231, 44)
        Me.TallaCuadroDeTexto.Minimo = 0
        Me.TallaCuadroDeTexto.Modificado = False
        Me.TallaCuadroDeTexto.Name = "TallaCuadroDeTexto"
        Me.TallaCuadroDeTexto.Numerico_EsNumerico = True
        Me.TallaCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.TallaCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.TallaCuadroDeTexto.Obligatorio = False
        Me.TallaCuadroDeTexto.ParametroID = 0
        Me.TallaCuadroDeTexto.Size = New System.Drawing.Size(51, 20)
        Me.TallaCuadroDeTexto.TabIndex = 3
        Me.TallaCuadroDeTexto.Text = "0"
        Me.TallaCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TallaCuadroDeTexto.ValorMaximo = 500.0R
        Me.TallaCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 1000000051
        Me.Label2.Text = "Peso inicial:"
        '
        'InicialCuadroDeTexto
        '
        Me.InicialCuadroDeTexto.EsUnicoCampo = "Nombre"
        Me.InicialCuadroDeTexto.EsUnicoCampoID = ""
        Me.InicialCuadroDeTexto.EsUnicoID = 0
        Me.InicialCuadroDeTexto.EsUnicoTabla = ""
        Me.InicialCuadroDeTexto.Location = New System.Drawing.Point(86, 44)
        Me.InicialCuadroDeTexto.Minimo = 0
        Me.InicialCuadroDeTexto.Modificado = False
        Me.InicialCuadroDeTexto.Name = "InicialCuadroDeTexto"
        Me.InicialCuadroDeTexto.Numerico_EsNumerico = True
        Me.InicialCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.InicialCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.InicialCuadroDeTexto.Obligatorio = False
        Me.InicialCuadroDeTexto.ParametroID = 0
        Me.InicialCuadroDeTexto.Size = New System.Drawing.Size(51, 20)
        Me.InicialCuadroDeTexto.TabIndex = 2
        Me.InicialCuadroDeTexto.Text = "0"
        Me.InicialCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.InicialCuadroDeTexto.ValorMaximo = 500.0R
        Me.InicialCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 1000000049
        Me.Label1.Text = "Nombre:"
        '
        'NombreCuadroDeTexto
        '
        Me.NombreCuadroDeTexto.Enabled = False
        Me.NombreCuadroDeTexto.EsUnicoCampo = ""
        Me.NombreCuadroDeTexto.EsUnicoCampoID = ""
        Me.NombreCuadroDeTexto.EsUnicoID = 0
        Me.NombreCuadroDeTexto.EsUnicoTabla = ""
        Me.NombreCuadroDeTexto.Location = New System.Drawing.Point(86, 18)
        Me.NombreCuadroDeTexto.Minimo = 0
        Me.NombreCuadroDeTexto.Modificado = False
        Me.NombreCuadroDeTexto.Name = "NombreCuadroDeTexto"
        Me.NombreCuadroDeTexto.Numerico_EsNumerico = False
        Me.NombreCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.NombreCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NombreCuadroDeTexto.Obligatorio = False
        Me.NombreCuadroDeTexto.ParametroID = 0
        Me.NombreCuadroDeTexto.Size = New System.Drawing.Size(308, 20)
        Me.NombreCuadroDeTexto.TabIndex = 1
        Me.NombreCuadroDeTexto.ValorMaximo = 0.0R
        Me.NombreCuadroDeTexto.ValorMinimo = 0.0R
        '
        'PaqueteActivoCuadroDeTexto
        '
        Me.PaqueteActivoCuadroDeTexto.Enabled = False
        Me.PaqueteActivoCuadroDeTexto.EsUnicoCampo = ""
        Me.PaqueteActivoCuadroDeTexto.EsUnicoCampoID = ""
        Me.PaqueteActivoCuadroDeTexto.EsUnicoID = 0
        Me.PaqueteActivoCuadroDeTexto.EsUnicoTabla = ""
        Me.PaqueteActivoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaqueteActivoCuadroDeTexto.Location = New System.Drawing.Point(340, 243)
        Me.PaqueteActivoCuadroDeTexto.Minimo = 0
        Me.PaqueteActivoCuadroDeTexto.Modificado = False
        Me.PaqueteActivoCuadroDeTexto.Name = "PaqueteActivoCuadroDeTexto"
        Me.PaqueteActivoCuadroDeTexto.Numerico_EsNumerico = False
        Me.PaqueteActivoCuadroDeTexto.Numerico_NumeroDecimales = 2
        Me.PaqueteActivoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.PaqueteActivoCuadroDeTexto.Obligatorio = False
        Me.PaqueteActivoCuadroDeTexto.ParametroID = 0
        Me.PaqueteActivoCuadroDeTexto.Size = New System.Drawing.Size(175, 21)
        Me.PaqueteActivoCuadroDeTexto.TabIndex = 11
        Me.PaqueteActivoCuadroDeTexto.ValorMaximo = 500.0R
        Me.PaqueteActivoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.PIDealCorregidoCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.PIdealCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.KGCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.PDeseadoCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.PHabitualCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.VENCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.IMCCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TallaCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.InicialCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.NombreCuadroDeTexto)
        Me.GroupBox1.Location = New System.Drawing.Point(38, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(427, 177)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'frmEntInfoNutricional
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(521, 276)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PaqueteActivoCuadroDeTexto)
        Me.Controls.Add(Me.Label11)
        Me.KeyPreview = True
        Me.Name = "frmEntInfoNutricional"
        Me.Text = "frmEntInfoNutricional"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.Label11, 0)
        Me.Controls.SetChildIndex(Me.PaqueteActivoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PIDealCorregidoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PIdealCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents KGCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PDeseadoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PHabitualCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents VENCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents IMCCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TallaCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents InicialCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NombreCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents PaqueteActivoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
