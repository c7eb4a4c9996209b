<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntPreparaciones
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntPreparaciones))
        Me.cboParaProductoID = New ControlConsumo.ComboSYBEMEX()
        Me.txtconcepto = New ControlConsumo.CuadroDeTexto()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.tsPreparaciones = New System.Windows.Forms.ToolStrip()
        Me.tsbPreparacionesInsertar = New System.Windows.Forms.ToolStripButton()
        Me.tsbPreparacionesModificar = New System.Windows.Forms.ToolStripButton()
        Me.tsbPreparacionesVer = New System.Windows.Forms.ToolStripButton()
        Me.tsbPreparacionesEliminar = New System.Windows.Forms.ToolStripButton()
        Me.dgvPreparaciones = New System.Windows.Forms.DataGridView()
        Me.lblUnidades = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCantidadML = New ControlConsumo.CuadroDeTexto()
        Me.lblCantidadCombo = New System.Windows.Forms.Label()
        Me.chbPuedeDisminuir = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.tsPreparaciones.SuspendLayout()
        CType(Me.dgvPreparaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboParaProductoID
        '
        Me.cboParaProductoID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboParaProductoID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboParaProductoID.Enabled = False
        Me.cboParaProductoID.FormattingEnabled = True
        Me.cboParaProductoID.Location = New System.Drawing.Point(104, 46)
        Me.cboParaProductoID.Name = "cboParaProductoID"
        Me.cboParaProductoID.Size = New System.Drawing.Size(266, 21)
        Me.cboParaProductoID.TabIndex = 10
        '
        'txtconcepto
        '
        Me.txtconcepto.EsUnicoCampo = ""
        Me.txtconcepto.EsUnicoCampoID = ""
        Me.txtconcepto.EsUnicoID = CType(0, Long)
        Me.txtconcepto.EsUnicoTabla = ""
        Me.txtconcepto.Location = New System.Drawing.Point(104, 74)
        Me.txtconcepto.MaxLength = 50
        Me.txtconcepto.Minimo = 0
        Me.txtconcepto.Modificado = False
        Me.txtconcepto.Name = "txtconcepto"
        Me.txtconcepto.Numerico_EsNumerico = False
        Me.txtconcepto.Numerico_NumeroDecimales = 0
        Me.txtconcepto.Numerico_SeparadorMiles = False
        Me.txtconcepto.Obligatorio = True
        Me.txtconcepto.ParametroID = CType(0, Long)
        Me.txtconcepto.Size = New System.Drawing.Size(266, 20)
        Me.txtconcepto.TabIndex = 1
        Me.txtconcepto.ValorMaximo = 0R
        Me.txtconcepto.ValorMinimo = 0R
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(72, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 1000000005
        Me.Label1.Text = "Para"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(48, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 1000000006
        Me.Label2.Text = "Concepto"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(3, 146)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(637, 251)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tsPreparaciones)
        Me.TabPage1.Controls.Add(Me.dgvPreparaciones)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(629, 225)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Posibles productos"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tsPreparaciones
        '
        Me.tsPreparaciones.Dock = System.Windows.Forms.DockStyle.Right
        Me.tsPreparaciones.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPreparacionesInsertar, Me.tsbPreparacionesModificar, Me.tsbPreparacionesVer, Me.tsbPreparacionesEliminar})
        Me.tsPreparaciones.Location = New System.Drawing.Point(602, 3)
        Me.tsPreparaciones.Name = "tsPreparaciones"
        Me.tsPreparaciones.Size = New System.Drawing.Size(24, 219)
        Me.tsPreparaciones.TabIndex = 14
        Me.tsPreparaciones.Text = "ToolStrip1"
        '
        'tsbPreparacionesInsertar
        '
        Me.tsbPreparacionesInsertar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPreparacionesInsertar.Image = My.Resources.Resources.Insertar__NET
        Me.tsbPreparacionesInsertar.Name = "tsbPreparacionesInsertar"
        Me.tsbPreparacionesInsertar.RightToLeftAutoMirrorImage = True
        Me.tsbPreparacionesInsertar.Size = New System.Drawing.Size(21, 20)
        Me.tsbPreparacionesInsertar.Text = "Insertar"
        Me.tsbPreparacionesInsertar.ToolTipText = "Nuevo"
        '
        'tsbPreparacionesModificar
        '
        Me.tsbPreparacionesModificar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPreparacionesModificar.Image = My.Resources.Resources.Modificar__NET
        Me.tsbPreparacionesModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPreparacionesModificar.Name = "tsbPreparacionesModificar"
        Me.tsbPreparacionesModificar.Size = New System.Drawing.Size(21, 20)
        Me.tsbPreparacionesModificar.Text = "Modificar"
        Me.tsbPreparacionesModificar.ToolTipText = "Modificar"
        '
        'tsbPreparacionesVer
        '
        Me.tsbPreparacionesVer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPreparacionesVer.Image = My.Resources.Resources.Ver__NET
        Me.tsbPreparacionesVer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPreparacionesVer.Name = "tsbPreparacionesVer"
        Me.tsbPreparacionesVer.Size = New System.Drawing.Size(21, 20)
        Me.tsbPreparacionesVer.Text = "Ver"
        '
        'tsbPreparacionesEliminar
        '
        Me.tsbPreparacionesEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPreparacionesEliminar.Image = My.Resources.Resources.Eliminar__NET
        Me.tsbPreparacionesEliminar.Name = "tsbPreparacionesEliminar"
        Me.tsbPreparacionesEliminar.RightToLeftAutoMirrorImage = True
        Me.tsbPreparacionesEliminar.Size = New System.Drawing.Size(21, 20)
        Me.tsbPreparacionesEliminar.Text = "Eliminar"
        Me.tsbPreparacionesEliminar.ToolTipText = "Eliminar"
        '
        'dgvPreparaciones
        '
        Me.dgvPreparaciones.AllowUserToAddRows = False
        Me.dgvPreparaciones.AllowUserToDeleteRows = False
        Me.dgvPreparaciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPreparaciones.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPreparaciones.Location = New System.Drawing.Point(0, 0)
        Me.dgvPreparaciones.Name = "dgvPreparaciones"
        Me.dgvPreparaciones.ReadOnly = True
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Info
        Me.dgvPreparaciones.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPreparaciones.RowTemplate.Height = 24
        Me.dgvPreparaciones.Size = New System.Drawing.Size(599, 221)
        Me.dgvPreparaciones.TabIndex = 13
        '
        'lblUnidades
        '
        Me.lblUnidades.AutoSize = True
        Me.lblUnidades.Location = New System.Drawing.Point(207, 106)
        Me.lblUnidades.Name = "lblUnidades"
        Me.lblUnidades.Size = New System.Drawing.Size(52, 13)
        Me.lblUnidades.TabIndex = 1000000030
        Me.lblUnidades.Text = "Unidades"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(52, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 1000000029
        Me.Label4.Text = "Cantidad"
        '
        'txtCantidadML
        '
        Me.txtCantidadML.EsUnicoCampo = ""
        Me.txtCantidadML.EsUnicoCampoID = ""
        Me.txtCantidadML.EsUnicoID = CType(0, Long)
        Me.txtCantidadML.EsUnicoTabla = ""
        Me.txtCantidadML.Location = New System.Drawing.Point(104, 102)
        Me.txtCantidadML.Minimo = 0
        Me.txtCantidadML.Modificado = False
        Me.txtCantidadML.Name = "txtCantidadML"
        Me.txtCantidadML.Numerico_EsNumerico = True
        Me.txtCantidadML.Numerico_NumeroDecimales = 2
        Me.txtCantidadML.Numerico_SeparadorMiles = False
        Me.txtCantidadML.Obligatorio = False
        Me.txtCantidadML.ParametroID = CType(0, Long)
        Me.txtCantidadML.Size = New System.Drawing.Size(100, 20)
        Me.txtCantidadML.TabIndex = 2
        Me.txtCantidadML.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCantidadML.ValorMaximo = 0R
        Me.txtCantidadML.ValorMinimo = 0R
        '
        'lblCantidadCombo
        '
        Me.lblCantidadCombo.AutoSize = True
        Me.lblCantidadCombo.Location = New System.Drawing.Point(207, 105)
        Me.lblCantidadCombo.Name = "lblCantidadCombo"
        Me.lblCantidadCombo.Size = New System.Drawing.Size(10, 13)
        Me.lblCantidadCombo.TabIndex = 1000000031
        Me.lblCantidadCombo.Text = "-"
        '
        'chbPuedeDisminuir
        '
        Me.chbPuedeDisminuir.AutoSize = True
        Me.chbPuedeDisminuir.Location = New System.Drawing.Point(104, 129)
        Me.chbPuedeDisminuir.Name = "chbPuedeDisminuir"
        Me.chbPuedeDisminuir.Size = New System.Drawing.Size(190, 17)
        Me.chbPuedeDisminuir.TabIndex = 1000000032
        Me.chbPuedeDisminuir.Text = "Puede disminuir (quitar estos items)"
        Me.chbPuedeDisminuir.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(560, 121)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 42)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Importar Similar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmEntPreparaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(641, 398)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chbPuedeDisminuir)
        Me.Controls.Add(Me.lblUnidades)
        Me.Controls.Add(Me.lblCantidadCombo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCantidadML)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtconcepto)
        Me.Controls.Add(Me.cboParaProductoID)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmEntPreparaciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preparaciones"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.cboParaProductoID, 0)
        Me.Controls.SetChildIndex(Me.txtconcepto, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.txtCantidadML, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.lblCantidadCombo, 0)
        Me.Controls.SetChildIndex(Me.lblUnidades, 0)
        Me.Controls.SetChildIndex(Me.chbPuedeDisminuir, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.tsPreparaciones.ResumeLayout(False)
        Me.tsPreparaciones.PerformLayout()
        CType(Me.dgvPreparaciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboParaProductoID As ComboSYBEMEX
    Friend WithEvents txtconcepto As CuadroDeTexto
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tsPreparaciones As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPreparacionesInsertar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPreparacionesModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPreparacionesVer As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPreparacionesEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvPreparaciones As System.Windows.Forms.DataGridView
    Friend WithEvents lblUnidades As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCantidadML As CuadroDeTexto
    Friend WithEvents lblCantidadCombo As System.Windows.Forms.Label
    Friend WithEvents chbPuedeDisminuir As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As Button
End Class
