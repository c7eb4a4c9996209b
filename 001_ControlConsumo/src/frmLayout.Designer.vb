<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLayout
    Inherits Syncfusion.Windows.Forms.Tools.RibbonForm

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
        Dim Binding1 As Syncfusion.Windows.Forms.Diagram.Binding = New Syncfusion.Windows.Forms.Diagram.Binding()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLayout))
        Me.Diagram1 = New Syncfusion.Windows.Forms.Diagram.Controls.Diagram(Me.components)
        Me.Model1 = New Syncfusion.Windows.Forms.Diagram.Model(Me.components)
        Me.RibbonControlAdv1 = New Syncfusion.Windows.Forms.Tools.RibbonControlAdv()
        Me.TSTIAdminDiagrama = New Syncfusion.Windows.Forms.Tools.ToolStripTabItem()
        Me.ToolStripEx1 = New Syncfusion.Windows.Forms.Tools.ToolStripEx()
        Me.TSBGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSBRedibujar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBInsertarMesa = New System.Windows.Forms.ToolStripButton()
        Me.TSBInsertarMuro = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripEx2 = New Syncfusion.Windows.Forms.Tools.ToolStripEx()
        Me.texSalones = New Syncfusion.Windows.Forms.Tools.ToolStripEx()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainerAdv1 = New Syncfusion.Windows.Forms.Tools.SplitContainerAdv()
        Me.CPBOtros = New Syncfusion.Windows.Forms.ColorPickerButton()
        Me.CPBLibre = New Syncfusion.Windows.Forms.ColorPickerButton()
        Me.CPBOcupadas = New Syncfusion.Windows.Forms.ColorPickerButton()
        Me.CPBFondo = New Syncfusion.Windows.Forms.ColorPickerButton()
        Me.CMSESimbolo = New Syncfusion.Windows.Forms.Tools.ContextMenuStripEx()
        Me.SIMBOLOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOcuparDesocupar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.Diagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Model1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControlAdv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RibbonControlAdv1.SuspendLayout()
        Me.TSTIAdminDiagrama.Panel.SuspendLayout()
        Me.ToolStripEx1.SuspendLayout()
        Me.texSalones.SuspendLayout()
        CType(Me.SplitContainerAdv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerAdv1.Panel1.SuspendLayout()
        Me.SplitContainerAdv1.Panel2.SuspendLayout()
        Me.SplitContainerAdv1.SuspendLayout()
        Me.CMSESimbolo.SuspendLayout()
        Me.SuspendLayout()
        '
        'Diagram1
        '
        Me.Diagram1.BackColor = System.Drawing.Color.Black
        Binding1.DefaultConnector = Nothing
        Binding1.DefaultNode = Nothing
        Binding1.Diagram = Me.Diagram1
        Binding1.Id = Nothing
        Binding1.Label = CType(resources.GetObject("Binding1.Label"), System.Collections.Generic.List(Of String))
        Binding1.ParentId = Nothing
        Me.Diagram1.Binding = Binding1
        Me.Diagram1.Controller.Constraint = CType(3, Syncfusion.Windows.Forms.Diagram.Constraints)
        Me.Diagram1.Controller.DefaultConnectorTool = CType(5, Syncfusion.Windows.Forms.Diagram.ConnectorTool)
        Me.Diagram1.Controller.PasteOffset = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.Diagram1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Diagram1.EnableTouchMode = False
        Me.Diagram1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Diagram1.GridOfficeScrollBars = CType(1, Syncfusion.Windows.Forms.OfficeScrollBars)
        Me.Diagram1.LayoutManager = Nothing
        Me.Diagram1.Location = New System.Drawing.Point(0, 0)
        Me.Diagram1.Model = Me.Model1
        Me.Diagram1.Name = "Diagram1"
        Me.Diagram1.ScrollVirtualBounds = CType(resources.GetObject("Diagram1.ScrollVirtualBounds"), System.Drawing.RectangleF)
        Me.Diagram1.Size = New System.Drawing.Size(754, 293)
        Me.Diagram1.SmartSizeBox = False
        Me.Diagram1.TabIndex = 0
        Me.Diagram1.Text = "Diagram1"
        Me.Diagram1.View.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Diagram1.View.ClientRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.Diagram1.View.Controller = Me.Diagram1.Controller
        Me.Diagram1.View.Grid.Color = System.Drawing.Color.DarkGray
        Me.Diagram1.View.Grid.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Diagram1.View.Grid.MinPixelSpacing = 4.0!
        Me.Diagram1.View.Grid.Visible = False
        Me.Diagram1.View.ScrollVirtualBounds = CType(resources.GetObject("resource.ScrollVirtualBounds"), System.Drawing.RectangleF)
        Me.Diagram1.View.ZoomType = CType(0, Syncfusion.Windows.Forms.Diagram.ZoomType)
        '
        'Model1
        '
        Me.Model1.AlignmentType = CType(0, Syncfusion.Windows.Forms.Diagram.AlignmentType)
        Me.Model1.BackgroundStyle.Color = System.Drawing.Color.Silver
        Me.Model1.BackgroundStyle.PathBrushStyle = CType(1, Syncfusion.Windows.Forms.Diagram.PathGradientBrushStyle)
        Me.Model1.DocumentScale.DisplayName = "No Scale"
        Me.Model1.DocumentScale.Height = 1.0!
        Me.Model1.DocumentScale.Width = 1.0!
        Me.Model1.DocumentSize.DisplayName = "Tabloid: 11 in x 17 in"
        Me.Model1.DocumentSize.Height = 1632.0!
        Me.Model1.DocumentSize.Width = 1056.0!
        Me.Model1.LineStyle.DashPattern = Nothing
        Me.Model1.LineStyle.LineColor = System.Drawing.Color.Black
        Me.Model1.LogicalSize = New System.Drawing.SizeF(1056.0!, 1632.0!)
        Me.Model1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.Model1.ShadowStyle.Color = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.Model1.ShadowStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer))
        '
        'RibbonControlAdv1
        '
        Me.RibbonControlAdv1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.RibbonControlAdv1.Header.AddMainItem(Me.TSTIAdminDiagrama)
        Me.RibbonControlAdv1.Location = New System.Drawing.Point(1, 0)
        Me.RibbonControlAdv1.MenuButtonFont = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.RibbonControlAdv1.MenuButtonText = ""
        Me.RibbonControlAdv1.MenuButtonVisible = False
        Me.RibbonControlAdv1.MenuColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.RibbonControlAdv1.Name = "RibbonControlAdv1"
        Me.RibbonControlAdv1.OfficeColorScheme = Syncfusion.Windows.Forms.Tools.ToolStripEx.ColorScheme.Black
        '
        '
        '
        Me.RibbonControlAdv1.OfficeMenu.Name = "OfficeMenu"
        Me.RibbonControlAdv1.OfficeMenu.ShowItemToolTips = True
        Me.RibbonControlAdv1.OfficeMenu.Size = New System.Drawing.Size(12, 65)
        Me.RibbonControlAdv1.QuickPanelImageLayout = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.RibbonControlAdv1.RibbonHeaderImage = Syncfusion.Windows.Forms.Tools.RibbonHeaderImage.None
        Me.RibbonControlAdv1.SelectedTab = Me.TSTIAdminDiagrama
        Me.RibbonControlAdv1.ShowQuickItemsDropDownButton = False
        Me.RibbonControlAdv1.ShowRibbonDisplayOptionButton = True
        Me.RibbonControlAdv1.Size = New System.Drawing.Size(771, 105)
        Me.RibbonControlAdv1.SystemText.QuickAccessDialogDropDownName = "Start menu"
        Me.RibbonControlAdv1.SystemText.RenameDisplayLabelText = "&Display Name:"
        Me.RibbonControlAdv1.TabIndex = 0
        Me.RibbonControlAdv1.Text = "RibbonControlAdv1"
        Me.RibbonControlAdv1.TitleColor = System.Drawing.Color.Black
        '
        'TSTIAdminDiagrama
        '
        Me.TSTIAdminDiagrama.Name = "TSTIAdminDiagrama"
        '
        'TSTIAdminDiagrama.Panel
        '
        Me.TSTIAdminDiagrama.Panel.BackColor = System.Drawing.SystemColors.Control
        Me.TSTIAdminDiagrama.Panel.Controls.Add(Me.ToolStripEx1)
        Me.TSTIAdminDiagrama.Panel.Controls.Add(Me.ToolStripEx2)
        Me.TSTIAdminDiagrama.Panel.Controls.Add(Me.texSalones)
        Me.TSTIAdminDiagrama.Panel.Name = "RibbonPanel1"
        Me.TSTIAdminDiagrama.Panel.OfficeColorScheme = Syncfusion.Windows.Forms.Tools.ToolStripEx.ColorScheme.Black
        Me.TSTIAdminDiagrama.Panel.ScrollPosition = 0
        Me.TSTIAdminDiagrama.Panel.TabIndex = 2
        Me.TSTIAdminDiagrama.Panel.Text = "Administración de Mesas"
        Me.TSTIAdminDiagrama.Position = 0
        Me.TSTIAdminDiagrama.Size = New System.Drawing.Size(141, 19)
        Me.TSTIAdminDiagrama.Text = "Administración de Mesas"
        Me.RibbonControlAdv1.SetUseInQuickAccessMenu(Me.TSTIAdminDiagrama, True)
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.CanOverflow = False
        Me.ToolStripEx1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripEx1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.ToolStripEx1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.ToolStripEx1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripEx1.GroupedButtons = True
        Me.ToolStripEx1.Image = Nothing
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBGuardar, Me.TSBRedibujar, Me.ToolStripSeparator1, Me.TSBInsertarMesa, Me.TSBInsertarMuro})
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 1)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.ShowCaption = True
        Me.ToolStripEx1.ShowLauncher = False
        Me.ToolStripEx1.Size = New System.Drawing.Size(256, 43)
        Me.ToolStripEx1.TabIndex = 0
        Me.ToolStripEx1.Text = "Edición"
        '
        'TSBGuardar
        '
        Me.TSBGuardar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSBGuardar.Image = CType(resources.GetObject("TSBGuardar.Image"), System.Drawing.Image)
        Me.TSBGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBGuardar.Name = "TSBGuardar"
        Me.TSBGuardar.Size = New System.Drawing.Size(23, 23)
        Me.TSBGuardar.Text = "Guardar"
        '
        'TSBRedibujar
        '
        Me.TSBRedibujar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSBRedibujar.Image = CType(resources.GetObject("TSBRedibujar.Image"), System.Drawing.Image)
        Me.TSBRedibujar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBRedibujar.Name = "TSBRedibujar"
        Me.TSBRedibujar.Size = New System.Drawing.Size(23, 23)
        Me.TSBRedibujar.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 26)
        '
        'TSBInsertarMesa
        '
        Me.TSBInsertarMesa.Image = CType(resources.GetObject("TSBInsertarMesa.Image"), System.Drawing.Image)
        Me.TSBInsertarMesa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBInsertarMesa.Name = "TSBInsertarMesa"
        Me.TSBInsertarMesa.Size = New System.Drawing.Size(98, 23)
        Me.TSBInsertarMesa.Text = "Agregar Mesa"
        '
        'TSBInsertarMuro
        '
        Me.TSBInsertarMuro.Image = CType(resources.GetObject("TSBInsertarMuro.Image"), System.Drawing.Image)
        Me.TSBInsertarMuro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBInsertarMuro.Name = "TSBInsertarMuro"
        Me.TSBInsertarMuro.Size = New System.Drawing.Size(99, 23)
        Me.TSBInsertarMuro.Text = "Agregar Muro"
        '
        'ToolStripEx2
        '
        Me.ToolStripEx2.CanOverflow = False
        Me.ToolStripEx2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripEx2.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.ToolStripEx2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.ToolStripEx2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripEx2.GroupedButtons = True
        Me.ToolStripEx2.Image = Nothing
        Me.ToolStripEx2.Location = New System.Drawing.Point(258, 1)
        Me.ToolStripEx2.Name = "ToolStripEx2"
        Me.ToolStripEx2.ShowLauncher = False
        Me.ToolStripEx2.Size = New System.Drawing.Size(106, 43)
        Me.ToolStripEx2.TabIndex = 1
        Me.ToolStripEx2.Text = "Apariencia y Colores"
        '
        'texSalones
        '
        Me.texSalones.Dock = System.Windows.Forms.DockStyle.None
        Me.texSalones.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.texSalones.ForeColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.texSalones.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.texSalones.Image = Nothing
        Me.texSalones.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1})
        Me.texSalones.Location = New System.Drawing.Point(366, 1)
        Me.texSalones.Name = "texSalones"
        Me.texSalones.Size = New System.Drawing.Size(30, 43)
        Me.texSalones.TabIndex = 2
        Me.texSalones.Text = "Salones"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'SplitContainerAdv1
        '
        Me.SplitContainerAdv1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainerAdv1.BackgroundColor = New Syncfusion.Drawing.BrushInfo(System.Drawing.SystemColors.Control)
        Me.SplitContainerAdv1.BeforeTouchSize = 5
        Me.SplitContainerAdv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainerAdv1.CollapsedPanel = CType(1, Syncfusion.Windows.Forms.Tools.Enums.CollapsedPanel)
        Me.SplitContainerAdv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerAdv1.Location = New System.Drawing.Point(6, 106)
        Me.SplitContainerAdv1.Name = "SplitContainerAdv1"
        '
        'SplitContainerAdv1.Panel1
        '
        Me.SplitContainerAdv1.Panel1.Controls.Add(Me.Diagram1)
        '
        'SplitContainerAdv1.Panel2
        '
        Me.SplitContainerAdv1.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainerAdv1.Panel2.Controls.Add(Me.CPBOtros)
        Me.SplitContainerAdv1.Panel2.Controls.Add(Me.CPBLibre)
        Me.SplitContainerAdv1.Panel2.Controls.Add(Me.CPBOcupadas)
        Me.SplitContainerAdv1.Panel2.Controls.Add(Me.CPBFondo)
        Me.SplitContainerAdv1.Panel2Collapsed = True
        Me.SplitContainerAdv1.Size = New System.Drawing.Size(761, 295)
        Me.SplitContainerAdv1.SplitterDistance = 729
        Me.SplitContainerAdv1.SplitterWidth = 5
        Me.SplitContainerAdv1.TabIndex = 1
        Me.SplitContainerAdv1.Text = "SplitContainerAdv1"
        Me.SplitContainerAdv1.ThemeName = "None"
        Me.SplitContainerAdv1.ThemesEnabled = True
        '
        'CPBOtros
        '
        Me.CPBOtros.Location = New System.Drawing.Point(-1, 91)
        Me.CPBOtros.Name = "CPBOtros"
        Me.CPBOtros.Size = New System.Drawing.Size(75, 23)
        Me.CPBOtros.TabIndex = 4
        Me.CPBOtros.Text = "Otros"
        Me.CPBOtros.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.CPBOtros.UseVisualStyleBackColor = True
        '
        'CPBLibre
        '
        Me.CPBLibre.Location = New System.Drawing.Point(-1, 62)
        Me.CPBLibre.Name = "CPBLibre"
        Me.CPBLibre.Size = New System.Drawing.Size(75, 23)
        Me.CPBLibre.TabIndex = 3
        Me.CPBLibre.Text = "Libres"
        Me.CPBLibre.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.CPBLibre.UseVisualStyleBackColor = True
        '
        'CPBOcupadas
        '
        Me.CPBOcupadas.Location = New System.Drawing.Point(-1, 33)
        Me.CPBOcupadas.Name = "CPBOcupadas"
        Me.CPBOcupadas.Size = New System.Drawing.Size(75, 23)
        Me.CPBOcupadas.TabIndex = 2
        Me.CPBOcupadas.Text = "Ocupadas"
        Me.CPBOcupadas.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.CPBOcupadas.UseVisualStyleBackColor = True
        '
        'CPBFondo
        '
        Me.CPBFondo.Location = New System.Drawing.Point(-1, 4)
        Me.CPBFondo.Name = "CPBFondo"
        Me.CPBFondo.Size = New System.Drawing.Size(75, 23)
        Me.CPBFondo.TabIndex = 1
        Me.CPBFondo.Text = "Fondo"
        Me.CPBFondo.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.CPBFondo.UseVisualStyleBackColor = True
        '
        'CMSESimbolo
        '
        Me.CMSESimbolo.BackColor = System.Drawing.SystemColors.Control
        Me.CMSESimbolo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SIMBOLOToolStripMenuItem, Me.tsmOcuparDesocupar, Me.tsmModificar, Me.tsmEliminar})
        Me.CMSESimbolo.MetroColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(158, Byte), Integer), CType(CType(218, Byte), Integer))
        Me.CMSESimbolo.Name = "CMSESimbolo"
        Me.CMSESimbolo.Size = New System.Drawing.Size(175, 100)
        Me.CMSESimbolo.Style = CType(0, Syncfusion.Windows.Forms.Tools.ContextMenuStripEx.ContextMenuStyle)
        Me.CMSESimbolo.ThemeName = "Default"
        '
        'SIMBOLOToolStripMenuItem
        '
        Me.SIMBOLOToolStripMenuItem.BackColor = System.Drawing.Color.Silver
        Me.SIMBOLOToolStripMenuItem.Enabled = False
        Me.SIMBOLOToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SIMBOLOToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.SIMBOLOToolStripMenuItem.Name = "SIMBOLOToolStripMenuItem"
        Me.SIMBOLOToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.SIMBOLOToolStripMenuItem.Text = "SIMBOLO"
        '
        'tsmOcuparDesocupar
        '
        Me.tsmOcuparDesocupar.BackColor = System.Drawing.SystemColors.Control
        Me.tsmOcuparDesocupar.Image = CType(resources.GetObject("tsmOcuparDesocupar.Image"), System.Drawing.Image)
        Me.tsmOcuparDesocupar.Name = "tsmOcuparDesocupar"
        Me.tsmOcuparDesocupar.Size = New System.Drawing.Size(174, 24)
        Me.tsmOcuparDesocupar.Text = "Ocupar/Desocupar"
        '
        'tsmModificar
        '
        Me.tsmModificar.Image = CType(resources.GetObject("tsmModificar.Image"), System.Drawing.Image)
        Me.tsmModificar.Name = "tsmModificar"
        Me.tsmModificar.Size = New System.Drawing.Size(174, 24)
        Me.tsmModificar.Text = "Modificar"
        '
        'tsmEliminar
        '
        Me.tsmEliminar.Image = CType(resources.GetObject("tsmEliminar.Image"), System.Drawing.Image)
        Me.tsmEliminar.Name = "tsmEliminar"
        Me.tsmEliminar.Size = New System.Drawing.Size(174, 24)
        Me.tsmEliminar.Text = "Eliminar"
        '
        'frmLayout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(773, 407)
        Me.ColorScheme = CType(1, Syncfusion.Windows.Forms.Tools.RibbonForm.ColorSchemeType)
        Me.Controls.Add(Me.SplitContainerAdv1)
        Me.Controls.Add(Me.RibbonControlAdv1)
        Me.HelpButtonImage = CType(resources.GetObject("$this.HelpButtonImage"), System.Drawing.Image)
        Me.Name = "frmLayout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "LAYOUT"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.Diagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Model1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControlAdv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RibbonControlAdv1.ResumeLayout(False)
        Me.RibbonControlAdv1.PerformLayout()
        Me.TSTIAdminDiagrama.Panel.ResumeLayout(False)
        Me.TSTIAdminDiagrama.Panel.PerformLayout()
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.texSalones.ResumeLayout(False)
        Me.texSalones.PerformLayout()
        Me.SplitContainerAdv1.Panel1.ResumeLayout(False)
        Me.SplitContainerAdv1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerAdv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerAdv1.ResumeLayout(False)
        Me.CMSESimbolo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonControlAdv1 As Syncfusion.Windows.Forms.Tools.RibbonControlAdv
    Private WithEvents Model1 As Syncfusion.Windows.Forms.Diagram.Model
    Friend WithEvents TSTIAdminDiagrama As Syncfusion.Windows.Forms.Tools.ToolStripTabItem
    Friend WithEvents ToolStripEx1 As Syncfusion.Windows.Forms.Tools.ToolStripEx
    Friend WithEvents SplitContainerAdv1 As Syncfusion.Windows.Forms.Tools.SplitContainerAdv
    Friend WithEvents Diagram1 As Syncfusion.Windows.Forms.Diagram.Controls.Diagram
    Friend WithEvents TSBInsertarMesa As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBInsertarMuro As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMSESimbolo As Syncfusion.Windows.Forms.Tools.ContextMenuStripEx
    Friend WithEvents tsmEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmOcuparDesocupar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSBRedibujar As System.Windows.Forms.ToolStripButton
    Friend WithEvents SIMBOLOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripEx2 As Syncfusion.Windows.Forms.Tools.ToolStripEx
    Friend WithEvents CPBFondo As Syncfusion.Windows.Forms.ColorPickerButton
    Friend WithEvents CPBOcupadas As Syncfusion.Windows.Forms.ColorPickerButton
    Friend WithEvents CPBOtros As Syncfusion.Windows.Forms.ColorPickerButton
    Friend WithEvents CPBLibre As Syncfusion.Windows.Forms.ColorPickerButton
    Friend WithEvents texSalones As Syncfusion.Windows.Forms.Tools.ToolStripEx
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class
