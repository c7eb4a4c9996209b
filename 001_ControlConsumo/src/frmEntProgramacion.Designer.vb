<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntProgramacion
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
        Dim FechaLabel As System.Windows.Forms.Label
        Dim EstadoLabel As System.Windows.Forms.Label
        Dim ObservacionesLabel As System.Windows.Forms.Label
        Dim PacienteIDLabel As System.Windows.Forms.Label
        Dim PersonalProgramoIDLabel As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntProgramacion))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dtpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.cboEstado = New System.Windows.Forms.ComboBox()
        Me.ObservacionesCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.MeseroIDComboBox = New System.Windows.Forms.ComboBox()
        Me.PersonalProgramoIDComboSYBEMEX = New ControlConsumo.ComboSYBEMEX()
        Me.butPacientes = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.tsProcedimientos = New System.Windows.Forms.ToolStrip()
        Me.tsbProcedimientosInsertar = New System.Windows.Forms.ToolStripButton()
        Me.tsbProcedimientosModificar = New System.Windows.Forms.ToolStripButton()
        Me.tsbProcedimientosVer = New System.Windows.Forms.ToolStripButton()
        Me.tsbProcedimientosEliminar = New System.Windows.Forms.ToolStripButton()
        Me.dgvProgramacion = New System.Windows.Forms.DataGridView()
        Me.dtpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.BtnBuscar = New System.Windows.Forms.Button()
        Me.MesaIDComboBox = New System.Windows.Forms.ComboBox()
        Me.MesaReservaLabel = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cboCliente = New System.Windows.Forms.ComboBox()
        FechaLabel = New System.Windows.Forms.Label()
        EstadoLabel = New System.Windows.Forms.Label()
        ObservacionesLabel = New System.Windows.Forms.Label()
        PacienteIDLabel = New System.Windows.Forms.Label()
        PersonalProgramoIDLabel = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.tsProcedimientos.SuspendLayout()
        CType(Me.dgvProgramacion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FechaLabel
        '
        FechaLabel.AutoSize = True
        FechaLabel.Location = New System.Drawing.Point(66, 59)
        FechaLabel.Name = "FechaLabel"
        FechaLabel.Size = New System.Drawing.Size(45, 13)
        FechaLabel.TabIndex = 1000000002
        FechaLabel.Text = "Fechas:"
        '
        'EstadoLabel
        '
        EstadoLabel.AutoSize = True
        EstadoLabel.Location = New System.Drawing.Point(67, 22)
        EstadoLabel.Name = "EstadoLabel"
        EstadoLabel.Size = New System.Drawing.Size(43, 13)
        EstadoLabel.TabIndex = 1000000004
        EstadoLabel.Text = "Estado:"
        '
        'ObservacionesLabel
        '
        ObservacionesLabel.AutoSize = True
        ObservacionesLabel.Location = New System.Drawing.Point(29, 134)
        ObservacionesLabel.Name = "ObservacionesLabel"
        ObservacionesLabel.Size = New System.Drawing.Size(81, 13)
        ObservacionesLabel.TabIndex = 1000000008
        ObservacionesLabel.Text = "Observaciones:"
        '
        'PacienteIDLabel
        '
        PacienteIDLabel.AutoSize = True
        PacienteIDLabel.Location = New System.Drawing.Point(68, 102)
        PacienteIDLabel.Name = "PacienteIDLabel"
        PacienteIDLabel.Size = New System.Drawing.Size(42, 13)
        PacienteIDLabel.TabIndex = 1000000012
        PacienteIDLabel.Text = "Cliente:"
        '
        'PersonalProgramoIDLabel
        '
        PersonalProgramoIDLabel.AutoSize = True
        PersonalProgramoIDLabel.Location = New System.Drawing.Point(11, 48)
        PersonalProgramoIDLabel.Name = "PersonalProgramoIDLabel"
        PersonalProgramoIDLabel.Size = New System.Drawing.Size(99, 13)
        PersonalProgramoIDLabel.TabIndex = 1000000016
        PersonalProgramoIDLabel.Text = "Personal Programo:"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Location = New System.Drawing.Point(16, 75)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(94, 13)
        Label6.TabIndex = 1000000045
        Label6.Text = "Personal Reserva:"
        '
        'dtpFechaIni
        '
        Me.dtpFechaIni.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.dtpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaIni.Location = New System.Drawing.Point(120, 54)
        Me.dtpFechaIni.Name = "dtpFechaIni"
        Me.dtpFechaIni.Size = New System.Drawing.Size(133, 20)
        Me.dtpFechaIni.TabIndex = 1
        '
        'cboEstado
        '
        Me.cboEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEstado.FormattingEnabled = True
        Me.cboEstado.Location = New System.Drawing.Point(119, 18)
        Me.cboEstado.Name = "cboEstado"
        Me.cboEstado.Size = New System.Drawing.Size(200, 21)
        Me.cboEstado.TabIndex = 3
        '
        'ObservacionesCuadroDeTexto
        '
        Me.ObservacionesCuadroDeTexto.EsUnicoCampo = ""
        Me.ObservacionesCuadroDeTexto.EsUnicoCampoID = ""
        Me.ObservacionesCuadroDeTexto.EsUnicoID = 0
        Me.ObservacionesCuadroDeTexto.EsUnicoTabla = ""
        Me.ObservacionesCuadroDeTexto.Location = New System.Drawing.Point(119, 131)
        Me.ObservacionesCuadroDeTexto.Minimo = 0
        Me.ObservacionesCuadroDeTexto.Modificado = False
        Me.ObservacionesCuadroDeTexto.Multiline = True
        Me.ObservacionesCuadroDeTexto.Name = "ObservacionesCuadroDeTexto"
        Me.ObservacionesCuadroDeTexto.Numerico_EsNumerico = False
        Me.ObservacionesCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.ObservacionesCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ObservacionesCuadroDeTexto.Obligatorio = False
        Me.ObservacionesCuadroDeTexto.ParametroID = 0
        Me.ObservacionesCuadroDeTexto.Size = New System.Drawing.Size(358, 63)
        Me.ObservacionesCuadroDeTexto.TabIndex = 10
        Me.ObservacionesCuadroDeTexto.ValorMaximo = 0R
        Me.ObservacionesCuadroDeTexto.ValorMinimo = 0R
        '
        'MeseroIDComboBox
        '
        Me.MeseroIDComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MeseroIDComboBox.FormattingEnabled = True
        Me.MeseroIDComboBox.Location = New System.Drawing.Point(120, 72)
        Me.MeseroIDComboBox.Name = "MeseroIDComboBox"
        Me.MeseroIDComboBox.Size = New System.Drawing.Size(201, 21)
        Me.MeseroIDComboBox.TabIndex = 1000000011
        '
        'PersonalProgramoIDComboSYBEMEX
        '
        Me.PersonalProgramoIDComboSYBEMEX.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.PersonalProgramoIDComboSYBEMEX.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PersonalProgramoIDComboSYBEMEX.Enabled = False
        Me.PersonalProgramoIDComboSYBEMEX.FormattingEnabled = True
        Me.PersonalProgramoIDComboSYBEMEX.Location = New System.Drawing.Point(119, 45)
        Me.PersonalProgramoIDComboSYBEMEX.Name = "PersonalProgramoIDComboSYBEMEX"
        Me.PersonalProgramoIDComboSYBEMEX.Size = New System.Drawing.Size(200, 21)
        Me.PersonalProgramoIDComboSYBEMEX.TabIndex = 4
        '
        'butPacientes
        '
        Me.butPacientes.Image = My.Resources.Resources.Insertar
        Me.butPacientes.Location = New System.Drawing.Point(336, 95)
        Me.butPacientes.Margin = New System.Windows.Forms.Padding(2)
        Me.butPacientes.Name = "butPacientes"
        Me.butPacientes.Size = New System.Drawing.Size(28, 26)
        Me.butPacientes.TabIndex = 7
        Me.butPacientes.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 282)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(507, 177)
        Me.TabControl1.TabIndex = 1000000026
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tsProcedimientos)
        Me.TabPage1.Controls.Add(Me.dgvProgramacion)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(499, 151)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Servicios"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tsProcedimientos
        '
        Me.tsProcedimientos.Dock = System.Windows.Forms.DockStyle.Right
        Me.tsProcedimientos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbProcedimientosInsertar, Me.tsbProcedimientosModificar, Me.tsbProcedimientosVer, Me.tsbProcedimientosEliminar})
        Me.tsProcedimientos.Location = New System.Drawing.Point(472, 3)
        Me.tsProcedimientos.Name = "tsProcedimientos"
        Me.tsProcedimientos.Size = New System.Drawing.Size(24, 145)
        Me.tsProcedimientos.TabIndex = 14
        Me.tsProcedimientos.Text = "ToolStrip1"
        '
        'tsbProcedimientosInsertar
        '
        Me.tsbProcedimientosInsertar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbProcedimientosInsertar.Image = CType(resources.GetObject("tsbProcedimientosInsertar.Image"), System.Drawing.Image)
        Me.tsbProcedimientosInsertar.Name = "tsbProcedimientosInsertar"
        Me.tsbProcedimientosInsertar.RightToLeftAutoMirrorImage = True
        Me.tsbProcedimientosInsertar.Size = New System.Drawing.Size(21, 20)
        Me.tsbProcedimientosInsertar.Text = "Insertar"
        Me.tsbProcedimientosInsertar.ToolTipText = "Nuevo"
        '
        'tsbProcedimientosModificar
        '
        Me.tsbProcedimientosModificar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbProcedimientosModificar.Image = CType(resources.GetObject("tsbProcedimientosModificar.Image"), System.Drawing.Image)
        Me.tsbProcedimientosModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProcedimientosModificar.Name = "tsbProcedimientosModificar"
        Me.tsbProcedimientosModificar.Size = New System.Drawing.Size(21, 20)
        Me.tsbProcedimientosModificar.Text = "Modificar"
        Me.tsbProcedimientosModificar.ToolTipText = "Modificar"
        '
        'tsbProcedimientosVer
        '
        Me.tsbProcedimientosVer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbProcedimientosVer.Image = CType(resources.GetObject("tsbProcedimientosVer.Image"), System.Drawing.Image)
        Me.tsbProcedimientosVer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProcedimientosVer.Name = "tsbProcedimientosVer"
        Me.tsbProcedimientosVer.Size = New System.Drawing.Size(21, 20)
        Me.tsbProcedimientosVer.Text = "Ver"
        Me.tsbProcedimientosVer.Visible = False
        '
        'tsbProcedimientosEliminar
        '
        Me.tsbProcedimientosEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbProcedimientosEliminar.Image = CType(resources.GetObject("tsbProcedimientosEliminar.Image"), System.Drawing.Image)
        Me.tsbProcedimientosEliminar.Name = "tsbProcedimientosEliminar"
        Me.tsbProcedimientosEliminar.RightToLeftAutoMirrorImage = True
        Me.tsbProcedimientosEliminar.Size = New System.Drawing.Size(21, 20)
        Me.tsbProcedimientosEliminar.Text = "Eliminar"
        Me.tsbProcedimientosEliminar.ToolTipText = "Eliminar"
        '
        'dgvProgramacion
        '
        Me.dgvProgramacion.AllowUserToAddRows = False
        Me.dgvProgramacion.AllowUserToDeleteRows = False
        Me.dgvProgramacion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProgramacion.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProgramacion.Location = New System.Drawing.Point(3, 3)
        Me.dgvProgramacion.Name = "dgvProgramacion"
        Me.dgvProgramacion.ReadOnly = True
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.dgvProgramacion.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvProgramacion.RowTemplate.Height = 24
        Me.dgvProgramacion.Size = New System.Drawing.Size(466, 145)
        Me.dgvProgramacion.TabIndex = 13
        Me.dgvProgramacion.Visible = False
        '
        'dtpFechaFin
        '
        Me.dtpFechaFin.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.dtpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaFin.Location = New System.Drawing.Point(275, 53)
        Me.dtpFechaFin.Name = "dtpFechaFin"
        Me.dtpFechaFin.Size = New System.Drawing.Size(133, 20)
        Me.dtpFechaFin.TabIndex = 2
        '
        'BtnBuscar
        '
        Me.BtnBuscar.Image = CType(resources.GetObject("BtnBuscar.Image"), System.Drawing.Image)
        Me.BtnBuscar.Location = New System.Drawing.Point(369, 96)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Size = New System.Drawing.Size(28, 25)
        Me.BtnBuscar.TabIndex = 8
        Me.BtnBuscar.UseVisualStyleBackColor = True
        '
        'MesaIDComboBox
        '
        Me.MesaIDComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MesaIDComboBox.FormattingEnabled = True
        Me.MesaIDComboBox.Location = New System.Drawing.Point(119, 72)
        Me.MesaIDComboBox.Name = "MesaIDComboBox"
        Me.MesaIDComboBox.Size = New System.Drawing.Size(201, 21)
        Me.MesaIDComboBox.TabIndex = 5
        '
        'MesaReservaLabel
        '
        Me.MesaReservaLabel.AutoSize = True
        Me.MesaReservaLabel.Location = New System.Drawing.Point(34, 75)
        Me.MesaReservaLabel.Name = "MesaReservaLabel"
        Me.MesaReservaLabel.Size = New System.Drawing.Size(76, 13)
        Me.MesaReservaLabel.TabIndex = 1000000048
        Me.MesaReservaLabel.Text = "MesaReserva:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.cboCliente)
        Me.GroupBox1.Controls.Add(Me.MesaReservaLabel)
        Me.GroupBox1.Controls.Add(Me.MesaIDComboBox)
        Me.GroupBox1.Controls.Add(Label6)
        Me.GroupBox1.Controls.Add(Me.BtnBuscar)
        Me.GroupBox1.Controls.Add(Me.butPacientes)
        Me.GroupBox1.Controls.Add(EstadoLabel)
        Me.GroupBox1.Controls.Add(Me.cboEstado)
        Me.GroupBox1.Controls.Add(ObservacionesLabel)
        Me.GroupBox1.Controls.Add(Me.ObservacionesCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.MeseroIDComboBox)
        Me.GroupBox1.Controls.Add(PacienteIDLabel)
        Me.GroupBox1.Controls.Add(PersonalProgramoIDLabel)
        Me.GroupBox1.Controls.Add(Me.PersonalProgramoIDComboSYBEMEX)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 75)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(511, 204)
        Me.GroupBox1.TabIndex = 1000000049
        Me.GroupBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(426, 22)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 44)
        Me.Button1.TabIndex = 1000000050
        Me.Button1.Text = "Vender"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cboCliente
        '
        Me.cboCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCliente.FormattingEnabled = True
        Me.cboCliente.Location = New System.Drawing.Point(120, 99)
        Me.cboCliente.Name = "cboCliente"
        Me.cboCliente.Size = New System.Drawing.Size(201, 21)
        Me.cboCliente.TabIndex = 1000000049
        '
        'frmEntProgramacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(531, 469)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dtpFechaFin)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(FechaLabel)
        Me.Controls.Add(Me.dtpFechaIni)
        Me.KeyPreview = True
        Me.Name = "frmEntProgramacion"
        Me.Controls.SetChildIndex(Me.dtpFechaIni, 0)
        Me.Controls.SetChildIndex(FechaLabel, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.dtpFechaFin, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.tsProcedimientos.ResumeLayout(False)
        Me.tsProcedimientos.PerformLayout()
        CType(Me.dgvProgramacion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboEstado As System.Windows.Forms.ComboBox
    Friend WithEvents ObservacionesCuadroDeTexto As CuadroDeTexto
    Friend WithEvents MeseroIDComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PersonalProgramoIDComboSYBEMEX As ComboSYBEMEX
    Friend WithEvents butPacientes As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tsProcedimientos As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbProcedimientosInsertar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProcedimientosModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProcedimientosVer As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProcedimientosEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvProgramacion As System.Windows.Forms.DataGridView
    Friend WithEvents dtpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnBuscar As Button
    Friend WithEvents MesaIDComboBox As ComboBox
    Friend WithEvents MesaReservaLabel As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cboCliente As ComboBox
    Friend WithEvents Button1 As Button
End Class
