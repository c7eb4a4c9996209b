Partial Class frmEntParaClientes_NT
    Inherits ControlConsumo.FrmAHeredarEnt2

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntParaClientes_NT))
    Me.btnNutricion = New System.Windows.Forms.Button()
    Me.TabPage3 = New System.Windows.Forms.TabPage()
    Me.GroupBox15 = New System.Windows.Forms.GroupBox()
    Me.cboAnsiedad = New ControlConsumo.CuadroDeTexto()
    Me.BebidasCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.GroupBox11 = New System.Windows.Forms.GroupBox()
    Me.rbtRepiteNo = New System.Windows.Forms.RadioButton()
    Me.rbtRepiteSi = New System.Windows.Forms.RadioButton()
    Me.GroupBox10 = New System.Windows.Forms.GroupBox()
    Me.RbtFumaNo = New System.Windows.Forms.RadioButton()
    Me.rbtFumaSi = New System.Windows.Forms.RadioButton()
    Me.GroupBox9 = New System.Windows.Forms.GroupBox()
    Me.RbtBebidasNo = New System.Windows.Forms.RadioButton()
    Me.rbtBebidasSi = New System.Windows.Forms.RadioButton()
    Me.ObservacionAdicionalCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.FavoritosCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.ColacionesCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.Label27 = New System.Windows.Forms.Label()
    Me.Label26 = New System.Windows.Forms.Label()
    Me.Label25 = New System.Windows.Forms.Label()
    Me.Label24 = New System.Windows.Forms.Label()
    Me.Label23 = New System.Windows.Forms.Label()
    Me.Label22 = New System.Windows.Forms.Label()
    Me.Label21 = New System.Windows.Forms.Label()
    Me.GroupBox14 = New System.Windows.Forms.GroupBox()
    Me.cboTEjercicio = New ControlConsumo.CuadroDeTexto()
    Me.cboFrecuencia = New ControlConsumo.CuadroDeTexto()
    Me.GroupBox12 = New System.Windows.Forms.GroupBox()
    Me.RbtActividadNo = New System.Windows.Forms.RadioButton()
    Me.rbtActividadSi = New System.Windows.Forms.RadioButton()
    Me.TEjercicioCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.Label31 = New System.Windows.Forms.Label()
    Me.Label30 = New System.Windows.Forms.Label()
    Me.Label29 = New System.Windows.Forms.Label()
    Me.Label28 = New System.Windows.Forms.Label()
    Me.GroupBox13 = New System.Windows.Forms.GroupBox()
    Me.Label62 = New System.Windows.Forms.Label()
    Me.Label55 = New System.Windows.Forms.Label()
    Me.Label49 = New System.Windows.Forms.Label()
    Me.Label44 = New System.Windows.Forms.Label()
    Me.Label54 = New System.Windows.Forms.Label()
    Me.Label48 = New System.Windows.Forms.Label()
    Me.Label43 = New System.Windows.Forms.Label()
    Me.Label39 = New System.Windows.Forms.Label()
    Me.Label61 = New System.Windows.Forms.Label()
    Me.Label60 = New System.Windows.Forms.Label()
    Me.Label59 = New System.Windows.Forms.Label()
    Me.Label58 = New System.Windows.Forms.Label()
    Me.LugarCenaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.LugarMeriendaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.LugarAlmuerzoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.LugarMediaMananaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.LugarDesayunoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.HCena = New ControlConsumo.CuadroDeTexto()
    Me.HMerienda = New ControlConsumo.CuadroDeTexto()
    Me.HAlmuerzo = New ControlConsumo.CuadroDeTexto()
    Me.HMañana = New ControlConsumo.CuadroDeTexto()
    Me.HDesayuno = New ControlConsumo.CuadroDeTexto()
    Me.PostreCenaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.RefrescoCenaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.CenaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.MeriendaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.PostreAlmuerzoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.RefrescoscCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.AlmuerzoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.MediaMananaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.DesayunoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.Label50 = New System.Windows.Forms.Label()
    Me.Label51 = New System.Windows.Forms.Label()
    Me.CenaCheckbox = New System.Windows.Forms.CheckBox()
    Me.Label52 = New System.Windows.Forms.Label()
    Me.MeriendaCheckbox = New System.Windows.Forms.CheckBox()
    Me.Label47 = New System.Windows.Forms.Label()
    Me.Label46 = New System.Windows.Forms.Label()
    Me.Label45 = New System.Windows.Forms.Label()
    Me.AlmuerzoCheckbox = New System.Windows.Forms.CheckBox()
    Me.Label41 = New System.Windows.Forms.Label()
    Me.MediaMananaCheckbox = New System.Windows.Forms.CheckBox()
    Me.DesayunoCheckbox = New System.Windows.Forms.CheckBox()
    Me.Label37 = New System.Windows.Forms.Label()
    Me.Label36 = New System.Windows.Forms.Label()
    Me.Label35 = New System.Windows.Forms.Label()
    Me.Label34 = New System.Windows.Forms.Label()
    Me.Label33 = New System.Windows.Forms.Label()
    Me.Label32 = New System.Windows.Forms.Label()
    Me.TabPage1 = New System.Windows.Forms.TabPage()
    Me.HabilitadoCheckbox = New System.Windows.Forms.CheckBox()
    Me.GroupBox4 = New System.Windows.Forms.GroupBox()
    Me.IntestinoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.AcidezCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.Label19 = New System.Windows.Forms.Label()
    Me.MedicacionCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.Label18 = New System.Windows.Forms.Label()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.Label16 = New System.Windows.Forms.Label()
    Me.FamiliaresCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.PersonalesCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.grpUltimoCheck = New System.Windows.Forms.GroupBox()
    Me.rdbMas = New System.Windows.Forms.RadioButton()
    Me.rdbEntre = New System.Windows.Forms.RadioButton()
    Me.rdbMenos = New System.Windows.Forms.RadioButton()
    Me.Label20 = New System.Windows.Forms.Label()
    Me.MotivoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.Label57 = New System.Windows.Forms.Label()
    Me.GroupBox3 = New System.Windows.Forms.GroupBox()
    Me.PastillasCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.CateringCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.GroupBox8 = New System.Windows.Forms.GroupBox()
    Me.rbtDietasAntNo = New System.Windows.Forms.RadioButton()
    Me.rbtDietasAntSi = New System.Windows.Forms.RadioButton()
    Me.GroupBox7 = New System.Windows.Forms.GroupBox()
    Me.rbtPesoInicialNO = New System.Windows.Forms.RadioButton()
    Me.rbtPesoInicialSI = New System.Windows.Forms.RadioButton()
    Me.GroupBox6 = New System.Windows.Forms.GroupBox()
    Me.rbtSaisfaccionMasMenos = New System.Windows.Forms.RadioButton()
    Me.rbtSaisfaccionNo = New System.Windows.Forms.RadioButton()
    Me.rbtSaisfaccionSi = New System.Windows.Forms.RadioButton()
    Me.GroupBox5 = New System.Windows.Forms.GroupBox()
    Me.RbtPastillasNo = New System.Windows.Forms.RadioButton()
    Me.RbtPastillasSi = New System.Windows.Forms.RadioButton()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.RbtCateringNo = New System.Windows.Forms.RadioButton()
    Me.RbtCateringSi = New System.Windows.Forms.RadioButton()
    Me.ComplicacionesCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.ObservacionCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.NacimientoDateTimePicker = New System.Windows.Forms.DateTimePicker()
    Me.txtAño = New ControlConsumo.CuadroDeTexto()
    Me.txtMes = New ControlConsumo.CuadroDeTexto()
    Me.txtDia = New ControlConsumo.CuadroDeTexto()
    Me.EdadCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.Label38 = New System.Windows.Forms.Label()
    Me.Button1 = New System.Windows.Forms.Button()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.CorreoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.grpSexo = New System.Windows.Forms.GroupBox()
    Me.rdbF = New System.Windows.Forms.RadioButton()
    Me.rdbM = New System.Windows.Forms.RadioButton()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.cboReferencia = New ControlConsumo.ComboSYBEMEX()
    Me.CelCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.ApellidosCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.NombreCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.ConsultaDateTimePicker = New System.Windows.Forms.DateTimePicker()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.TabControl1 = New System.Windows.Forms.TabControl()
    Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
    Me.Button2 = New System.Windows.Forms.Button()
    Me.Button3 = New System.Windows.Forms.Button()
    Me.TabPage3.SuspendLayout()
    Me.GroupBox15.SuspendLayout()
    Me.GroupBox11.SuspendLayout()
    Me.GroupBox10.SuspendLayout()
    Me.GroupBox9.SuspendLayout()
    Me.GroupBox14.SuspendLayout()
    Me.GroupBox12.SuspendLayout()
    Me.GroupBox13.SuspendLayout()
    Me.TabPage1.SuspendLayout()
    Me.GroupBox4.SuspendLayout()
    Me.grpUltimoCheck.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    Me.GroupBox8.SuspendLayout()
    Me.GroupBox7.SuspendLayout()
    Me.GroupBox6.SuspendLayout()
    Me.GroupBox5.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.grpSexo.SuspendLayout()
    Me.TabControl1.SuspendLayout()
    Me.SuspendLayout()
    '
    'txtTodoCorrecto
    '
    Me.txtTodoCorrecto.BackColor = System.Drawing.Color.White
    '
    'btnNutricion
    '
    Me.btnNutricion.Location = New System.Drawing.Point(1229, 9)
    Me.btnNutricion.Name = "btnNutricion"
    Me.btnNutricion.Size = New System.Drawing.Size(28, 23)
    Me.btnNutricion.TabIndex = 1000000023
    Me.btnNutricion.Text = "Inf. Nutricional"
    Me.btnNutricion.UseVisualStyleBackColor = True
    Me.btnNutricion.Visible = False
    '
    'TabPage3
    '
    Me.TabPage3.BackColor = System.Drawing.Color.Coral
    Me.TabPage3.Controls.Add(Me.GroupBox15)
    Me.TabPage3.Controls.Add(Me.GroupBox14)
    Me.TabPage3.Controls.Add(Me.GroupBox13)
    Me.TabPage3.Controls.Add(Me.Label32)
    Me.TabPage3.ImageIndex = 0
    Me.TabPage3.Location = New System.Drawing.Point(4, 39)
    Me.TabPage3.Name = "TabPage3"
    Me.TabPage3.Size = New System.Drawing.Size(1299, 629)
    Me.TabPage3.TabIndex = 2
    Me.TabPage3.Text = "Información adicional"
    '
    'GroupBox15
    '
    Me.GroupBox15.Controls.Add(Me.cboAnsiedad)
    Me.GroupBox15.Controls.Add(Me.BebidasCuadroDeTexto)
    Me.GroupBox15.Controls.Add(Me.GroupBox11)
    Me.GroupBox15.Controls.Add(Me.GroupBox10)
    Me.GroupBox15.Controls.Add(Me.GroupBox9)
    Me.GroupBox15.Controls.Add(Me.ObservacionAdicionalCuadroDeTexto)
    Me.GroupBox15.Controls.Add(Me.FavoritosCuadroDeTexto)
    Me.GroupBox15.Controls.Add(Me.ColacionesCuadroDeTexto)
    Me.GroupBox15.Controls.Add(Me.Label27)
    Me.GroupBox15.Controls.Add(Me.Label26)
    Me.GroupBox15.Controls.Add(Me.Label25)
    Me.GroupBox15.Controls.Add(Me.Label24)
    Me.GroupBox15.Controls.Add(Me.Label23)
    Me.GroupBox15.Controls.Add(Me.Label22)
    Me.GroupBox15.Controls.Add(Me.Label21)
    Me.GroupBox15.Location = New System.Drawing.Point(711, 23)
    Me.GroupBox15.Name = "GroupBox15"
    Me.GroupBox15.Size = New System.Drawing.Size(582, 396)
    Me.GroupBox15.TabIndex = 25
    Me.GroupBox15.TabStop = False
    '
    'cboAnsiedad
    '
    Me.cboAnsiedad.BackColor = System.Drawing.Color.White
    Me.cboAnsiedad.EsUnicoCampo = ""
    Me.cboAnsiedad.EsUnicoCampoID = ""
    Me.cboAnsiedad.EsUnicoID = 0
    Me.cboAnsiedad.EsUnicoTabla = ""
    Me.cboAnsiedad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cboAnsiedad.Location = New System.Drawing.Point(25, 159)
    Me.cboAnsiedad.MaxLength = 250
    Me.cboAnsiedad.Minimo = 0
    Me.cboAnsiedad.Modificado = False
    Me.cboAnsiedad.Multiline = True
    Me.cboAnsiedad.Name = "cboAnsiedad"
    Me.cboAnsiedad.Numerico_EsNumerico = False
    Me.cboAnsiedad.Numerico_NumeroDecimales = 0
    Me.cboAnsiedad.Numerico_SeparadorMiles = False
    Me.cboAnsiedad.Obligatorio = False
    Me.cboAnsiedad.ParametroID = 0
    Me.cboAnsiedad.Size = New System.Drawing.Size(534, 39)
    Me.cboAnsiedad.TabIndex = 28
    Me.cboAnsiedad.ValorMaximo = 0R
    Me.cboAnsiedad.ValorMinimo = 0R
    '
    'BebidasCuadroDeTexto
    '
    Me.BebidasCuadroDeTexto.BackColor = System.Drawing.Color.White
    Me.BebidasCuadroDeTexto.EsUnicoCampo = ""
    Me.BebidasCuadroDeTexto.EsUnicoCampoID = ""
    Me.BebidasCuadroDeTexto.EsUnicoID = 0
    Me.BebidasCuadroDeTexto.EsUnicoTabla = ""
    Me.BebidasCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.BebidasCuadroDeTexto.Location = New System.Drawing.Point(25, 233)
    Me.BebidasCuadroDeTexto.MaxLength = 250
    Me.BebidasCuadroDeTexto.Minimo = 0
    Me.BebidasCuadroDeTexto.Modificado = False
    Me.BebidasCuadroDeTexto.Multiline = True
    Me.BebidasCuadroDeTexto.Name = "BebidasCuadroDeTexto"
    Me.BebidasCuadroDeTexto.Numerico_EsNumerico = False
    Me.BebidasCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.BebidasCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.BebidasCuadroDeTexto.Obligatorio = False
    Me.BebidasCuadroDeTexto.ParametroID = 0
    Me.BebidasCuadroDeTexto.Size = New System.Drawing.Size(534, 39)
    Me.BebidasCuadroDeTexto.TabIndex = 32
    Me.BebidasCuadroDeTexto.ValorMaximo = 0R
    Me.BebidasCuadroDeTexto.ValorMinimo = 0R
    '
    'GroupBox11
    '
    Me.GroupBox11.Controls.Add(Me.rbtRepiteNo)
    Me.GroupBox11.Controls.Add(Me.rbtRepiteSi)
    Me.GroupBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox11.Location = New System.Drawing.Point(370, 284)
    Me.GroupBox11.Name = "GroupBox11"
    Me.GroupBox11.Size = New System.Drawing.Size(98, 29)
    Me.GroupBox11.TabIndex = 34
    Me.GroupBox11.TabStop = False
    '
    'rbtRepiteNo
    '
    Me.rbtRepiteNo.AutoSize = True
    Me.rbtRepiteNo.Checked = True
    Me.rbtRepiteNo.Location = New System.Drawing.Point(50, 8)
    Me.rbtRepiteNo.Name = "rbtRepiteNo"
    Me.rbtRepiteNo.Size = New System.Drawing.Size(48, 20)
    Me.rbtRepiteNo.TabIndex = 36
    Me.rbtRepiteNo.TabStop = True
    Me.rbtRepiteNo.Text = "NO"
    Me.rbtRepiteNo.UseVisualStyleBackColor = True
    '
    'rbtRepiteSi
    '
    Me.rbtRepiteSi.AutoSize = True
    Me.rbtRepiteSi.Location = New System.Drawing.Point(11, 8)
    Me.rbtRepiteSi.Name = "rbtRepiteSi"
    Me.rbtRepiteSi.Size = New System.Drawing.Size(40, 20)
    Me.rbtRepiteSi.TabIndex = 35
    Me.rbtRepiteSi.Text = "SI"
    Me.rbtRepiteSi.UseVisualStyleBackColor = True
    '
    'GroupBox10
    '
    Me.GroupBox10.Controls.Add(Me.RbtFumaNo)
    Me.GroupBox10.Controls.Add(Me.rbtFumaSi)
    Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox10.Location = New System.Drawing.Point(100, 284)
    Me.GroupBox10.Name = "GroupBox10"
    Me.GroupBox10.Size = New System.Drawing.Size(98, 29)
    Me.GroupBox10.TabIndex = 33
    Me.GroupBox10.TabStop = False
    '
    'RbtFumaNo
    '
    Me.RbtFumaNo.AutoSize = True
    Me.RbtFumaNo.Checked = True
    Me.RbtFumaNo.Location = New System.Drawing.Point(50, 8)
    Me.RbtFumaNo.Name = "RbtFumaNo"
    Me.RbtFumaNo.Size = New System.Drawing.Size(48, 20)
    Me.RbtFumaNo.TabIndex = 33
    Me.RbtFumaNo.TabStop = True
    Me.RbtFumaNo.Text = "NO"
    Me.RbtFumaNo.UseVisualStyleBackColor = True
    '
    'rbtFumaSi
    '
    Me.rbtFumaSi.AutoSize = True
    Me.rbtFumaSi.Location = New System.Drawing.Point(11, 8)
    Me.rbtFumaSi.Name = "rbtFumaSi"
    Me.rbtFumaSi.Size = New System.Drawing.Size(40, 20)
    Me.rbtFumaSi.TabIndex = 32
    Me.rbtFumaSi.Text = "SI"
    Me.rbtFumaSi.UseVisualStyleBackColor = True
    '
    'GroupBox9
    '
    Me.GroupBox9.Controls.Add(Me.RbtBebidasNo)
    Me.GroupBox9.Controls.Add(Me.rbtBebidasSi)
    Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox9.Location = New System.Drawing.Point(288, 204)
    Me.GroupBox9.Name = "GroupBox9"
    Me.GroupBox9.Size = New System.Drawing.Size(98, 29)
    Me.GroupBox9.TabIndex = 29
    Me.GroupBox9.TabStop = False
    '
    'RbtBebidasNo
    '
    Me.RbtBebidasNo.AutoSize = True
    Me.RbtBebidasNo.Checked = True
    Me.RbtBebidasNo.Location = New System.Drawing.Point(52, 8)
    Me.RbtBebidasNo.Name = "RbtBebidasNo"
    Me.RbtBebidasNo.Size = New System.Drawing.Size(48, 20)
    Me.RbtBebidasNo.TabIndex = 31
    Me.RbtBebidasNo.TabStop = True
    Me.RbtBebidasNo.Text = "NO"
    Me.RbtBebidasNo.UseVisualStyleBackColor = True
    '
    'rbtBebidasSi
    '
    Me.rbtBebidasSi.AutoSize = True
    Me.rbtBebidasSi.Location = New System.Drawing.Point(18, 8)
    Me.rbtBebidasSi.Name = "rbtBebidasSi"
    Me.rbtBebidasSi.Size = New System.Drawing.Size(40, 20)
    Me.rbtBebidasSi.TabIndex = 30
    Me.rbtBebidasSi.Text = "SI"
    Me.rbtBebidasSi.UseVisualStyleBackColor = True
    '
    'ObservacionAdicionalCuadroDeTexto
    '
    Me.ObservacionAdicionalCuadroDeTexto.BackColor = System.Drawing.Color.White
    Me.ObservacionAdicionalCuadroDeTexto.EsUnicoCampo = ""
    Me.ObservacionAdicionalCuadroDeTexto.EsUnicoCampoID = ""
    Me.ObservacionAdicionalCuadroDeTexto.EsUnicoID = 0
    Me.ObservacionAdicionalCuadroDeTexto.EsUnicoTabla = ""
    Me.ObservacionAdicionalCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ObservacionAdicionalCuadroDeTexto.Location = New System.Drawing.Point(33, 340)
    Me.ObservacionAdicionalCuadroDeTexto.MaxLength = 250
    Me.ObservacionAdicionalCuadroDeTexto.Minimo = 0
    Me.ObservacionAdicionalCuadroDeTexto.Modificado = False
    Me.ObservacionAdicionalCuadroDeTexto.Multiline = True
    Me.ObservacionAdicionalCuadroDeTexto.Name = "ObservacionAdicionalCuadroDeTexto"
    Me.ObservacionAdicionalCuadroDeTexto.Numerico_EsNumerico = False
    Me.ObservacionAdicionalCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.ObservacionAdicionalCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.ObservacionAdicionalCuadroDeTexto.Obligatorio = False
    Me.ObservacionAdicionalCuadroDeTexto.ParametroID = 0
    Me.ObservacionAdicionalCuadroDeTexto.Size = New System.Drawing.Size(526, 44)
    Me.ObservacionAdicionalCuadroDeTexto.TabIndex = 37
    Me.ObservacionAdicionalCuadroDeTexto.ValorMaximo = 0R
    Me.ObservacionAdicionalCuadroDeTexto.ValorMinimo = 0R
    '
    'FavoritosCuadroDeTexto
    '
    Me.FavoritosCuadroDeTexto.BackColor = System.Drawing.Color.White
    Me.FavoritosCuadroDeTexto.EsUnicoCampo = ""
    Me.FavoritosCuadroDeTexto.EsUnicoCampoID = ""
    Me.FavoritosCuadroDeTexto.EsUnicoID = 0
    Me.FavoritosCuadroDeTexto.EsUnicoTabla = ""
    Me.FavoritosCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FavoritosCuadroDeTexto.Location = New System.Drawing.Point(23, 90)
    Me.FavoritosCuadroDeTexto.MaxLength = 250
    Me.FavoritosCuadroDeTexto.Minimo = 0
    Me.FavoritosCuadroDeTexto.Modificado = False
    Me.FavoritosCuadroDeTexto.Multiline = True
    Me.FavoritosCuadroDeTexto.Name = "FavoritosCuadroDeTexto"
    Me.FavoritosCuadroDeTexto.Numerico_EsNumerico = False
    Me.FavoritosCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.FavoritosCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.FavoritosCuadroDeTexto.Obligatorio = False
    Me.FavoritosCuadroDeTexto.ParametroID = 0
    Me.FavoritosCuadroDeTexto.Size = New System.Drawing.Size(534, 39)
    Me.FavoritosCuadroDeTexto.TabIndex = 27
    Me.FavoritosCuadroDeTexto.ValorMaximo = 0R
    Me.FavoritosCuadroDeTexto.ValorMinimo = 0R
    '
    'ColacionesCuadroDeTexto
    '
    Me.ColacionesCuadroDeTexto.BackColor = System.Drawing.Color.White
    Me.ColacionesCuadroDeTexto.EsUnicoCampo = ""
    Me.ColacionesCuadroDeTexto.EsUnicoCampoID = ""
    Me.ColacionesCuadroDeTexto.EsUnicoID = 0
    Me.ColacionesCuadroDeTexto.EsUnicoTabla = ""
    Me.ColacionesCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ColacionesCuadroDeTexto.Location = New System.Drawing.Point(23, 25)
    Me.ColacionesCuadroDeTexto.MaxLength = 250
    Me.ColacionesCuadroDeTexto.Minimo = 0
    Me.ColacionesCuadroDeTexto.Modificado = False
    Me.ColacionesCuadroDeTexto.Multiline = True
    Me.ColacionesCuadroDeTexto.Name = "ColacionesCuadroDeTexto"
    Me.ColacionesCuadroDeTexto.Numerico_EsNumerico = False
    Me.ColacionesCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.ColacionesCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.ColacionesCuadroDeTexto.Obligatorio = False
    Me.ColacionesCuadroDeTexto.ParametroID = 0
    Me.ColacionesCuadroDeTexto.Size = New System.Drawing.Size(534, 39)
    Me.ColacionesCuadroDeTexto.TabIndex = 26
    Me.ColacionesCuadroDeTexto.ValorMaximo = 0R
    Me.ColacionesCuadroDeTexto.ValorMinimo = 0R
    '
    'Label27
    '
    Me.Label27.AutoSize = True
    Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label27.Location = New System.Drawing.Point(30, 325)
    Me.Label27.Name = "Label27"
    Me.Label27.Size = New System.Drawing.Size(140, 16)
    Me.Label27.TabIndex = 1000000051
    Me.Label27.Text = "OBSERVACIONES:"
    '
    'Label26
    '
    Me.Label26.AutoSize = True
    Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label26.Location = New System.Drawing.Point(243, 292)
    Me.Label26.Name = "Label26"
    Me.Label26.Size = New System.Drawing.Size(124, 16)
    Me.Label26.TabIndex = 1000000048
    Me.Label26.Text = "REPITE PLATO :"
    '
    'Label25
    '
    Me.Label25.AutoSize = True
    Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label25.Location = New System.Drawing.Point(22, 144)
    Me.Label25.Name = "Label25"
    Me.Label25.Size = New System.Drawing.Size(342, 16)
    Me.Label25.TabIndex = 1000000046
    Me.Label25.Text = "¿EN QUÉ MOMENTO SIENTE MÁS ANSIEDAD?:"
    '
    'Label24
    '
    Me.Label24.AutoSize = True
    Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label24.Location = New System.Drawing.Point(19, 76)
    Me.Label24.Name = "Label24"
    Me.Label24.Size = New System.Drawing.Size(188, 16)
    Me.Label24.TabIndex = 1000000044
    Me.Label24.Text = "ALIMENTOS FAVORITOS:"
    '
    'Label23
    '
    Me.Label23.AutoSize = True
    Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label23.Location = New System.Drawing.Point(37, 295)
    Me.Label23.Name = "Label23"
    Me.Label23.Size = New System.Drawing.Size(58, 16)
    Me.Label23.TabIndex = 1000000041
    Me.Label23.Text = "FUMA :"
    '
    'Label22
    '
    Me.Label22.AutoSize = True
    Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label22.Location = New System.Drawing.Point(22, 217)
    Me.Label22.Name = "Label22"
    Me.Label22.Size = New System.Drawing.Size(263, 16)
    Me.Label22.TabIndex = 1000000039
    Me.Label22.Text = "CONSUME BEBIDAS ALCOHÓLICAS:"
    '
    'Label21
    '
    Me.Label21.AutoSize = True
    Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label21.Location = New System.Drawing.Point(19, 12)
    Me.Label21.Name = "Label21"
    Me.Label21.Size = New System.Drawing.Size(449, 16)
    Me.Label21.TabIndex = 1000000038
    Me.Label21.Text = "COLACIONES O COMIDAS QUE REALIZA FUERA DE HORARIO:"
    '
    'GroupBox14
    '
    Me.GroupBox14.Controls.Add(Me.cboTEjercicio)
    Me.GroupBox14.Controls.Add(Me.cboFrecuencia)
    Me.GroupBox14.Controls.Add(Me.GroupBox12)
    Me.GroupBox14.Controls.Add(Me.TEjercicioCuadroDeTexto)
    Me.GroupBox14.Controls.Add(Me.Label31)
    Me.GroupBox14.Controls.Add(Me.Label30)
    Me.GroupBox14.Controls.Add(Me.Label29)
    Me.GroupBox14.Controls.Add(Me.Label28)
    Me.GroupBox14.Location = New System.Drawing.Point(711, 437)
    Me.GroupBox14.Name = "GroupBox14"
    Me.GroupBox14.Size = New System.Drawing.Size(585, 184)
    Me.GroupBox14.TabIndex = 38
    Me.GroupBox14.TabStop = False
    '
    'cboTEjercicio
    '
    Me.cboTEjercicio.BackColor = System.Drawing.Color.White
    Me.cboTEjercicio.Enabled = False
    Me.cboTEjercicio.EsUnicoCampo = ""
    Me.cboTEjercicio.EsUnicoCampoID = ""
    Me.cboTEjercicio.EsUnicoID = 0
    Me.cboTEjercicio.EsUnicoTabla = ""
    Me.cboTEjercicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cboTEjercicio.Location = New System.Drawing.Point(199, 50)
    Me.cboTEjercicio.MaxLength = 100
    Me.cboTEjercicio.Minimo = 0
    Me.cboTEjercicio.Modificado = False
    Me.cboTEjercicio.Multiline = True
    Me.cboTEjercicio.Name = "cboTEjercicio"
    Me.cboTEjercicio.Numerico_EsNumerico = False
    Me.cboTEjercicio.Numerico_NumeroDecimales = 0
    Me.cboTEjercicio.Numerico_SeparadorMiles = False
    Me.cboTEjercicio.Obligatorio = False
    Me.cboTEjercicio.ParametroID = 0
    Me.cboTEjercicio.Size = New System.Drawing.Size(370, 39)
    Me.cboTEjercicio.TabIndex = 42
    Me.cboTEjercicio.ValorMaximo = 0R
    Me.cboTEjercicio.ValorMinimo = 0R
    '
    'cboFrecuencia
    '
    Me.cboFrecuencia.BackColor = System.Drawing.Color.White
    Me.cboFrecuencia.Enabled = False
    Me.cboFrecuencia.EsUnicoCampo = ""
    Me.cboFrecuencia.EsUnicoCampoID = ""
    Me.cboFrecuencia.EsUnicoID = 0
    Me.cboFrecuencia.EsUnicoTabla = ""
    Me.cboFrecuencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cboFrecuencia.Location = New System.Drawing.Point(199, 93)
    Me.cboFrecuencia.MaxLength = 100
    Me.cboFrecuencia.Minimo = 0
    Me.cboFrecuencia.Modificado = False
    Me.cboFrecuencia.Multiline = True
    Me.cboFrecuencia.Name = "cboFrecuencia"
    Me.cboFrecuencia.Numerico_EsNumerico = False
    Me.cboFrecuencia.Numerico_NumeroDecimales = 0
    Me.cboFrecuencia.Numerico_SeparadorMiles = False
    Me.cboFrecuencia.Obligatorio = False
    Me.cboFrecuencia.ParametroID = 0
    Me.cboFrecuencia.Size = New System.Drawing.Size(370, 39)
    Me.cboFrecuencia.TabIndex = 43
    Me.cboFrecuencia.ValorMaximo = 0R
    Me.cboFrecuencia.ValorMinimo = 0R
    '
    'GroupBox12
    '
    Me.GroupBox12.Controls.Add(Me.RbtActividadNo)
    Me.GroupBox12.Controls.Add(Me.rbtActividadSi)
    Me.GroupBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox12.Location = New System.Drawing.Point(215, 12)
    Me.GroupBox12.Name = "GroupBox12"
    Me.GroupBox12.Size = New System.Drawing.Size(98, 29)
    Me.GroupBox12.TabIndex = 29
    Me.GroupBox12.TabStop = False
    '
    'RbtActividadNo
    '
    Me.RbtActividadNo.AutoSize = True
    Me.RbtActividadNo.Checked = True
    Me.RbtActividadNo.Location = New System.Drawing.Point(52, 8)
    Me.RbtActividadNo.Name = "RbtActividadNo"
    Me.RbtActividadNo.Size = New System.Drawing.Size(48, 20)
    Me.RbtActividadNo.TabIndex = 41
    Me.RbtActividadNo.TabStop = True
    Me.RbtActividadNo.Text = "NO"
    Me.RbtActividadNo.UseVisualStyleBackColor = True
    '
    'rbtActividadSi
    '
    Me.rbtActividadSi.AutoSize = True
    Me.rbtActividadSi.Location = New System.Drawing.Point(11, 8)
    Me.rbtActividadSi.Name = "rbtActividadSi"
    Me.rbtActividadSi.Size = New System.Drawing.Size(40, 20)
    Me.rbtActividadSi.TabIndex = 40
    Me.rbtActividadSi.Text = "SI"
    Me.rbtActividadSi.UseVisualStyleBackColor = True
    '
    'TEjercicioCuadroDeTexto
    '
    Me.TEjercicioCuadroDeTexto.BackColor = System.Drawing.Color.White
    Me.TEjercicioCuadroDeTexto.Enabled = False
    Me.TEjercicioCuadroDeTexto.EsUnicoCampo = ""
    Me.TEjercicioCuadroDeTexto.EsUnicoCampoID = ""
    Me.TEjercicioCuadroDeTexto.EsUnicoID = 0
    Me.TEjercicioCuadroDeTexto.EsUnicoTabla = ""
    Me.TEjercicioCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TEjercicioCuadroDeTexto.Location = New System.Drawing.Point(199, 137)
    Me.TEjercicioCuadroDeTexto.MaxLength = 100
    Me.TEjercicioCuadroDeTexto.Minimo = 0
    Me.TEjercicioCuadroDeTexto.Modificado = False
    Me.TEjercicioCuadroDeTexto.Multiline = True
    Me.TEjercicioCuadroDeTexto.Name = "TEjercicioCuadroDeTexto"
    Me.TEjercicioCuadroDeTexto.Numerico_EsNumerico = False
    Me.TEjercicioCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.TEjercicioCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.TEjercicioCuadroDeTexto.Obligatorio = False
    Me.TEjercicioCuadroDeTexto.ParametroID = 0
    Me.TEjercicioCuadroDeTexto.Size = New System.Drawing.Size(370, 39)
    Me.TEjercicioCuadroDeTexto.TabIndex = 44
    Me.TEjercicioCuadroDeTexto.ValorMaximo = 0R
    Me.TEjercicioCuadroDeTexto.ValorMinimo = 0R
    '
    'Label31
    '
    Me.Label31.AutoSize = True
    Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label31.Location = New System.Drawing.Point(25, 136)
    Me.Label31.Name = "Label31"
    Me.Label31.Size = New System.Drawing.Size(176, 16)
    Me.Label31.TabIndex = 1000000058
    Me.Label31.Text = "TIEMPO DE EJERCICIO:"
    '
    'Label30
    '
    Me.Label30.AutoSize = True
    Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label30.Location = New System.Drawing.Point(21, 98)
    Me.Label30.Name = "Label30"
    Me.Label30.Size = New System.Drawing.Size(180, 16)
    Me.Label30.TabIndex = 1000000056
    Me.Label30.Text = "CON QUÉ FRECUENCIA:"
    '
    'Label29
    '
    Me.Label29.AutoSize = True
    Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label29.Location = New System.Drawing.Point(2, 50)
    Me.Label29.Name = "Label29"
    Me.Label29.Size = New System.Drawing.Size(199, 16)
    Me.Label29.TabIndex = 1000000054
    Me.Label29.Text = "ACT. FÍSICA QUE REALIZA:"
    '
    'Label28
    '
    Me.Label28.AutoSize = True
    Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label28.Location = New System.Drawing.Point(2, 25)
    Me.Label28.Name = "Label28"
    Me.Label28.Size = New System.Drawing.Size(209, 16)
    Me.Label28.TabIndex = 1000000052
    Me.Label28.Text = "REALIZA ACTIVIDAD FÍSICA:"
    '
    'GroupBox13
    '
    Me.GroupBox13.Controls.Add(Me.Label62)
    Me.GroupBox13.Controls.Add(Me.Label55)
    Me.GroupBox13.Controls.Add(Me.Label49)
    Me.GroupBox13.Controls.Add(Me.Label44)
    Me.GroupBox13.Controls.Add(Me.Label54)
    Me.GroupBox13.Controls.Add(Me.Label48)
    Me.GroupBox13.Controls.Add(Me.Label43)
    Me.GroupBox13.Controls.Add(Me.Label39)
    Me.GroupBox13.Controls.Add(Me.Label61)
    Me.GroupBox13.Controls.Add(Me.Label60)
    Me.GroupBox13.Controls.Add(Me.Label59)
    Me.GroupBox13.Controls.Add(Me.Label58)
    Me.GroupBox13.Controls.Add(Me.LugarCenaCuadroDeTexto)
    Me.GroupBox13.Controls.Add(Me.LugarMeriendaCuadroDeTexto)
    Me.GroupBox13.Controls.Add(Me.LugarAlmuerzoCuadroDeTexto)
    Me.GroupBox13.Controls.Add(Me.LugarMediaMananaCuadroDeTexto)
    Me.GroupBox13.Controls.Add(Me.LugarDesayunoCuadroDeTexto)
    Me.GroupBox13.Controls.Add(Me.HCena)
    Me.GroupBox13.Controls.Add(Me.HMerienda)
    Me.GroupBox13.Controls.Add(Me.HAlmuerzo)
    Me.GroupBox13.Controls.Add(Me.HMañana)
    Me.GroupBox13.Controls.Add(Me.HDesayuno)
    Me.GroupBox13.Controls.Add(Me.PostreCenaCuadroDeTexto)
    Me.GroupBox13.Controls.Add(Me.RefrescoCenaCuadroDeTexto)
    Me.GroupBox13.Controls.Add(Me.CenaCuadroDeTexto)
    Me.GroupBox13.Controls.Add(Me.MeriendaCuadroDeTexto)
    Me.GroupBox13.Controls.Add(Me.PostreAlmuerzoCuadroDeTexto)
    Me.GroupBox13.Controls.Add(Me.RefrescoscCuadroDeTexto)
    Me.GroupBox13.Controls.Add(Me.AlmuerzoCuadroDeTexto)
    Me.GroupBox13.Controls.Add(Me.MediaMananaCuadroDeTexto)
    Me.GroupBox13.Controls.Add(Me.DesayunoCuadroDeTexto)
    Me.GroupBox13.Controls.Add(Me.Label50)
    Me.GroupBox13.Controls.Add(Me.Label51)
    Me.GroupBox13.Controls.Add(Me.CenaCheckbox)
    Me.GroupBox13.Controls.Add(Me.Label52)
    Me.GroupBox13.Controls.Add(Me.MeriendaCheckbox)
    Me.GroupBox13.Controls.Add(Me.Label47)
    Me.GroupBox13.Controls.Add(Me.Label46)
    Me.GroupBox13.Controls.Add(Me.Label45)
    Me.GroupBox13.Controls.Add(Me.AlmuerzoCheckbox)
    Me.GroupBox13.Controls.Add(Me.Label41)
    Me.GroupBox13.Controls.Add(Me.MediaMananaCheckbox)
    Me.GroupBox13.Controls.Add(Me.DesayunoCheckbox)
    Me.GroupBox13.Controls.Add(Me.Label37)
    Me.GroupBox13.Controls.Add(Me.Label36)
    Me.GroupBox13.Controls.Add(Me.Label35)
    Me.GroupBox13.Controls.Add(Me.Label34)
    Me.GroupBox13.Controls.Add(Me.Label33)
    Me.GroupBox13.Location = New System.Drawing.Point(14, 23)
    Me.GroupBox13.Name = "GroupBox13"
    Me.GroupBox13.Size = New System.Drawing.Size(691, 598)
    Me.GroupBox13.TabIndex = 0
    Me.GroupBox13.TabStop = False
    '
    'Label62
    '
    Me.Label62.AutoSize = True
    Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label62.Location = New System.Drawing.Point(4, 185)
    Me.Label62.Name = "Label62"
    Me.Label62.Size = New System.Drawing.Size(98, 16)
    Me.Label62.TabIndex = 1000000144
    Me.Label62.Text = "ALIMENTOS:"
    '
    'Label55
    '
    Me.Label55.AutoSize = True
    Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label55.Location = New System.Drawing.Point(4, 305)
    Me.Label55.Name = "Label55"
    Me.Label55.Size = New System.Drawing.Size(98, 16)
    Me.Label55.TabIndex = 1000000143
    Me.Label55.Text = "ALIMENTOS:"
    '
    'Label49
    '
    Me.Label49.AutoSize = True
    Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label49.Location = New System.Drawing.Point(4, 425)
    Me.Label49.Name = "Label49"
    Me.Label49.Size = New System.Drawing.Size(98, 16)
    Me.Label49.TabIndex = 1000000142
    Me.Label49.Text = "ALIMENTOS:"
    '
    'Label44
    '
    Me.Label44.AutoSize = True
    Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label44.Location = New System.Drawing.Point(4, 539)
    Me.Label44.Name = "Label44"
    Me.Label44.Size = New System.Drawing.Size(98, 16)
    Me.Label44.TabIndex = 1000000141
    Me.Label44.Text = "ALIMENTOS:"
    '
    'Label54
    '
    Me.Label54.AutoSize = True
    Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label54.Location = New System.Drawing.Point(200, 155)
    Me.Label54.Name = "Label54"
    Me.Label54.Size = New System.Drawing.Size(63, 16)
    Me.Label54.TabIndex = 1000000139
    Me.Label54.Text = "LUGAR:"
    '
    'Label48
    '
    Me.Label48.AutoSize = True
    Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label48.Location = New System.Drawing.Point(200, 274)
    Me.Label48.Name = "Label48"
    Me.Label48.Size = New System.Drawing.Size(63, 16)
    Me.Label48.TabIndex = 1000000138
    Me.Label48.Text = "LUGAR:"
    '
    'Label43
    '
    Me.Label43.AutoSize = True
    Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label43.Location = New System.Drawing.Point(200, 401)
    Me.Label43.Name = "Label43"
    Me.Label43.Size = New System.Drawing.Size(63, 16)
    Me.Label43.TabIndex = 1000000137
    Me.Label43.Text = "LUGAR:"
    '
    'Label39
    '
    Me.Label39.AutoSize = True
    Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label39.Location = New System.Drawing.Point(202, 511)
    Me.Label39.Name = "Label39"
    Me.Label39.Size = New System.Drawing.Size(63, 16)
    Me.Label39.TabIndex = 1000000136
    Me.Label39.Text = "LUGAR:"
    '
    'Label61
    '
    Me.Label61.AutoSize = True
    Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label61.Location = New System.Drawing.Point(47, 157)
    Me.Label61.Name = "Label61"
    Me.Label61.Size = New System.Drawing.Size(55, 16)
    Me.Label61.TabIndex = 1000000135
    Me.Label61.Text = "HORA:"
    '
    'Label60
    '
    Me.Label60.AutoSize = True
    Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label60.Location = New System.Drawing.Point(47, 278)
    Me.Label60.Name = "Label60"
    Me.Label60.Size = New System.Drawing.Size(55, 16)
    Me.Label60.TabIndex = 1000000134
    Me.Label60.Text = "HORA:"
    '
    'Label59
    '
    Me.Label59.AutoSize = True
    Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label59.Location = New System.Drawing.Point(47, 401)
    Me.Label59.Name = "Label59"
    Me.Label59.Size = New System.Drawing.Size(55, 16)
    Me.Label59.TabIndex = 1000000133
    Me.Label59.Text = "HORA:"
    '
    'Label58
    '
    Me.Label58.AutoSize = True
    Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label58.Location = New System.Drawing.Point(47, 511)
    Me.Label58.Name = "Label58"
    Me.Label58.Size = New System.Drawing.Size(55, 16)
    Me.Label58.TabIndex = 1000000132
    Me.Label58.Text = "HORA:"
    '
    'LugarCenaCuadroDeTexto
    '
    Me.LugarCenaCuadroDeTexto.EsUnicoCampo = ""
    Me.LugarCenaCuadroDeTexto.EsUnicoCampoID = ""
    Me.LugarCenaCuadroDeTexto.EsUnicoID = 0
    Me.LugarCenaCuadroDeTexto.EsUnicoTabla = ""
    Me.LugarCenaCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LugarCenaCuadroDeTexto.Location = New System.Drawing.Point(265, 507)
    Me.LugarCenaCuadroDeTexto.Minimo = 0
    Me.LugarCenaCuadroDeTexto.Modificado = False
    Me.LugarCenaCuadroDeTexto.Name = "LugarCenaCuadroDeTexto"
    Me.LugarCenaCuadroDeTexto.Numerico_EsNumerico = False
    Me.LugarCenaCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.LugarCenaCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.LugarCenaCuadroDeTexto.Obligatorio = False
    Me.LugarCenaCuadroDeTexto.ParametroID = 0
    Me.LugarCenaCuadroDeTexto.Size = New System.Drawing.Size(222, 22)
    Me.LugarCenaCuadroDeTexto.TabIndex = 21
    Me.LugarCenaCuadroDeTexto.ValorMaximo = 0R
    Me.LugarCenaCuadroDeTexto.ValorMinimo = 0R
    '
    'LugarMeriendaCuadroDeTexto
    '
    Me.LugarMeriendaCuadroDeTexto.EsUnicoCampo = ""
    Me.LugarMeriendaCuadroDeTexto.EsUnicoCampoID = ""
    Me.LugarMeriendaCuadroDeTexto.EsUnicoID = 0
    Me.LugarMeriendaCuadroDeTexto.EsUnicoTabla = ""
    Me.LugarMeriendaCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LugarMeriendaCuadroDeTexto.Location = New System.Drawing.Point(264, 395)
    Me.LugarMeriendaCuadroDeTexto.Minimo = 0
    Me.LugarMeriendaCuadroDeTexto.Modificado = False
    Me.LugarMeriendaCuadroDeTexto.Name = "LugarMeriendaCuadroDeTexto"
    Me.LugarMeriendaCuadroDeTexto.Numerico_EsNumerico = False
    Me.LugarMeriendaCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.LugarMeriendaCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.LugarMeriendaCuadroDeTexto.Obligatorio = False
    Me.LugarMeriendaCuadroDeTexto.ParametroID = 0
    Me.LugarMeriendaCuadroDeTexto.Size = New System.Drawing.Size(222, 22)
    Me.LugarMeriendaCuadroDeTexto.TabIndex = 17
    Me.LugarMeriendaCuadroDeTexto.ValorMaximo = 0R
    Me.LugarMeriendaCuadroDeTexto.ValorMinimo = 0R
    '
    'LugarAlmuerzoCuadroDeTexto
    '
    Me.LugarAlmuerzoCuadroDeTexto.EsUnicoCampo = ""
    Me.LugarAlmuerzoCuadroDeTexto.EsUnicoCampoID = ""
    Me.LugarAlmuerzoCuadroDeTexto.EsUnicoID = 0
    Me.LugarAlmuerzoCuadroDeTexto.EsUnicoTabla = ""
    Me.LugarAlmuerzoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LugarAlmuerzoCuadroDeTexto.Location = New System.Drawing.Point(264, 275)
    Me.LugarAlmuerzoCuadroDeTexto.Minimo = 0
    Me.LugarAlmuerzoCuadroDeTexto.Modificado = False
    Me.LugarAlmuerzoCuadroDeTexto.Name = "LugarAlmuerzoCuadroDeTexto"
    Me.LugarAlmuerzoCuadroDeTexto.Numerico_EsNumerico = False
    Me.LugarAlmuerzoCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.LugarAlmuerzoCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.LugarAlmuerzoCuadroDeTexto.Obligatorio = False
    Me.LugarAlmuerzoCuadroDeTexto.ParametroID = 0
    Me.LugarAlmuerzoCuadroDeTexto.Size = New System.Drawing.Size(222, 22)
    Me.LugarAlmuerzoCuadroDeTexto.TabIndex = 11
    Me.LugarAlmuerzoCuadroDeTexto.ValorMaximo = 0R
    Me.LugarAlmuerzoCuadroDeTexto.ValorMinimo = 0R
    '
    'LugarMediaMananaCuadroDeTexto
    '
    Me.LugarMediaMananaCuadroDeTexto.EsUnicoCampo = ""
    Me.LugarMediaMananaCuadroDeTexto.EsUnicoCampoID = ""
    Me.LugarMediaMananaCuadroDeTexto.EsUnicoID = 0
    Me.LugarMediaMananaCuadroDeTexto.EsUnicoTabla = ""
    Me.LugarMediaMananaCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LugarMediaMananaCuadroDeTexto.Location = New System.Drawing.Point(264, 152)
    Me.LugarMediaMananaCuadroDeTexto.Minimo = 0
    Me.LugarMediaMananaCuadroDeTexto.Modificado = False
    Me.LugarMediaMananaCuadroDeTexto.Name = "LugarMediaMananaCuadroDeTexto"
    Me.LugarMediaMananaCuadroDeTexto.Numerico_EsNumerico = False
    Me.LugarMediaMananaCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.LugarMediaMananaCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.LugarMediaMananaCuadroDeTexto.Obligatorio = False
    Me.LugarMediaMananaCuadroDeTexto.ParametroID = 0
    Me.LugarMediaMananaCuadroDeTexto.Size = New System.Drawing.Size(222, 22)
    Me.LugarMediaMananaCuadroDeTexto.TabIndex = 7
    Me.LugarMediaMananaCuadroDeTexto.ValorMaximo = 0R
    Me.LugarMediaMananaCuadroDeTexto.ValorMinimo = 0R
    '
    'LugarDesayunoCuadroDeTexto
    '
    Me.LugarDesayunoCuadroDeTexto.EsUnicoCampo = ""
    Me.LugarDesayunoCuadroDeTexto.EsUnicoCampoID = ""
    Me.LugarDesayunoCuadroDeTexto.EsUnicoID = 0
    Me.LugarDesayunoCuadroDeTexto.EsUnicoTabla = ""
    Me.LugarDesayunoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LugarDesayunoCuadroDeTexto.Location = New System.Drawing.Point(264, 39)
    Me.LugarDesayunoCuadroDeTexto.Minimo = 0
    Me.LugarDesayunoCuadroDeTexto.Modificado = False
    Me.LugarDesayunoCuadroDeTexto.Name = "LugarDesayunoCuadroDeTexto"
    Me.LugarDesayunoCuadroDeTexto.Numerico_EsNumerico = False
    Me.LugarDesayunoCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.LugarDesayunoCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.LugarDesayunoCuadroDeTexto.Obligatorio = False
    Me.LugarDesayunoCuadroDeTexto.ParametroID = 0
    Me.LugarDesayunoCuadroDeTexto.Size = New System.Drawing.Size(222, 22)
    Me.LugarDesayunoCuadroDeTexto.TabIndex = 3
    Me.LugarDesayunoCuadroDeTexto.ValorMaximo = 0R
    Me.LugarDesayunoCuadroDeTexto.ValorMinimo = 0R
    '
    'HCena
    '
    Me.HCena.EsUnicoCampo = ""
    Me.HCena.EsUnicoCampoID = ""
    Me.HCena.EsUnicoID = 0
    Me.HCena.EsUnicoTabla = ""
    Me.HCena.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.HCena.Location = New System.Drawing.Point(103, 508)
    Me.HCena.Minimo = 0
    Me.HCena.Modificado = False
    Me.HCena.Name = "HCena"
    Me.HCena.Numerico_EsNumerico = False
    Me.HCena.Numerico_NumeroDecimales = 0
    Me.HCena.Numerico_SeparadorMiles = False
    Me.HCena.Obligatorio = False
    Me.HCena.ParametroID = 0
    Me.HCena.Size = New System.Drawing.Size(86, 22)
    Me.HCena.TabIndex = 20
    Me.HCena.ValorMaximo = 0R
    Me.HCena.ValorMinimo = 0R
    '
    'HMerienda
    '
    Me.HMerienda.EsUnicoCampo = ""
    Me.HMerienda.EsUnicoCampoID = ""
    Me.HMerienda.EsUnicoID = 0
    Me.HMerienda.EsUnicoTabla = ""
    Me.HMerienda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.HMerienda.Location = New System.Drawing.Point(103, 395)
    Me.HMerienda.Minimo = 0
    Me.HMerienda.Modificado = False
    Me.HMerienda.Name = "HMerienda"
    Me.HMerienda.Numerico_EsNumerico = False
    Me.HMerienda.Numerico_NumeroDecimales = 0
    Me.HMerienda.Numerico_SeparadorMiles = False
    Me.HMerienda.Obligatorio = False
    Me.HMerienda.ParametroID = 0
    Me.HMerienda.Size = New System.Drawing.Size(74, 22)
    Me.HMerienda.TabIndex = 16
    Me.HMerienda.ValorMaximo = 0R
    Me.HMerienda.ValorMinimo = 0R
    '
    'HAlmuerzo
    '
    Me.HAlmuerzo.EsUnicoCampo = ""
    Me.HAlmuerzo.EsUnicoCampoID = ""
    Me.HAlmuerzo.EsUnicoID = 0
    Me.HAlmuerzo.EsUnicoTabla = ""
    Me.HAlmuerzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.HAlmuerzo.Location = New System.Drawing.Point(103, 274)
    Me.HAlmuerzo.Minimo = 0
    Me.HAlmuerzo.Modificado = False
    Me.HAlmuerzo.Name = "HAlmuerzo"
    Me.HAlmuerzo.Numerico_EsNumerico = False
    Me.HAlmuerzo.Numerico_NumeroDecimales = 0
    Me.HAlmuerzo.Numerico_SeparadorMiles = False
    Me.HAlmuerzo.Obligatorio = False
    Me.HAlmuerzo.ParametroID = 0
    Me.HAlmuerzo.Size = New System.Drawing.Size(78, 22)
    Me.HAlmuerzo.TabIndex = 10
    Me.HAlmuerzo.ValorMaximo = 0R
    Me.HAlmuerzo.ValorMinimo = 0R
    '
    'HMañana
    '
    Me.HMañana.EsUnicoCampo = ""
    Me.HMañana.EsUnicoCampoID = ""
    Me.HMañana.EsUnicoID = 0
    Me.HMañana.EsUnicoTabla = ""
    Me.HMañana.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.HMañana.Location = New System.Drawing.Point(103, 155)
    Me.HMañana.Minimo = 0
    Me.HMañana.Modificado = False
    Me.HMañana.Name = "HMañana"
    Me.HMañana.Numerico_EsNumerico = False
    Me.HMañana.Numerico_NumeroDecimales = 0
    Me.HMañana.Numerico_SeparadorMiles = False
    Me.HMañana.Obligatorio = False
    Me.HMañana.ParametroID = 0
    Me.HMañana.Size = New System.Drawing.Size(77, 22)
    Me.HMañana.TabIndex = 6
    Me.HMañana.ValorMaximo = 0R
    Me.HMañana.ValorMinimo = 0R
    '
    'HDesayuno
    '
    Me.HDesayuno.EsUnicoCampo = ""
    Me.HDesayuno.EsUnicoCampoID = ""
    Me.HDesayuno.EsUnicoID = 0
    Me.HDesayuno.EsUnicoTabla = ""
    Me.HDesayuno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.HDesayuno.Location = New System.Drawing.Point(103, 42)
    Me.HDesayuno.Minimo = 0
    Me.HDesayuno.Modificado = False
    Me.HDesayuno.Name = "HDesayuno"
    Me.HDesayuno.Numerico_EsNumerico = False
    Me.HDesayuno.Numerico_NumeroDecimales = 0
    Me.HDesayuno.Numerico_SeparadorMiles = False
    Me.HDesayuno.Obligatorio = False
    Me.HDesayuno.ParametroID = 0
    Me.HDesayuno.Size = New System.Drawing.Size(74, 22)
    Me.HDesayuno.TabIndex = 2
    Me.HDesayuno.ValorMaximo = 0R
    Me.HDesayuno.ValorMinimo = 0R
    '
    'PostreCenaCuadroDeTexto
    '
    Me.PostreCenaCuadroDeTexto.BackColor = System.Drawing.Color.White
    Me.PostreCenaCuadroDeTexto.EsUnicoCampo = ""
    Me.PostreCenaCuadroDeTexto.EsUnicoCampoID = ""
    Me.PostreCenaCuadroDeTexto.EsUnicoID = 0
    Me.PostreCenaCuadroDeTexto.EsUnicoTabla = ""
    Me.PostreCenaCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.PostreCenaCuadroDeTexto.Location = New System.Drawing.Point(520, 556)
    Me.PostreCenaCuadroDeTexto.MaxLength = 50
    Me.PostreCenaCuadroDeTexto.Minimo = 0
    Me.PostreCenaCuadroDeTexto.Modificado = False
    Me.PostreCenaCuadroDeTexto.Multiline = True
    Me.PostreCenaCuadroDeTexto.Name = "PostreCenaCuadroDeTexto"
    Me.PostreCenaCuadroDeTexto.Numerico_EsNumerico = False
    Me.PostreCenaCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.PostreCenaCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.PostreCenaCuadroDeTexto.Obligatorio = False
    Me.PostreCenaCuadroDeTexto.ParametroID = 0
    Me.PostreCenaCuadroDeTexto.Size = New System.Drawing.Size(153, 39)
    Me.PostreCenaCuadroDeTexto.TabIndex = 24
    Me.PostreCenaCuadroDeTexto.ValorMaximo = 0R
    Me.PostreCenaCuadroDeTexto.ValorMinimo = 0R
    '
    'RefrescoCenaCuadroDeTexto
    '
    Me.RefrescoCenaCuadroDeTexto.BackColor = System.Drawing.Color.White
    Me.RefrescoCenaCuadroDeTexto.EsUnicoCampo = ""
    Me.RefrescoCenaCuadroDeTexto.EsUnicoCampoID = ""
    Me.RefrescoCenaCuadroDeTexto.EsUnicoID = 0
    Me.RefrescoCenaCuadroDeTexto.EsUnicoTabla = ""
    Me.RefrescoCenaCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RefrescoCenaCuadroDeTexto.Location = New System.Drawing.Point(522, 503)
    Me.RefrescoCenaCuadroDeTexto.MaxLength = 50
    Me.RefrescoCenaCuadroDeTexto.Minimo = 0
    Me.RefrescoCenaCuadroDeTexto.Modificado = False
    Me.RefrescoCenaCuadroDeTexto.Multiline = True
    Me.RefrescoCenaCuadroDeTexto.Name = "RefrescoCenaCuadroDeTexto"
    Me.RefrescoCenaCuadroDeTexto.Numerico_EsNumerico = False
    Me.RefrescoCenaCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.RefrescoCenaCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.RefrescoCenaCuadroDeTexto.Obligatorio = False
    Me.RefrescoCenaCuadroDeTexto.ParametroID = 0
    Me.RefrescoCenaCuadroDeTexto.Size = New System.Drawing.Size(151, 39)
    Me.RefrescoCenaCuadroDeTexto.TabIndex = 23
    Me.RefrescoCenaCuadroDeTexto.ValorMaximo = 0R
    Me.RefrescoCenaCuadroDeTexto.ValorMinimo = 0R
    '
    'CenaCuadroDeTexto
    '
    Me.CenaCuadroDeTexto.BackColor = System.Drawing.Color.White
    Me.CenaCuadroDeTexto.EsUnicoCampo = ""
    Me.CenaCuadroDeTexto.EsUnicoCampoID = ""
    Me.CenaCuadroDeTexto.EsUnicoID = 0
    Me.CenaCuadroDeTexto.EsUnicoTabla = ""
    Me.CenaCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CenaCuadroDeTexto.Location = New System.Drawing.Point(103, 536)
    Me.CenaCuadroDeTexto.MaxLength = 250
    Me.CenaCuadroDeTexto.Minimo = 0
    Me.CenaCuadroDeTexto.Modificado = False
    Me.CenaCuadroDeTexto.Multiline = True
    Me.CenaCuadroDeTexto.Name = "CenaCuadroDeTexto"
    Me.CenaCuadroDeTexto.Numerico_EsNumerico = False
    Me.CenaCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.CenaCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.CenaCuadroDeTexto.Obligatorio = False
    Me.CenaCuadroDeTexto.ParametroID = 0
    Me.CenaCuadroDeTexto.Size = New System.Drawing.Size(405, 39)
    Me.CenaCuadroDeTexto.TabIndex = 22
    Me.CenaCuadroDeTexto.ValorMaximo = 0R
    Me.CenaCuadroDeTexto.ValorMinimo = 0R
    '
    'MeriendaCuadroDeTexto
    '
    Me.MeriendaCuadroDeTexto.BackColor = System.Drawing.Color.White
    Me.MeriendaCuadroDeTexto.Enabled = False
    Me.MeriendaCuadroDeTexto.EsUnicoCampo = ""
    Me.MeriendaCuadroDeTexto.EsUnicoCampoID = ""
    Me.MeriendaCuadroDeTexto.EsUnicoID = 0
    Me.MeriendaCuadroDeTexto.EsUnicoTabla = ""
    Me.MeriendaCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.MeriendaCuadroDeTexto.Location = New System.Drawing.Point(103, 423)
    Me.MeriendaCuadroDeTexto.MaxLength = 250
    Me.MeriendaCuadroDeTexto.Minimo = 0
    Me.MeriendaCuadroDeTexto.Modificado = False
    Me.MeriendaCuadroDeTexto.Multiline = True
    Me.MeriendaCuadroDeTexto.Name = "MeriendaCuadroDeTexto"
    Me.MeriendaCuadroDeTexto.Numerico_EsNumerico = False
    Me.MeriendaCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.MeriendaCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.MeriendaCuadroDeTexto.Obligatorio = False
    Me.MeriendaCuadroDeTexto.ParametroID = 0
    Me.MeriendaCuadroDeTexto.Size = New System.Drawing.Size(532, 39)
    Me.MeriendaCuadroDeTexto.TabIndex = 18
    Me.MeriendaCuadroDeTexto.ValorMaximo = 0R
    Me.MeriendaCuadroDeTexto.ValorMinimo = 0R
    '
    'PostreAlmuerzoCuadroDeTexto
    '
    Me.PostreAlmuerzoCuadroDeTexto.BackColor = System.Drawing.Color.White
    Me.PostreAlmuerzoCuadroDeTexto.EsUnicoCampo = ""
    Me.PostreAlmuerzoCuadroDeTexto.EsUnicoCampoID = ""
    Me.PostreAlmuerzoCuadroDeTexto.EsUnicoID = 0
    Me.PostreAlmuerzoCuadroDeTexto.EsUnicoTabla = ""
    Me.PostreAlmuerzoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.PostreAlmuerzoCuadroDeTexto.Location = New System.Drawing.Point(514, 331)
    Me.PostreAlmuerzoCuadroDeTexto.MaxLength = 50
    Me.PostreAlmuerzoCuadroDeTexto.Minimo = 0
    Me.PostreAlmuerzoCuadroDeTexto.Modificado = False
    Me.PostreAlmuerzoCuadroDeTexto.Multiline = True
    Me.PostreAlmuerzoCuadroDeTexto.Name = "PostreAlmuerzoCuadroDeTexto"
    Me.PostreAlmuerzoCuadroDeTexto.Numerico_EsNumerico = False
    Me.PostreAlmuerzoCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.PostreAlmuerzoCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.PostreAlmuerzoCuadroDeTexto.Obligatorio = False
    Me.PostreAlmuerzoCuadroDeTexto.ParametroID = 0
    Me.PostreAlmuerzoCuadroDeTexto.Size = New System.Drawing.Size(159, 39)
    Me.PostreAlmuerzoCuadroDeTexto.TabIndex = 14
    Me.PostreAlmuerzoCuadroDeTexto.ValorMaximo = 0R
    Me.PostreAlmuerzoCuadroDeTexto.ValorMinimo = 0R
    '
    'RefrescoscCuadroDeTexto
    '
    Me.RefrescoscCuadroDeTexto.BackColor = System.Drawing.Color.White
    Me.RefrescoscCuadroDeTexto.EsUnicoCampo = ""
    Me.RefrescoscCuadroDeTexto.EsUnicoCampoID = ""
    Me.RefrescoscCuadroDeTexto.EsUnicoID = 0
    Me.RefrescoscCuadroDeTexto.EsUnicoTabla = ""
    Me.RefrescoscCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RefrescoscCuadroDeTexto.Location = New System.Drawing.Point(514, 277)
    Me.RefrescoscCuadroDeTexto.MaxLength = 50
    Me.RefrescoscCuadroDeTexto.Minimo = 0
    Me.RefrescoscCuadroDeTexto.Modificado = False
    Me.RefrescoscCuadroDeTexto.Multiline = True
    Me.RefrescoscCuadroDeTexto.Name = "RefrescoscCuadroDeTexto"
    Me.RefrescoscCuadroDeTexto.Numerico_EsNumerico = False
    Me.RefrescoscCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.RefrescoscCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.RefrescoscCuadroDeTexto.Obligatorio = False
    Me.RefrescoscCuadroDeTexto.ParametroID = 0
    Me.RefrescoscCuadroDeTexto.Size = New System.Drawing.Size(159, 39)
    Me.RefrescoscCuadroDeTexto.TabIndex = 13
    Me.RefrescoscCuadroDeTexto.ValorMaximo = 0R
    Me.RefrescoscCuadroDeTexto.ValorMinimo = 0R
    '
    'AlmuerzoCuadroDeTexto
    '
    Me.AlmuerzoCuadroDeTexto.BackColor = System.Drawing.Color.White
    Me.AlmuerzoCuadroDeTexto.EsUnicoCampo = ""
    Me.AlmuerzoCuadroDeTexto.EsUnicoCampoID = ""
    Me.AlmuerzoCuadroDeTexto.EsUnicoID = 0
    Me.AlmuerzoCuadroDeTexto.EsUnicoTabla = ""
    Me.AlmuerzoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.AlmuerzoCuadroDeTexto.Location = New System.Drawing.Point(103, 302)
    Me.AlmuerzoCuadroDeTexto.MaxLength = 250
    Me.AlmuerzoCuadroDeTexto.Minimo = 0
    Me.AlmuerzoCuadroDeTexto.Modificado = False
    Me.AlmuerzoCuadroDeTexto.Multiline = True
    Me.AlmuerzoCuadroDeTexto.Name = "AlmuerzoCuadroDeTexto"
    Me.AlmuerzoCuadroDeTexto.Numerico_EsNumerico = False
    Me.AlmuerzoCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.AlmuerzoCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.AlmuerzoCuadroDeTexto.Obligatorio = False
    Me.AlmuerzoCuadroDeTexto.ParametroID = 0
    Me.AlmuerzoCuadroDeTexto.Size = New System.Drawing.Size(405, 39)
    Me.AlmuerzoCuadroDeTexto.TabIndex = 12
    Me.AlmuerzoCuadroDeTexto.ValorMaximo = 0R
    Me.AlmuerzoCuadroDeTexto.ValorMinimo = 0R
    '
    'MediaMananaCuadroDeTexto
    '
    Me.MediaMananaCuadroDeTexto.BackColor = System.Drawing.Color.White
    Me.MediaMananaCuadroDeTexto.Enabled = False
    Me.MediaMananaCuadroDeTexto.EsUnicoCampo = ""
    Me.MediaMananaCuadroDeTexto.EsUnicoCampoID = ""
    Me.MediaMananaCuadroDeTexto.EsUnicoID = 0
    Me.MediaMananaCuadroDeTexto.EsUnicoTabla = ""
    Me.MediaMananaCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.MediaMananaCuadroDeTexto.Location = New System.Drawing.Point(103, 181)
    Me.MediaMananaCuadroDeTexto.MaxLength = 250
    Me.MediaMananaCuadroDeTexto.Minimo = 0
    Me.MediaMananaCuadroDeTexto.Modificado = False
    Me.MediaMananaCuadroDeTexto.Multiline = True
    Me.MediaMananaCuadroDeTexto.Name = "MediaMananaCuadroDeTexto"
    Me.MediaMananaCuadroDeTexto.Numerico_EsNumerico = False
    Me.MediaMananaCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.MediaMananaCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.MediaMananaCuadroDeTexto.Obligatorio = False
    Me.MediaMananaCuadroDeTexto.ParametroID = 0
    Me.MediaMananaCuadroDeTexto.Size = New System.Drawing.Size(532, 39)
    Me.MediaMananaCuadroDeTexto.TabIndex = 8
    Me.MediaMananaCuadroDeTexto.ValorMaximo = 0R
    Me.MediaMananaCuadroDeTexto.ValorMinimo = 0R
    '
    'DesayunoCuadroDeTexto
    '
    Me.DesayunoCuadroDeTexto.BackColor = System.Drawing.Color.White
    Me.DesayunoCuadroDeTexto.EsUnicoCampo = ""
    Me.DesayunoCuadroDeTexto.EsUnicoCampoID = ""
    Me.DesayunoCuadroDeTexto.EsUnicoID = 0
    Me.DesayunoCuadroDeTexto.EsUnicoTabla = ""
    Me.DesayunoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.DesayunoCuadroDeTexto.Location = New System.Drawing.Point(103, 68)
    Me.DesayunoCuadroDeTexto.MaxLength = 250
    Me.DesayunoCuadroDeTexto.Minimo = 0
    Me.DesayunoCuadroDeTexto.Modificado = False
    Me.DesayunoCuadroDeTexto.Multiline = True
    Me.DesayunoCuadroDeTexto.Name = "DesayunoCuadroDeTexto"
    Me.DesayunoCuadroDeTexto.Numerico_EsNumerico = False
    Me.DesayunoCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.DesayunoCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.DesayunoCuadroDeTexto.Obligatorio = False
    Me.DesayunoCuadroDeTexto.ParametroID = 0
    Me.DesayunoCuadroDeTexto.Size = New System.Drawing.Size(532, 39)
    Me.DesayunoCuadroDeTexto.TabIndex = 4
    Me.DesayunoCuadroDeTexto.ValorMaximo = 0R
    Me.DesayunoCuadroDeTexto.ValorMinimo = 0R
    '
    'Label50
    '
    Me.Label50.AutoSize = True
    Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label50.Location = New System.Drawing.Point(524, 543)
    Me.Label50.Name = "Label50"
    Me.Label50.Size = New System.Drawing.Size(66, 15)
    Me.Label50.TabIndex = 1000000108
    Me.Label50.Text = "POSTRE:"
    '
    'Label51
    '
    Me.Label51.AutoSize = True
    Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label51.Location = New System.Drawing.Point(524, 489)
    Me.Label51.Name = "Label51"
    Me.Label51.Size = New System.Drawing.Size(94, 15)
    Me.Label51.TabIndex = 1000000106
    Me.Label51.Text = "REFRESCOS:"
    '
    'CenaCheckbox
    '
    Me.CenaCheckbox.AutoSize = True
    Me.CenaCheckbox.Checked = True
    Me.CenaCheckbox.CheckState = System.Windows.Forms.CheckState.Checked
    Me.CenaCheckbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CenaCheckbox.Location = New System.Drawing.Point(73, 484)
    Me.CenaCheckbox.Name = "CenaCheckbox"
    Me.CenaCheckbox.Size = New System.Drawing.Size(15, 14)
    Me.CenaCheckbox.TabIndex = 19
    Me.CenaCheckbox.UseVisualStyleBackColor = True
    '
    'Label52
    '
    Me.Label52.AutoSize = True
    Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label52.Location = New System.Drawing.Point(20, 483)
    Me.Label52.Name = "Label52"
    Me.Label52.Size = New System.Drawing.Size(48, 16)
    Me.Label52.TabIndex = 1000000103
    Me.Label52.Text = "Cena:"
    '
    'MeriendaCheckbox
    '
    Me.MeriendaCheckbox.AutoSize = True
    Me.MeriendaCheckbox.Checked = True
    Me.MeriendaCheckbox.CheckState = System.Windows.Forms.CheckState.Checked
    Me.MeriendaCheckbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.MeriendaCheckbox.Location = New System.Drawing.Point(89, 368)
    Me.MeriendaCheckbox.Name = "MeriendaCheckbox"
    Me.MeriendaCheckbox.Size = New System.Drawing.Size(15, 14)
    Me.MeriendaCheckbox.TabIndex = 15
    Me.MeriendaCheckbox.UseVisualStyleBackColor = True
    '
    'Label47
    '
    Me.Label47.AutoSize = True
    Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label47.Location = New System.Drawing.Point(13, 368)
    Me.Label47.Name = "Label47"
    Me.Label47.Size = New System.Drawing.Size(77, 16)
    Me.Label47.TabIndex = 1000000095
    Me.Label47.Text = "Merienda:"
    '
    'Label46
    '
    Me.Label46.AutoSize = True
    Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label46.Location = New System.Drawing.Point(511, 317)
    Me.Label46.Name = "Label46"
    Me.Label46.Size = New System.Drawing.Size(66, 15)
    Me.Label46.TabIndex = 1000000089
    Me.Label46.Text = "POSTRE:"
    '
    'Label45
    '
    Me.Label45.AutoSize = True
    Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label45.Location = New System.Drawing.Point(516, 262)
    Me.Label45.Name = "Label45"
    Me.Label45.Size = New System.Drawing.Size(94, 15)
    Me.Label45.TabIndex = 1000000087
    Me.Label45.Text = "REFRESCOS:"
    '
    'AlmuerzoCheckbox
    '
    Me.AlmuerzoCheckbox.AutoSize = True
    Me.AlmuerzoCheckbox.Checked = True
    Me.AlmuerzoCheckbox.CheckState = System.Windows.Forms.CheckState.Checked
    Me.AlmuerzoCheckbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.AlmuerzoCheckbox.Location = New System.Drawing.Point(89, 250)
    Me.AlmuerzoCheckbox.Name = "AlmuerzoCheckbox"
    Me.AlmuerzoCheckbox.Size = New System.Drawing.Size(15, 14)
    Me.AlmuerzoCheckbox.TabIndex = 9
    Me.AlmuerzoCheckbox.UseVisualStyleBackColor = True
    '
    'Label41
    '
    Me.Label41.AutoSize = True
    Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label41.Location = New System.Drawing.Point(12, 250)
    Me.Label41.Name = "Label41"
    Me.Label41.Size = New System.Drawing.Size(76, 16)
    Me.Label41.TabIndex = 1000000084
    Me.Label41.Text = "Almuerzo:"
    '
    'MediaMananaCheckbox
    '
    Me.MediaMananaCheckbox.AutoSize = True
    Me.MediaMananaCheckbox.Checked = True
    Me.MediaMananaCheckbox.CheckState = System.Windows.Forms.CheckState.Checked
    Me.MediaMananaCheckbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.MediaMananaCheckbox.Location = New System.Drawing.Point(129, 133)
    Me.MediaMananaCheckbox.Name = "MediaMananaCheckbox"
    Me.MediaMananaCheckbox.Size = New System.Drawing.Size(15, 14)
    Me.MediaMananaCheckbox.TabIndex = 5
    Me.MediaMananaCheckbox.UseVisualStyleBackColor = True
    '
    'DesayunoCheckbox
    '
    Me.DesayunoCheckbox.AutoSize = True
    Me.DesayunoCheckbox.Checked = True
    Me.DesayunoCheckbox.CheckState = System.Windows.Forms.CheckState.Checked
    Me.DesayunoCheckbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.DesayunoCheckbox.Location = New System.Drawing.Point(100, 18)
    Me.DesayunoCheckbox.Name = "DesayunoCheckbox"
    Me.DesayunoCheckbox.Size = New System.Drawing.Size(15, 14)
    Me.DesayunoCheckbox.TabIndex = 1
    Me.DesayunoCheckbox.UseVisualStyleBackColor = True
    '
    'Label37
    '
    Me.Label37.AutoSize = True
    Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label37.Location = New System.Drawing.Point(13, 133)
    Me.Label37.Name = "Label37"
    Me.Label37.Size = New System.Drawing.Size(114, 16)
    Me.Label37.TabIndex = 1000000075
    Me.Label37.Text = "Media mañana:"
    '
    'Label36
    '
    Me.Label36.AutoSize = True
    Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label36.Location = New System.Drawing.Point(12, 18)
    Me.Label36.Name = "Label36"
    Me.Label36.Size = New System.Drawing.Size(82, 16)
    Me.Label36.TabIndex = 1000000068
    Me.Label36.Text = "Desayuno:"
    '
    'Label35
    '
    Me.Label35.AutoSize = True
    Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label35.Location = New System.Drawing.Point(4, 71)
    Me.Label35.Name = "Label35"
    Me.Label35.Size = New System.Drawing.Size(98, 16)
    Me.Label35.TabIndex = 1000000066
    Me.Label35.Text = "ALIMENTOS:"
    '
    'Label34
    '
    Me.Label34.AutoSize = True
    Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label34.Location = New System.Drawing.Point(47, 45)
    Me.Label34.Name = "Label34"
    Me.Label34.Size = New System.Drawing.Size(55, 16)
    Me.Label34.TabIndex = 1000000064
    Me.Label34.Text = "HORA:"
    '
    'Label33
    '
    Me.Label33.AutoSize = True
    Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label33.Location = New System.Drawing.Point(202, 45)
    Me.Label33.Name = "Label33"
    Me.Label33.Size = New System.Drawing.Size(63, 16)
    Me.Label33.TabIndex = 1000000063
    Me.Label33.Text = "LUGAR:"
    '
    'Label32
    '
    Me.Label32.AutoSize = True
    Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label32.Location = New System.Drawing.Point(22, 5)
    Me.Label32.Name = "Label32"
    Me.Label32.Size = New System.Drawing.Size(425, 16)
    Me.Label32.TabIndex = 1000000060
    Me.Label32.Text = "DESCRIBA UN DÍA TÍPICO DE ALIMENTACIÓN EN SU VIDA:"
    '
    'TabPage1
    '
    Me.TabPage1.BackColor = System.Drawing.Color.Coral
    Me.TabPage1.Controls.Add(Me.HabilitadoCheckbox)
    Me.TabPage1.Controls.Add(Me.GroupBox4)
    Me.TabPage1.Controls.Add(Me.Label57)
    Me.TabPage1.Controls.Add(Me.GroupBox3)
    Me.TabPage1.Controls.Add(Me.GroupBox2)
    Me.TabPage1.Controls.Add(Me.ConsultaDateTimePicker)
    Me.TabPage1.Controls.Add(Me.Label3)
    Me.TabPage1.ImageIndex = 1
    Me.TabPage1.Location = New System.Drawing.Point(4, 39)
    Me.TabPage1.Name = "TabPage1"
    Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage1.Size = New System.Drawing.Size(1299, 629)
    Me.TabPage1.TabIndex = 0
    Me.TabPage1.Text = "Información de cliente"
    '
    'HabilitadoCheckbox
    '
    Me.HabilitadoCheckbox.AutoSize = True
    Me.HabilitadoCheckbox.Enabled = False
    Me.HabilitadoCheckbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.HabilitadoCheckbox.Location = New System.Drawing.Point(539, 12)
    Me.HabilitadoCheckbox.Name = "HabilitadoCheckbox"
    Me.HabilitadoCheckbox.Size = New System.Drawing.Size(15, 14)
    Me.HabilitadoCheckbox.TabIndex = 2
    Me.HabilitadoCheckbox.UseVisualStyleBackColor = True
    '
    'GroupBox4
    '
    Me.GroupBox4.BackColor = System.Drawing.Color.Coral
    Me.GroupBox4.Controls.Add(Me.IntestinoCuadroDeTexto)
    Me.GroupBox4.Controls.Add(Me.AcidezCuadroDeTexto)
    Me.GroupBox4.Controls.Add(Me.Label19)
    Me.GroupBox4.Controls.Add(Me.MedicacionCuadroDeTexto)
    Me.GroupBox4.Controls.Add(Me.Label18)
    Me.GroupBox4.Controls.Add(Me.Label17)
    Me.GroupBox4.Controls.Add(Me.Label16)
    Me.GroupBox4.Controls.Add(Me.FamiliaresCuadroDeTexto)
    Me.GroupBox4.Controls.Add(Me.Label15)
    Me.GroupBox4.Controls.Add(Me.PersonalesCuadroDeTexto)
    Me.GroupBox4.Controls.Add(Me.grpUltimoCheck)
    Me.GroupBox4.Controls.Add(Me.Label20)
    Me.GroupBox4.Controls.Add(Me.MotivoCuadroDeTexto)
    Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox4.Location = New System.Drawing.Point(647, 38)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(606, 577)
    Me.GroupBox4.TabIndex = 2
    Me.GroupBox4.TabStop = False
    Me.GroupBox4.Text = "Antecedentes"
    '
    'IntestinoCuadroDeTexto
    '
    Me.IntestinoCuadroDeTexto.EsUnicoCampo = ""
    Me.IntestinoCuadroDeTexto.EsUnicoCampoID = ""
    Me.IntestinoCuadroDeTexto.EsUnicoID = 0
    Me.IntestinoCuadroDeTexto.EsUnicoTabla = ""
    Me.IntestinoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.IntestinoCuadroDeTexto.Location = New System.Drawing.Point(18, 423)
    Me.IntestinoCuadroDeTexto.MaxLength = 250
    Me.IntestinoCuadroDeTexto.Minimo = 0
    Me.IntestinoCuadroDeTexto.Modificado = False
    Me.IntestinoCuadroDeTexto.Multiline = True
    Me.IntestinoCuadroDeTexto.Name = "IntestinoCuadroDeTexto"
    Me.IntestinoCuadroDeTexto.Numerico_EsNumerico = False
    Me.IntestinoCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.IntestinoCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.IntestinoCuadroDeTexto.Obligatorio = False
    Me.IntestinoCuadroDeTexto.ParametroID = 0
    Me.IntestinoCuadroDeTexto.Size = New System.Drawing.Size(568, 54)
    Me.IntestinoCuadroDeTexto.TabIndex = 9
    Me.IntestinoCuadroDeTexto.ValorMaximo = 0R
    Me.IntestinoCuadroDeTexto.ValorMinimo = 0R
    '
    'AcidezCuadroDeTexto
    '
    Me.AcidezCuadroDeTexto.EsUnicoCampo = ""
    Me.AcidezCuadroDeTexto.EsUnicoCampoID = ""
    Me.AcidezCuadroDeTexto.EsUnicoID = 0
    Me.AcidezCuadroDeTexto.EsUnicoTabla = ""
    Me.AcidezCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.AcidezCuadroDeTexto.Location = New System.Drawing.Point(18, 341)
    Me.AcidezCuadroDeTexto.MaxLength = 250
    Me.AcidezCuadroDeTexto.Minimo = 0
    Me.AcidezCuadroDeTexto.Modificado = False
    Me.AcidezCuadroDeTexto.Multiline = True
    Me.AcidezCuadroDeTexto.Name = "AcidezCuadroDeTexto"
    Me.AcidezCuadroDeTexto.Numerico_EsNumerico = False
    Me.AcidezCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.AcidezCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.AcidezCuadroDeTexto.Obligatorio = False
    Me.AcidezCuadroDeTexto.ParametroID = 0
    Me.AcidezCuadroDeTexto.Size = New System.Drawing.Size(568, 48)
    Me.AcidezCuadroDeTexto.TabIndex = 8
    Me.AcidezCuadroDeTexto.ValorMaximo = 0R
    Me.AcidezCuadroDeTexto.ValorMinimo = 0R
    '
    'Label19
    '
    Me.Label19.AutoSize = True
    Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label19.Location = New System.Drawing.Point(15, 493)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(257, 16)
    Me.Label19.TabIndex = 1000000038
    Me.Label19.Text = "MEDICACIÓN QUE TOME A DIARIO:"
    '
    'MedicacionCuadroDeTexto
    '
    Me.MedicacionCuadroDeTexto.EsUnicoCampo = ""
    Me.MedicacionCuadroDeTexto.EsUnicoCampoID = ""
    Me.MedicacionCuadroDeTexto.EsUnicoID = 0
    Me.MedicacionCuadroDeTexto.EsUnicoTabla = ""
    Me.MedicacionCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.MedicacionCuadroDeTexto.Location = New System.Drawing.Point(18, 508)
    Me.MedicacionCuadroDeTexto.MaxLength = 250
    Me.MedicacionCuadroDeTexto.Minimo = 0
    Me.MedicacionCuadroDeTexto.Modificado = False
    Me.MedicacionCuadroDeTexto.Multiline = True
    Me.MedicacionCuadroDeTexto.Name = "MedicacionCuadroDeTexto"
    Me.MedicacionCuadroDeTexto.Numerico_EsNumerico = False
    Me.MedicacionCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.MedicacionCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.MedicacionCuadroDeTexto.Obligatorio = False
    Me.MedicacionCuadroDeTexto.ParametroID = 0
    Me.MedicacionCuadroDeTexto.Size = New System.Drawing.Size(568, 59)
    Me.MedicacionCuadroDeTexto.TabIndex = 10
    Me.MedicacionCuadroDeTexto.ValorMaximo = 0R
    Me.MedicacionCuadroDeTexto.ValorMinimo = 0R
    '
    'Label18
    '
    Me.Label18.AutoSize = True
    Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label18.Location = New System.Drawing.Point(15, 409)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(256, 16)
    Me.Label18.TabIndex = 1000000035
    Me.Label18.Text = "MOVILIZA EL INTESTINO A DIARIO:"
    '
    'Label17
    '
    Me.Label17.AutoSize = True
    Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label17.Location = New System.Drawing.Point(15, 327)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(316, 16)
    Me.Label17.TabIndex = 1000000033
    Me.Label17.Text = "PRESENTA ACIDEZ, GASTRITIS, REFLUJO:"
    '
    'Label16
    '
    Me.Label16.AutoSize = True
    Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label16.Location = New System.Drawing.Point(16, 251)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(227, 16)
    Me.Label16.TabIndex = 1000000032
    Me.Label16.Text = "ANTECEDENTES FAMILIARES:"
    '
    'FamiliaresCuadroDeTexto
    '
    Me.FamiliaresCuadroDeTexto.EsUnicoCampo = ""
    Me.FamiliaresCuadroDeTexto.EsUnicoCampoID = ""
    Me.FamiliaresCuadroDeTexto.EsUnicoID = 0
    Me.FamiliaresCuadroDeTexto.EsUnicoTabla = ""
    Me.FamiliaresCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FamiliaresCuadroDeTexto.Location = New System.Drawing.Point(18, 266)
    Me.FamiliaresCuadroDeTexto.MaxLength = 250
    Me.FamiliaresCuadroDeTexto.Minimo = 0
    Me.FamiliaresCuadroDeTexto.Modificado = False
    Me.FamiliaresCuadroDeTexto.Multiline = True
    Me.FamiliaresCuadroDeTexto.Name = "FamiliaresCuadroDeTexto"
    Me.FamiliaresCuadroDeTexto.Numerico_EsNumerico = False
    Me.FamiliaresCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.FamiliaresCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.FamiliaresCuadroDeTexto.Obligatorio = False
    Me.FamiliaresCuadroDeTexto.ParametroID = 0
    Me.FamiliaresCuadroDeTexto.Size = New System.Drawing.Size(568, 48)
    Me.FamiliaresCuadroDeTexto.TabIndex = 7
    Me.FamiliaresCuadroDeTexto.ValorMaximo = 0R
    Me.FamiliaresCuadroDeTexto.ValorMinimo = 0R
    '
    'Label15
    '
    Me.Label15.AutoSize = True
    Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label15.Location = New System.Drawing.Point(16, 168)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(240, 16)
    Me.Label15.TabIndex = 1000000030
    Me.Label15.Text = "ANTECEDENTES PERSONALES:"
    '
    'PersonalesCuadroDeTexto
    '
    Me.PersonalesCuadroDeTexto.EsUnicoCampo = ""
    Me.PersonalesCuadroDeTexto.EsUnicoCampoID = ""
    Me.PersonalesCuadroDeTexto.EsUnicoID = 0
    Me.PersonalesCuadroDeTexto.EsUnicoTabla = ""
    Me.PersonalesCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.PersonalesCuadroDeTexto.Location = New System.Drawing.Point(18, 184)
    Me.PersonalesCuadroDeTexto.MaxLength = 250
    Me.PersonalesCuadroDeTexto.Minimo = 0
    Me.PersonalesCuadroDeTexto.Modificado = False
    Me.PersonalesCuadroDeTexto.Multiline = True
    Me.PersonalesCuadroDeTexto.Name = "PersonalesCuadroDeTexto"
    Me.PersonalesCuadroDeTexto.Numerico_EsNumerico = False
    Me.PersonalesCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.PersonalesCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.PersonalesCuadroDeTexto.Obligatorio = False
    Me.PersonalesCuadroDeTexto.ParametroID = 0
    Me.PersonalesCuadroDeTexto.Size = New System.Drawing.Size(568, 48)
    Me.PersonalesCuadroDeTexto.TabIndex = 6
    Me.PersonalesCuadroDeTexto.ValorMaximo = 0R
    Me.PersonalesCuadroDeTexto.ValorMinimo = 0R
    '
    'grpUltimoCheck
    '
    Me.grpUltimoCheck.Controls.Add(Me.rdbMas)
    Me.grpUltimoCheck.Controls.Add(Me.rdbEntre)
    Me.grpUltimoCheck.Controls.Add(Me.rdbMenos)
    Me.grpUltimoCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.grpUltimoCheck.Location = New System.Drawing.Point(369, 23)
    Me.grpUltimoCheck.Name = "grpUltimoCheck"
    Me.grpUltimoCheck.Size = New System.Drawing.Size(231, 106)
    Me.grpUltimoCheck.TabIndex = 2
    Me.grpUltimoCheck.TabStop = False
    Me.grpUltimoCheck.Text = "Ultimo chequeo médico"
    '
    'rdbMas
    '
    Me.rdbMas.AutoSize = True
    Me.rdbMas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.rdbMas.Location = New System.Drawing.Point(14, 61)
    Me.rdbMas.Name = "rdbMas"
    Me.rdbMas.Size = New System.Drawing.Size(131, 20)
    Me.rdbMas.TabIndex = 5
    Me.rdbMas.Text = "MÁS DE 1 AÑO"
    Me.rdbMas.UseVisualStyleBackColor = True
    '
    'rdbEntre
    '
    Me.rdbEntre.AutoSize = True
    Me.rdbEntre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.rdbEntre.Location = New System.Drawing.Point(14, 38)
    Me.rdbEntre.Name = "rdbEntre"
    Me.rdbEntre.Size = New System.Drawing.Size(208, 20)
    Me.rdbEntre.TabIndex = 4
    Me.rdbEntre.Text = "ENTRE 6 MESES Y 1 AÑO"
    Me.rdbEntre.UseVisualStyleBackColor = True
    '
    'rdbMenos
    '
    Me.rdbMenos.AutoSize = True
    Me.rdbMenos.Checked = True
    Me.rdbMenos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.rdbMenos.Location = New System.Drawing.Point(14, 19)
    Me.rdbMenos.Name = "rdbMenos"
    Me.rdbMenos.Size = New System.Drawing.Size(173, 20)
    Me.rdbMenos.TabIndex = 3
    Me.rdbMenos.TabStop = True
    Me.rdbMenos.Text = "MENOS DE 6 MESES"
    Me.rdbMenos.UseVisualStyleBackColor = True
    '
    'Label20
    '
    Me.Label20.AutoSize = True
    Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label20.Location = New System.Drawing.Point(15, 23)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(180, 16)
    Me.Label20.TabIndex = 1000000027
    Me.Label20.Text = "MOTIVO DE CONSULTA:"
    '
    'MotivoCuadroDeTexto
    '
    Me.MotivoCuadroDeTexto.EsUnicoCampo = ""
    Me.MotivoCuadroDeTexto.EsUnicoCampoID = ""
    Me.MotivoCuadroDeTexto.EsUnicoID = 0
    Me.MotivoCuadroDeTexto.EsUnicoTabla = ""
    Me.MotivoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.MotivoCuadroDeTexto.Location = New System.Drawing.Point(18, 42)
    Me.MotivoCuadroDeTexto.MaxLength = 250
    Me.MotivoCuadroDeTexto.Minimo = 0
    Me.MotivoCuadroDeTexto.Modificado = False
    Me.MotivoCuadroDeTexto.Multiline = True
    Me.MotivoCuadroDeTexto.Name = "MotivoCuadroDeTexto"
    Me.MotivoCuadroDeTexto.Numerico_EsNumerico = False
    Me.MotivoCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.MotivoCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.MotivoCuadroDeTexto.Obligatorio = False
    Me.MotivoCuadroDeTexto.ParametroID = 0
    Me.MotivoCuadroDeTexto.Size = New System.Drawing.Size(345, 110)
    Me.MotivoCuadroDeTexto.TabIndex = 1
    Me.MotivoCuadroDeTexto.ValorMaximo = 0R
    Me.MotivoCuadroDeTexto.ValorMinimo = 0R
    '
    'Label57
    '
    Me.Label57.AutoSize = True
    Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label57.Location = New System.Drawing.Point(463, 10)
    Me.Label57.Name = "Label57"
    Me.Label57.Size = New System.Drawing.Size(70, 16)
    Me.Label57.TabIndex = 1000000030
    Me.Label57.Text = "Habilitado"
    '
    'GroupBox3
    '
    Me.GroupBox3.BackColor = System.Drawing.Color.Coral
    Me.GroupBox3.Controls.Add(Me.PastillasCuadroDeTexto)
    Me.GroupBox3.Controls.Add(Me.CateringCuadroDeTexto)
    Me.GroupBox3.Controls.Add(Me.GroupBox8)
    Me.GroupBox3.Controls.Add(Me.GroupBox7)
    Me.GroupBox3.Controls.Add(Me.GroupBox6)
    Me.GroupBox3.Controls.Add(Me.GroupBox5)
    Me.GroupBox3.Controls.Add(Me.GroupBox1)
    Me.GroupBox3.Controls.Add(Me.ComplicacionesCuadroDeTexto)
    Me.GroupBox3.Controls.Add(Me.Label14)
    Me.GroupBox3.Controls.Add(Me.Label13)
    Me.GroupBox3.Controls.Add(Me.Label12)
    Me.GroupBox3.Controls.Add(Me.Label11)
    Me.GroupBox3.Controls.Add(Me.Label10)
    Me.GroupBox3.Controls.Add(Me.Label8)
    Me.GroupBox3.Controls.Add(Me.Label9)
    Me.GroupBox3.Controls.Add(Me.ObservacionCuadroDeTexto)
    Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox3.Location = New System.Drawing.Point(25, 240)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(606, 375)
    Me.GroupBox3.TabIndex = 1
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "DIETAS ANTERIORES"
    '
    'PastillasCuadroDeTexto
    '
    Me.PastillasCuadroDeTexto.EsUnicoCampo = ""
    Me.PastillasCuadroDeTexto.EsUnicoCampoID = ""
    Me.PastillasCuadroDeTexto.EsUnicoID = 0
    Me.PastillasCuadroDeTexto.EsUnicoTabla = ""
    Me.PastillasCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.PastillasCuadroDeTexto.Location = New System.Drawing.Point(256, 158)
    Me.PastillasCuadroDeTexto.MaxLength = 250
    Me.PastillasCuadroDeTexto.Minimo = 0
    Me.PastillasCuadroDeTexto.Modificado = False
    Me.PastillasCuadroDeTexto.Multiline = True
    Me.PastillasCuadroDeTexto.Name = "PastillasCuadroDeTexto"
    Me.PastillasCuadroDeTexto.Numerico_EsNumerico = False
    Me.PastillasCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.PastillasCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.PastillasCuadroDeTexto.Obligatorio = False
    Me.PastillasCuadroDeTexto.ParametroID = 0
    Me.PastillasCuadroDeTexto.Size = New System.Drawing.Size(341, 49)
    Me.PastillasCuadroDeTexto.TabIndex = 12
    Me.PastillasCuadroDeTexto.ValorMaximo = 0R
    Me.PastillasCuadroDeTexto.ValorMinimo = 0R
    '
    'CateringCuadroDeTexto
    '
    Me.CateringCuadroDeTexto.EsUnicoCampo = ""
    Me.CateringCuadroDeTexto.EsUnicoCampoID = ""
    Me.CateringCuadroDeTexto.EsUnicoID = 0
    Me.CateringCuadroDeTexto.EsUnicoTabla = ""
    Me.CateringCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CateringCuadroDeTexto.Location = New System.Drawing.Point(256, 102)
    Me.CateringCuadroDeTexto.MaxLength = 250
    Me.CateringCuadroDeTexto.Minimo = 0
    Me.CateringCuadroDeTexto.Modificado = False
    Me.CateringCuadroDeTexto.Multiline = True
    Me.CateringCuadroDeTexto.Name = "CateringCuadroDeTexto"
    Me.CateringCuadroDeTexto.Numerico_EsNumerico = False
    Me.CateringCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.CateringCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.CateringCuadroDeTexto.Obligatorio = False
    Me.CateringCuadroDeTexto.ParametroID = 0
    Me.CateringCuadroDeTexto.Size = New System.Drawing.Size(341, 50)
    Me.CateringCuadroDeTexto.TabIndex = 8
    Me.CateringCuadroDeTexto.ValorMaximo = 0R
    Me.CateringCuadroDeTexto.ValorMinimo = 0R
    '
    'GroupBox8
    '
    Me.GroupBox8.Controls.Add(Me.rbtDietasAntNo)
    Me.GroupBox8.Controls.Add(Me.rbtDietasAntSi)
    Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox8.Location = New System.Drawing.Point(334, 59)
    Me.GroupBox8.Name = "GroupBox8"
    Me.GroupBox8.Size = New System.Drawing.Size(112, 29)
    Me.GroupBox8.TabIndex = 3
    Me.GroupBox8.TabStop = False
    '
    'rbtDietasAntNo
    '
    Me.rbtDietasAntNo.AutoSize = True
    Me.rbtDietasAntNo.Checked = True
    Me.rbtDietasAntNo.Location = New System.Drawing.Point(50, 8)
    Me.rbtDietasAntNo.Name = "rbtDietasAntNo"
    Me.rbtDietasAntNo.Size = New System.Drawing.Size(48, 20)
    Me.rbtDietasAntNo.TabIndex = 4
    Me.rbtDietasAntNo.TabStop = True
    Me.rbtDietasAntNo.Text = "NO"
    Me.rbtDietasAntNo.UseVisualStyleBackColor = True
    '
    'rbtDietasAntSi
    '
    Me.rbtDietasAntSi.AutoSize = True
    Me.rbtDietasAntSi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.rbtDietasAntSi.Location = New System.Drawing.Point(6, 8)
    Me.rbtDietasAntSi.Name = "rbtDietasAntSi"
    Me.rbtDietasAntSi.Size = New System.Drawing.Size(37, 17)
    Me.rbtDietasAntSi.TabIndex = 3
    Me.rbtDietasAntSi.Text = "SI"
    Me.rbtDietasAntSi.UseVisualStyleBackColor = True
    '
    'GroupBox7
    '
    Me.GroupBox7.Controls.Add(Me.rbtPesoInicialNO)
    Me.GroupBox7.Controls.Add(Me.rbtPesoInicialSI)
    Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox7.Location = New System.Drawing.Point(328, 260)
    Me.GroupBox7.Name = "GroupBox7"
    Me.GroupBox7.Size = New System.Drawing.Size(103, 29)
    Me.GroupBox7.TabIndex = 17
    Me.GroupBox7.TabStop = False
    '
    'rbtPesoInicialNO
    '
    Me.rbtPesoInicialNO.AutoSize = True
    Me.rbtPesoInicialNO.Checked = True
    Me.rbtPesoInicialNO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.rbtPesoInicialNO.Location = New System.Drawing.Point(52, 8)
    Me.rbtPesoInicialNO.Name = "rbtPesoInicialNO"
    Me.rbtPesoInicialNO.Size = New System.Drawing.Size(43, 17)
    Me.rbtPesoInicialNO.TabIndex = 19
    Me.rbtPesoInicialNO.TabStop = True
    Me.rbtPesoInicialNO.Text = "NO"
    Me.rbtPesoInicialNO.UseVisualStyleBackColor = True
    '
    'rbtPesoInicialSI
    '
    Me.rbtPesoInicialSI.AutoSize = True
    Me.rbtPesoInicialSI.Location = New System.Drawing.Point(11, 8)
    Me.rbtPesoInicialSI.Name = "rbtPesoInicialSI"
    Me.rbtPesoInicialSI.Size = New System.Drawing.Size(40, 20)
    Me.rbtPesoInicialSI.TabIndex = 18
    Me.rbtPesoInicialSI.Text = "SI"
    Me.rbtPesoInicialSI.UseVisualStyleBackColor = True
    '
    'GroupBox6
    '
    Me.GroupBox6.Controls.Add(Me.rbtSaisfaccionMasMenos)
    Me.GroupBox6.Controls.Add(Me.rbtSaisfaccionNo)
    Me.GroupBox6.Controls.Add(Me.rbtSaisfaccionSi)
    Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox6.Location = New System.Drawing.Point(328, 215)
    Me.GroupBox6.Name = "GroupBox6"
    Me.GroupBox6.Size = New System.Drawing.Size(235, 29)
    Me.GroupBox6.TabIndex = 13
    Me.GroupBox6.TabStop = False
    '
    'rbtSaisfaccionMasMenos
    '
    Me.rbtSaisfaccionMasMenos.AutoSize = True
    Me.rbtSaisfaccionMasMenos.Location = New System.Drawing.Point(100, 8)
    Me.rbtSaisfaccionMasMenos.Name = "rbtSaisfaccionMasMenos"
    Me.rbtSaisfaccionMasMenos.Size = New System.Drawing.Size(118, 20)
    Me.rbtSaisfaccionMasMenos.TabIndex = 16
    Me.rbtSaisfaccionMasMenos.Text = "Mas o Menos"
    Me.rbtSaisfaccionMasMenos.UseVisualStyleBackColor = True
    '
    'rbtSaisfaccionNo
    '
    Me.rbtSaisfaccionNo.AutoSize = True
    Me.rbtSaisfaccionNo.Checked = True
    Me.rbtSaisfaccionNo.Location = New System.Drawing.Point(52, 8)
    Me.rbtSaisfaccionNo.Name = "rbtSaisfaccionNo"
    Me.rbtSaisfaccionNo.Size = New System.Drawing.Size(48, 20)
    Me.rbtSaisfaccionNo.TabIndex = 15
    Me.rbtSaisfaccionNo.TabStop = True
    Me.rbtSaisfaccionNo.Text = "NO"
    Me.rbtSaisfaccionNo.UseVisualStyleBackColor = True
    '
    'rbtSaisfaccionSi
    '
    Me.rbtSaisfaccionSi.AutoSize = True
    Me.rbtSaisfaccionSi.Location = New System.Drawing.Point(11, 8)
    Me.rbtSaisfaccionSi.Name = "rbtSaisfaccionSi"
    Me.rbtSaisfaccionSi.Size = New System.Drawing.Size(40, 20)
    Me.rbtSaisfaccionSi.TabIndex = 14
    Me.rbtSaisfaccionSi.Text = "SI"
    Me.rbtSaisfaccionSi.UseVisualStyleBackColor = True
    '
    'GroupBox5
    '
    Me.GroupBox5.Controls.Add(Me.RbtPastillasNo)
    Me.GroupBox5.Controls.Add(Me.RbtPastillasSi)
    Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox5.Location = New System.Drawing.Point(141, 155)
    Me.GroupBox5.Name = "GroupBox5"
    Me.GroupBox5.Size = New System.Drawing.Size(109, 29)
    Me.GroupBox5.TabIndex = 9
    Me.GroupBox5.TabStop = False
    '
    'RbtPastillasNo
    '
    Me.RbtPastillasNo.AutoSize = True
    Me.RbtPastillasNo.Checked = True
    Me.RbtPastillasNo.Location = New System.Drawing.Point(51, 8)
    Me.RbtPastillasNo.Name = "RbtPastillasNo"
    Me.RbtPastillasNo.Size = New System.Drawing.Size(48, 20)
    Me.RbtPastillasNo.TabIndex = 11
    Me.RbtPastillasNo.TabStop = True
    Me.RbtPastillasNo.Text = "NO"
    Me.RbtPastillasNo.UseVisualStyleBackColor = True
    '
    'RbtPastillasSi
    '
    Me.RbtPastillasSi.AutoSize = True
    Me.RbtPastillasSi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RbtPastillasSi.Location = New System.Drawing.Point(5, 8)
    Me.RbtPastillasSi.Name = "RbtPastillasSi"
    Me.RbtPastillasSi.Size = New System.Drawing.Size(40, 20)
    Me.RbtPastillasSi.TabIndex = 10
    Me.RbtPastillasSi.Text = "SI"
    Me.RbtPastillasSi.UseVisualStyleBackColor = True
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.RbtCateringNo)
    Me.GroupBox1.Controls.Add(Me.RbtCateringSi)
    Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox1.Location = New System.Drawing.Point(141, 102)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(109, 29)
    Me.GroupBox1.TabIndex = 5
    Me.GroupBox1.TabStop = False
    '
    'RbtCateringNo
    '
    Me.RbtCateringNo.AutoSize = True
    Me.RbtCateringNo.Checked = True
    Me.RbtCateringNo.Location = New System.Drawing.Point(51, 8)
    Me.RbtCateringNo.Name = "RbtCateringNo"
    Me.RbtCateringNo.Size = New System.Drawing.Size(48, 20)
    Me.RbtCateringNo.TabIndex = 7
    Me.RbtCateringNo.TabStop = True
    Me.RbtCateringNo.Text = "NO"
    Me.RbtCateringNo.UseVisualStyleBackColor = True
    '
    'RbtCateringSi
    '
    Me.RbtCateringSi.AutoSize = True
    Me.RbtCateringSi.Location = New System.Drawing.Point(11, 8)
    Me.RbtCateringSi.Name = "RbtCateringSi"
    Me.RbtCateringSi.Size = New System.Drawing.Size(40, 20)
    Me.RbtCateringSi.TabIndex = 6
    Me.RbtCateringSi.Text = "SI"
    Me.RbtCateringSi.UseVisualStyleBackColor = True
    '
    'ComplicacionesCuadroDeTexto
    '
    Me.ComplicacionesCuadroDeTexto.EsUnicoCampo = ""
    Me.ComplicacionesCuadroDeTexto.EsUnicoCampoID = ""
    Me.ComplicacionesCuadroDeTexto.EsUnicoID = 0
    Me.ComplicacionesCuadroDeTexto.EsUnicoTabla = ""
    Me.ComplicacionesCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ComplicacionesCuadroDeTexto.Location = New System.Drawing.Point(12, 323)
    Me.ComplicacionesCuadroDeTexto.MaxLength = 250
    Me.ComplicacionesCuadroDeTexto.Minimo = 0
    Me.ComplicacionesCuadroDeTexto.Modificado = False
    Me.ComplicacionesCuadroDeTexto.Multiline = True
    Me.ComplicacionesCuadroDeTexto.Name = "ComplicacionesCuadroDeTexto"
    Me.ComplicacionesCuadroDeTexto.Numerico_EsNumerico = False
    Me.ComplicacionesCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.ComplicacionesCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.ComplicacionesCuadroDeTexto.Obligatorio = False
    Me.ComplicacionesCuadroDeTexto.ParametroID = 0
    Me.ComplicacionesCuadroDeTexto.Size = New System.Drawing.Size(585, 45)
    Me.ComplicacionesCuadroDeTexto.TabIndex = 20
    Me.ComplicacionesCuadroDeTexto.ValorMaximo = 0R
    Me.ComplicacionesCuadroDeTexto.ValorMinimo = 0R
    '
    'Label14
    '
    Me.Label14.AutoSize = True
    Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label14.Location = New System.Drawing.Point(110, 273)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(204, 16)
    Me.Label14.TabIndex = 1000000037
    Me.Label14.Text = "RECUPERO PESO INICIAL ?"
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label13.Location = New System.Drawing.Point(30, 307)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(268, 16)
    Me.Label13.TabIndex = 1000000035
    Me.Label13.Text = "COMPLICACIONES PRESENTADAS ?"
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label12.Location = New System.Drawing.Point(17, 228)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(298, 16)
    Me.Label12.TabIndex = 1000000032
    Me.Label12.Text = "LOGRO LOS RESULTADOS DESEADOS ?"
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label11.Location = New System.Drawing.Point(17, 164)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(124, 16)
    Me.Label11.TabIndex = 1000000030
    Me.Label11.Text = "CON PASTILLAS"
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label10.Location = New System.Drawing.Point(17, 115)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(121, 16)
    Me.Label10.TabIndex = 1000000028
    Me.Label10.Text = "CON CATERING"
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.Location = New System.Drawing.Point(6, 16)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(395, 16)
    Me.Label8.TabIndex = 1000000027
    Me.Label8.Text = "¿DESDE CUANDO TIENE PROBLEMAS CON SU PESO?"
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label9.Location = New System.Drawing.Point(8, 69)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(317, 16)
    Me.Label9.TabIndex = 1000000026
    Me.Label9.Text = "¿HA REALIZADO DIETA ANTERIORMENTE?"
    '
    'ObservacionCuadroDeTexto
    '
    Me.ObservacionCuadroDeTexto.EsUnicoCampo = ""
    Me.ObservacionCuadroDeTexto.EsUnicoCampoID = ""
    Me.ObservacionCuadroDeTexto.EsUnicoID = 0
    Me.ObservacionCuadroDeTexto.EsUnicoTabla = ""
    Me.ObservacionCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ObservacionCuadroDeTexto.Location = New System.Drawing.Point(11, 35)
    Me.ObservacionCuadroDeTexto.MaxLength = 250
    Me.ObservacionCuadroDeTexto.Minimo = 0
    Me.ObservacionCuadroDeTexto.Modificado = False
    Me.ObservacionCuadroDeTexto.Name = "ObservacionCuadroDeTexto"
    Me.ObservacionCuadroDeTexto.Numerico_EsNumerico = False
    Me.ObservacionCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.ObservacionCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.ObservacionCuadroDeTexto.Obligatorio = False
    Me.ObservacionCuadroDeTexto.ParametroID = 0
    Me.ObservacionCuadroDeTexto.Size = New System.Drawing.Size(587, 22)
    Me.ObservacionCuadroDeTexto.TabIndex = 1
    Me.ObservacionCuadroDeTexto.ValorMaximo = 0R
    Me.ObservacionCuadroDeTexto.ValorMinimo = 0R
    '
    'GroupBox2
    '
    Me.GroupBox2.BackColor = System.Drawing.Color.Coral
    Me.GroupBox2.Controls.Add(Me.NacimientoDateTimePicker)
    Me.GroupBox2.Controls.Add(Me.txtAño)
    Me.GroupBox2.Controls.Add(Me.txtMes)
    Me.GroupBox2.Controls.Add(Me.txtDia)
    Me.GroupBox2.Controls.Add(Me.EdadCuadroDeTexto)
    Me.GroupBox2.Controls.Add(Me.Label38)
    Me.GroupBox2.Controls.Add(Me.Button1)
    Me.GroupBox2.Controls.Add(Me.Label7)
    Me.GroupBox2.Controls.Add(Me.CorreoCuadroDeTexto)
    Me.GroupBox2.Controls.Add(Me.grpSexo)
    Me.GroupBox2.Controls.Add(Me.Label5)
    Me.GroupBox2.Controls.Add(Me.Label4)
    Me.GroupBox2.Controls.Add(Me.cboReferencia)
    Me.GroupBox2.Controls.Add(Me.CelCuadroDeTexto)
    Me.GroupBox2.Controls.Add(Me.Label6)
    Me.GroupBox2.Controls.Add(Me.Label2)
    Me.GroupBox2.Controls.Add(Me.ApellidosCuadroDeTexto)
    Me.GroupBox2.Controls.Add(Me.Label1)
    Me.GroupBox2.Controls.Add(Me.NombreCuadroDeTexto)
    Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox2.Location = New System.Drawing.Point(25, 34)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(606, 200)
    Me.GroupBox2.TabIndex = 0
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "DATOS PERSONALES"
    '
    'NacimientoDateTimePicker
    '
    Me.NacimientoDateTimePicker.CustomFormat = "dd/MM/yyyy"
    Me.NacimientoDateTimePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.NacimientoDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.NacimientoDateTimePicker.Location = New System.Drawing.Point(309, 108)
    Me.NacimientoDateTimePicker.Name = "NacimientoDateTimePicker"
    Me.NacimientoDateTimePicker.Size = New System.Drawing.Size(122, 22)
    Me.NacimientoDateTimePicker.TabIndex = 10
    '
    'txtAño
    '
    Me.txtAño.EsUnicoCampo = ""
    Me.txtAño.EsUnicoCampoID = ""
    Me.txtAño.EsUnicoID = 0
    Me.txtAño.EsUnicoTabla = ""
    Me.txtAño.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtAño.Location = New System.Drawing.Point(237, 108)
    Me.txtAño.MaxLength = 100
    Me.txtAño.Minimo = 0
    Me.txtAño.Modificado = False
    Me.txtAño.Name = "txtAño"
    Me.txtAño.Numerico_EsNumerico = False
    Me.txtAño.Numerico_NumeroDecimales = 0
    Me.txtAño.Numerico_SeparadorMiles = False
    Me.txtAño.Obligatorio = True
    Me.txtAño.ParametroID = 0
    Me.txtAño.Size = New System.Drawing.Size(50, 22)
    Me.txtAño.TabIndex = 9
    Me.txtAño.Text = "1999"
    Me.txtAño.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.txtAño.ValorMaximo = 0R
    Me.txtAño.ValorMinimo = 0R
    '
    'txtMes
    '
    Me.txtMes.EsUnicoCampo = ""
    Me.txtMes.EsUnicoCampoID = ""
    Me.txtMes.EsUnicoID = 0
    Me.txtMes.EsUnicoTabla = ""
    Me.txtMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtMes.Location = New System.Drawing.Point(184, 108)
    Me.txtMes.MaxLength = 100
    Me.txtMes.Minimo = 0
    Me.txtMes.Modificado = False
    Me.txtMes.Name = "txtMes"
    Me.txtMes.Numerico_EsNumerico = False
    Me.txtMes.Numerico_NumeroDecimales = 0
    Me.txtMes.Numerico_SeparadorMiles = False
    Me.txtMes.Obligatorio = True
    Me.txtMes.ParametroID = 0
    Me.txtMes.Size = New System.Drawing.Size(41, 22)
    Me.txtMes.TabIndex = 8
    Me.txtMes.Text = "01"
    Me.txtMes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.txtMes.ValorMaximo = 0R
    Me.txtMes.ValorMinimo = 0R
    '
    'txtDia
    '
    Me.txtDia.EsUnicoCampo = ""
    Me.txtDia.EsUnicoCampoID = ""
    Me.txtDia.EsUnicoID = 0
    Me.txtDia.EsUnicoTabla = ""
    Me.txtDia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtDia.Location = New System.Drawing.Point(129, 108)
    Me.txtDia.MaxLength = 100
    Me.txtDia.Minimo = 0
    Me.txtDia.Modificado = False
    Me.txtDia.Name = "txtDia"
    Me.txtDia.Numerico_EsNumerico = False
    Me.txtDia.Numerico_NumeroDecimales = 0
    Me.txtDia.Numerico_SeparadorMiles = False
    Me.txtDia.Obligatorio = True
    Me.txtDia.ParametroID = 0
    Me.txtDia.Size = New System.Drawing.Size(45, 22)
    Me.txtDia.TabIndex = 7
    Me.txtDia.Text = "01"
    Me.txtDia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.txtDia.ValorMaximo = 0R
    Me.txtDia.ValorMinimo = 0R
    '
    'EdadCuadroDeTexto
    '
    Me.EdadCuadroDeTexto.Enabled = False
    Me.EdadCuadroDeTexto.EsUnicoCampo = ""
    Me.EdadCuadroDeTexto.EsUnicoCampoID = ""
    Me.EdadCuadroDeTexto.EsUnicoID = 0
    Me.EdadCuadroDeTexto.EsUnicoTabla = ""
    Me.EdadCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.EdadCuadroDeTexto.Location = New System.Drawing.Point(527, 39)
    Me.EdadCuadroDeTexto.MaxLength = 100
    Me.EdadCuadroDeTexto.Minimo = 0
    Me.EdadCuadroDeTexto.Modificado = False
    Me.EdadCuadroDeTexto.Name = "EdadCuadroDeTexto"
    Me.EdadCuadroDeTexto.Numerico_EsNumerico = False
    Me.EdadCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.EdadCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.EdadCuadroDeTexto.Obligatorio = True
    Me.EdadCuadroDeTexto.ParametroID = 0
    Me.EdadCuadroDeTexto.Size = New System.Drawing.Size(57, 22)
    Me.EdadCuadroDeTexto.TabIndex = 1000000038
    Me.EdadCuadroDeTexto.ValorMaximo = 0R
    Me.EdadCuadroDeTexto.ValorMinimo = 0R
    '
    'Label38
    '
    Me.Label38.AutoSize = True
    Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label38.Location = New System.Drawing.Point(528, 23)
    Me.Label38.Name = "Label38"
    Me.Label38.Size = New System.Drawing.Size(54, 16)
    Me.Label38.TabIndex = 1000000037
    Me.Label38.Text = "EDAD:"
    '
    'Button1
    '
    Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Button1.Image = My.Resources.Resources.Insertar
    Me.Button1.Location = New System.Drawing.Point(416, 161)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(30, 24)
    Me.Button1.TabIndex = 13
    Me.Button1.UseVisualStyleBackColor = True
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.Location = New System.Drawing.Point(45, 139)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(76, 16)
    Me.Label7.TabIndex = 1000000036
    Me.Label7.Text = "CORREO:"
    '
    'CorreoCuadroDeTexto
    '
    Me.CorreoCuadroDeTexto.EsUnicoCampo = ""
    Me.CorreoCuadroDeTexto.EsUnicoCampoID = ""
    Me.CorreoCuadroDeTexto.EsUnicoID = 0
    Me.CorreoCuadroDeTexto.EsUnicoTabla = ""
    Me.CorreoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CorreoCuadroDeTexto.Location = New System.Drawing.Point(129, 136)
    Me.CorreoCuadroDeTexto.MaxLength = 100
    Me.CorreoCuadroDeTexto.Minimo = 0
    Me.CorreoCuadroDeTexto.Modificado = False
    Me.CorreoCuadroDeTexto.Name = "CorreoCuadroDeTexto"
    Me.CorreoCuadroDeTexto.Numerico_EsNumerico = False
    Me.CorreoCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.CorreoCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.CorreoCuadroDeTexto.Obligatorio = False
    Me.CorreoCuadroDeTexto.ParametroID = 0
    Me.CorreoCuadroDeTexto.Size = New System.Drawing.Size(366, 22)
    Me.CorreoCuadroDeTexto.TabIndex = 11
    Me.CorreoCuadroDeTexto.ValorMaximo = 0R
    Me.CorreoCuadroDeTexto.ValorMinimo = 0R
    '
    'grpSexo
    '
    Me.grpSexo.Controls.Add(Me.rdbF)
    Me.grpSexo.Controls.Add(Me.rdbM)
    Me.grpSexo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.grpSexo.Location = New System.Drawing.Point(527, 108)
    Me.grpSexo.Name = "grpSexo"
    Me.grpSexo.Size = New System.Drawing.Size(55, 65)
    Me.grpSexo.TabIndex = 14
    Me.grpSexo.TabStop = False
    Me.grpSexo.Text = "Sexo"
    '
    'rdbF
    '
    Me.rdbF.AutoSize = True
    Me.rdbF.Location = New System.Drawing.Point(15, 42)
    Me.rdbF.Name = "rdbF"
    Me.rdbF.Size = New System.Drawing.Size(34, 20)
    Me.rdbF.TabIndex = 16
    Me.rdbF.TabStop = True
    Me.rdbF.Text = "F"
    Me.rdbF.UseVisualStyleBackColor = True
    '
    'rdbM
    '
    Me.rdbM.AutoSize = True
    Me.rdbM.Location = New System.Drawing.Point(15, 19)
    Me.rdbM.Name = "rdbM"
    Me.rdbM.Size = New System.Drawing.Size(37, 20)
    Me.rdbM.TabIndex = 15
    Me.rdbM.TabStop = True
    Me.rdbM.Text = "M"
    Me.rdbM.UseVisualStyleBackColor = True
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.Location = New System.Drawing.Point(17, 169)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(221, 16)
    Me.Label5.TabIndex = 1000000034
    Me.Label5.Text = "¿COMO CONOCIO NORROVEX?:"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.Location = New System.Drawing.Point(81, 84)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(40, 16)
    Me.Label4.TabIndex = 1000000031
    Me.Label4.Text = "CEL:"
    '
    'cboReferencia
    '
    Me.cboReferencia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
    Me.cboReferencia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboReferencia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboReferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cboReferencia.FormattingEnabled = True
    Me.cboReferencia.Location = New System.Drawing.Point(239, 162)
    Me.cboReferencia.MaxDropDownItems = 5
    Me.cboReferencia.Name = "cboReferencia"
    Me.cboReferencia.Size = New System.Drawing.Size(171, 24)
    Me.cboReferencia.TabIndex = 12
    '
    'CelCuadroDeTexto
    '
    Me.CelCuadroDeTexto.EsUnicoCampo = ""
    Me.CelCuadroDeTexto.EsUnicoCampoID = ""
    Me.CelCuadroDeTexto.EsUnicoID = 0
    Me.CelCuadroDeTexto.EsUnicoTabla = ""
    Me.CelCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CelCuadroDeTexto.Location = New System.Drawing.Point(129, 81)
    Me.CelCuadroDeTexto.MaxLength = 50
    Me.CelCuadroDeTexto.Minimo = 0
    Me.CelCuadroDeTexto.Modificado = False
    Me.CelCuadroDeTexto.Name = "CelCuadroDeTexto"
    Me.CelCuadroDeTexto.Numerico_EsNumerico = False
    Me.CelCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.CelCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.CelCuadroDeTexto.Obligatorio = False
    Me.CelCuadroDeTexto.ParametroID = 0
    Me.CelCuadroDeTexto.Size = New System.Drawing.Size(366, 22)
    Me.CelCuadroDeTexto.TabIndex = 6
    Me.CelCuadroDeTexto.ValorMaximo = 0R
    Me.CelCuadroDeTexto.ValorMinimo = 0R
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.Location = New System.Drawing.Point(20, 114)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(101, 16)
    Me.Label6.TabIndex = 1000000029
    Me.Label6.Text = "FECHA NAC.:"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(27, 54)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(94, 16)
    Me.Label2.TabIndex = 1000000027
    Me.Label2.Text = "APELLIDOS:"
    '
    'ApellidosCuadroDeTexto
    '
    Me.ApellidosCuadroDeTexto.Enabled = False
    Me.ApellidosCuadroDeTexto.EsUnicoCampo = ""
    Me.ApellidosCuadroDeTexto.EsUnicoCampoID = ""
    Me.ApellidosCuadroDeTexto.EsUnicoID = 0
    Me.ApellidosCuadroDeTexto.EsUnicoTabla = ""
    Me.ApellidosCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ApellidosCuadroDeTexto.Location = New System.Drawing.Point(129, 51)
    Me.ApellidosCuadroDeTexto.MaxLength = 100
    Me.ApellidosCuadroDeTexto.Minimo = 0
    Me.ApellidosCuadroDeTexto.Modificado = False
    Me.ApellidosCuadroDeTexto.Name = "ApellidosCuadroDeTexto"
    Me.ApellidosCuadroDeTexto.Numerico_EsNumerico = False
    Me.ApellidosCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.ApellidosCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.ApellidosCuadroDeTexto.Obligatorio = False
    Me.ApellidosCuadroDeTexto.ParametroID = 0
    Me.ApellidosCuadroDeTexto.Size = New System.Drawing.Size(366, 22)
    Me.ApellidosCuadroDeTexto.TabIndex = 5
    Me.ApellidosCuadroDeTexto.ValorMaximo = 0R
    Me.ApellidosCuadroDeTexto.ValorMinimo = 0R
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(44, 23)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(77, 16)
    Me.Label1.TabIndex = 1000000025
    Me.Label1.Text = "NOMBRE:"
    '
    'NombreCuadroDeTexto
    '
    Me.NombreCuadroDeTexto.Enabled = False
    Me.NombreCuadroDeTexto.EsUnicoCampo = ""
    Me.NombreCuadroDeTexto.EsUnicoCampoID = ""
    Me.NombreCuadroDeTexto.EsUnicoID = 0
    Me.NombreCuadroDeTexto.EsUnicoTabla = ""
    Me.NombreCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.NombreCuadroDeTexto.Location = New System.Drawing.Point(129, 20)
    Me.NombreCuadroDeTexto.MaxLength = 100
    Me.NombreCuadroDeTexto.Minimo = 0
    Me.NombreCuadroDeTexto.Modificado = False
    Me.NombreCuadroDeTexto.Name = "NombreCuadroDeTexto"
    Me.NombreCuadroDeTexto.Numerico_EsNumerico = False
    Me.NombreCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.NombreCuadroDeTexto.Numerico_SeparadorMiles = False
    Me.NombreCuadroDeTexto.Obligatorio = True
    Me.NombreCuadroDeTexto.ParametroID = 0
    Me.NombreCuadroDeTexto.Size = New System.Drawing.Size(366, 22)
    Me.NombreCuadroDeTexto.TabIndex = 4
    Me.NombreCuadroDeTexto.ValorMaximo = 0R
    Me.NombreCuadroDeTexto.ValorMinimo = 0R
    '
    'ConsultaDateTimePicker
    '
    Me.ConsultaDateTimePicker.CustomFormat = "dd/MM/yyyy HH:mm"
    Me.ConsultaDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.ConsultaDateTimePicker.Location = New System.Drawing.Point(117, 10)
    Me.ConsultaDateTimePicker.Name = "ConsultaDateTimePicker"
    Me.ConsultaDateTimePicker.Size = New System.Drawing.Size(138, 20)
    Me.ConsultaDateTimePicker.TabIndex = 1
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(27, 12)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(84, 13)
    Me.Label3.TabIndex = 1000000009
    Me.Label3.Text = "Fecha Consulta:"
    '
    'TabControl1
    '
    Me.TabControl1.Controls.Add(Me.TabPage1)
    Me.TabControl1.Controls.Add(Me.TabPage3)
    Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TabControl1.ImageList = Me.ImageList1
    Me.TabControl1.Location = New System.Drawing.Point(0, 39)
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.SelectedIndex = 0
    Me.TabControl1.Size = New System.Drawing.Size(1307, 672)
    Me.TabControl1.TabIndex = 1000000024
    '
    'ImageList1
    '
    Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
    Me.ImageList1.Images.SetKeyName(0, "icinf3.png")
    Me.ImageList1.Images.SetKeyName(1, "informacion.jpg")
    Me.ImageList1.Images.SetKeyName(2, "informacion2.png")
    Me.ImageList1.Images.SetKeyName(3, "informacion22.png")
    '
    'Button2
    '
    Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
    Me.Button2.Location = New System.Drawing.Point(386, 0)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(89, 41)
    Me.Button2.TabIndex = 1000000025
    Me.Button2.Text = "&Guardar"
    Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.Button2.UseVisualStyleBackColor = True
    '
    'Button3
    '
    Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
    Me.Button3.Location = New System.Drawing.Point(866, -2)
    Me.Button3.Name = "Button3"
    Me.Button3.Size = New System.Drawing.Size(83, 41)
    Me.Button3.TabIndex = 1000000026
    Me.Button3.Text = "&Salir"
    Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.Button3.UseVisualStyleBackColor = True
    '
    'frmEntParaClientes_NT
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.AutoScroll = True
    Me.AutoScrollMargin = New System.Drawing.Size(5, 5)
    Me.ClientSize = New System.Drawing.Size(1307, 711)
    Me.Controls.Add(Me.Button3)
    Me.Controls.Add(Me.Button2)
    Me.Controls.Add(Me.TabControl1)
    Me.Controls.Add(Me.btnNutricion)
    Me.KeyPreview = True
    Me.Name = "frmEntParaClientes_NT"
    Me.Text = "frmEntClientes_NT"
    Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    Me.Controls.SetChildIndex(Me.btnNutricion, 0)
    Me.Controls.SetChildIndex(Me.TabControl1, 0)
    Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
    Me.Controls.SetChildIndex(Me.Button2, 0)
    Me.Controls.SetChildIndex(Me.Button3, 0)
    Me.TabPage3.ResumeLayout(False)
    Me.TabPage3.PerformLayout()
    Me.GroupBox15.ResumeLayout(False)
    Me.GroupBox15.PerformLayout()
    Me.GroupBox11.ResumeLayout(False)
    Me.GroupBox11.PerformLayout()
    Me.GroupBox10.ResumeLayout(False)
    Me.GroupBox10.PerformLayout()
    Me.GroupBox9.ResumeLayout(False)
    Me.GroupBox9.PerformLayout()
    Me.GroupBox14.ResumeLayout(False)
    Me.GroupBox14.PerformLayout()
    Me.GroupBox12.ResumeLayout(False)
    Me.GroupBox12.PerformLayout()
    Me.GroupBox13.ResumeLayout(False)
    Me.GroupBox13.PerformLayout()
    Me.TabPage1.ResumeLayout(False)
    Me.TabPage1.PerformLayout()
    Me.GroupBox4.ResumeLayout(False)
    Me.GroupBox4.PerformLayout()
    Me.grpUltimoCheck.ResumeLayout(False)
    Me.grpUltimoCheck.PerformLayout()
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox3.PerformLayout()
    Me.GroupBox8.ResumeLayout(False)
    Me.GroupBox8.PerformLayout()
    Me.GroupBox7.ResumeLayout(False)
    Me.GroupBox7.PerformLayout()
    Me.GroupBox6.ResumeLayout(False)
    Me.GroupBox6.PerformLayout()
    Me.GroupBox5.ResumeLayout(False)
    Me.GroupBox5.PerformLayout()
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.grpSexo.ResumeLayout(False)
    Me.grpSexo.PerformLayout()
    Me.TabControl1.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
End Class
