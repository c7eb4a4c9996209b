<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteGraficos
    Inherits System.Windows.Forms.Form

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
    Private WithEvents mainMenu1 As System.Windows.Forms.MainMenu

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Label8 As System.Windows.Forms.Label
        Dim ChartSeries1 As Syncfusion.Windows.Forms.Chart.ChartSeries = New Syncfusion.Windows.Forms.Chart.ChartSeries
        Dim ChartCustomShapeInfo1 As Syncfusion.Windows.Forms.Chart.ChartCustomShapeInfo = New Syncfusion.Windows.Forms.Chart.ChartCustomShapeInfo
        Dim ChartLineInfo1 As Syncfusion.Windows.Forms.Chart.ChartLineInfo = New Syncfusion.Windows.Forms.Chart.ChartLineInfo
        Dim ChartToolBarSaveItem1 As Syncfusion.Windows.Forms.Chart.ChartToolBarSaveItem = New Syncfusion.Windows.Forms.Chart.ChartToolBarSaveItem
        Dim ChartToolBarCopyItem1 As Syncfusion.Windows.Forms.Chart.ChartToolBarCopyItem = New Syncfusion.Windows.Forms.Chart.ChartToolBarCopyItem
        Dim ChartToolBarPrintItem1 As Syncfusion.Windows.Forms.Chart.ChartToolBarPrintItem = New Syncfusion.Windows.Forms.Chart.ChartToolBarPrintItem
        Dim ChartToolBarPrintPreviewItem1 As Syncfusion.Windows.Forms.Chart.ChartToolBarPrintPreviewItem = New Syncfusion.Windows.Forms.Chart.ChartToolBarPrintPreviewItem
        Dim ChartToolBarSplitter1 As Syncfusion.Windows.Forms.Chart.ChartToolBarSplitter = New Syncfusion.Windows.Forms.Chart.ChartToolBarSplitter
        Dim ChartToolBarPaletteItem1 As Syncfusion.Windows.Forms.Chart.ChartToolBarPaletteItem = New Syncfusion.Windows.Forms.Chart.ChartToolBarPaletteItem
        Dim ChartToolBarStyleItem1 As Syncfusion.Windows.Forms.Chart.ChartToolBarStyleItem = New Syncfusion.Windows.Forms.Chart.ChartToolBarStyleItem
        Dim ChartToolBarTypeItem1 As Syncfusion.Windows.Forms.Chart.ChartToolBarTypeItem = New Syncfusion.Windows.Forms.Chart.ChartToolBarTypeItem
        Dim ChartToolBarSeries3DItem1 As Syncfusion.Windows.Forms.Chart.ChartToolBarSeries3DItem = New Syncfusion.Windows.Forms.Chart.ChartToolBarSeries3DItem
        Dim ChartToolBarShowLegendItem1 As Syncfusion.Windows.Forms.Chart.ChartToolBarShowLegendItem = New Syncfusion.Windows.Forms.Chart.ChartToolBarShowLegendItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReporteGraficos))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.dtpDesdeTime = New System.Windows.Forms.DateTimePicker
        Me.dtpHastaTime = New System.Windows.Forms.DateTimePicker
        Me.dtpDesdeDate = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpHastaDate = New System.Windows.Forms.DateTimePicker
        Me.ChartControl1 = New Syncfusion.Windows.Forms.Chart.ChartControl
        Me.cboProductoID = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboPeriodo = New System.Windows.Forms.ComboBox
        Me.chbPorCategorias = New System.Windows.Forms.CheckBox
        Me.chbStacking = New System.Windows.Forms.CheckBox
        Me.chbMostrarTotales = New System.Windows.Forms.CheckBox
        Me.rbCantidades = New System.Windows.Forms.RadioButton
        Me.rbMontos = New System.Windows.Forms.RadioButton
        Me.gridGroupingControl1 = New Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl
        Me.chbMostrarGrilla = New System.Windows.Forms.CheckBox
        Me.butSaveasexcel = New System.Windows.Forms.Button
        Me.cboTipoProducto = New ControlConsumo.ComboSYBEMEX
        Me.butForeCasting = New System.Windows.Forms.Button
        Label8 = New System.Windows.Forms.Label
        CType(Me.gridGroupingControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(229, 6)
        Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(55, 13)
        Label8.TabIndex = 1000000042
        Label8.Text = "Categoria:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(827, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 46
        Me.Button1.Text = "Generar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'dtpDesdeTime
        '
        Me.dtpDesdeTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpDesdeTime.Location = New System.Drawing.Point(137, 2)
        Me.dtpDesdeTime.Name = "dtpDesdeTime"
        Me.dtpDesdeTime.ShowUpDown = True
        Me.dtpDesdeTime.Size = New System.Drawing.Size(86, 20)
        Me.dtpDesdeTime.TabIndex = 45
        Me.dtpDesdeTime.Value = New Date(2012, 9, 6, 8, 0, 0, 0)
        '
        'dtpHastaTime
        '
        Me.dtpHastaTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpHastaTime.Location = New System.Drawing.Point(137, 26)
        Me.dtpHastaTime.Name = "dtpHastaTime"
        Me.dtpHastaTime.ShowUpDown = True
        Me.dtpHastaTime.Size = New System.Drawing.Size(86, 20)
        Me.dtpHastaTime.TabIndex = 44
        Me.dtpHastaTime.Value = New Date(2012, 9, 6, 8, 0, 0, 0)
        '
        'dtpDesdeDate
        '
        Me.dtpDesdeDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesdeDate.Location = New System.Drawing.Point(50, 2)
        Me.dtpDesdeDate.Name = "dtpDesdeDate"
        Me.dtpDesdeDate.Size = New System.Drawing.Size(80, 20)
        Me.dtpDesdeDate.TabIndex = 43
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Hasta:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Desde:"
        '
        'dtpHastaDate
        '
        Me.dtpHastaDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHastaDate.Location = New System.Drawing.Point(50, 26)
        Me.dtpHastaDate.Name = "dtpHastaDate"
        Me.dtpHastaDate.Size = New System.Drawing.Size(80, 20)
        Me.dtpHastaDate.TabIndex = 40
        '
        'ChartControl1
        '
        Me.ChartControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ChartControl1.ChartArea.BackInterior = New Syncfusion.Drawing.BrushInfo(System.Drawing.Color.Transparent)
        Me.ChartControl1.ChartArea.CursorLocation = New System.Drawing.Point(0, 0)
        Me.ChartControl1.ChartArea.CursorReDraw = False
        Me.ChartControl1.DataSourceName = "[none]"
        Me.ChartControl1.IsWindowLess = False
        Me.ChartControl1.Legend.Alignment = Syncfusion.Windows.Forms.Chart.ChartAlignment.Far
        Me.ChartControl1.Legend.Location = New System.Drawing.Point(895, 103)
        Me.ChartControl1.Legend.Orientation = Syncfusion.Windows.Forms.Chart.ChartOrientation.Horizontal
        Me.ChartControl1.Legend.Position = Syncfusion.Windows.Forms.Chart.ChartDock.Right
        Me.ChartControl1.Localize = Nothing
        Me.ChartControl1.Location = New System.Drawing.Point(2, 50)
        Me.ChartControl1.Name = "ChartControl1"
        Me.ChartControl1.PrimaryXAxis.DrawGrid = False
        Me.ChartControl1.PrimaryXAxis.LabelIntersectAction = Syncfusion.Windows.Forms.Chart.ChartLabelIntersectAction.Rotate90
        Me.ChartControl1.PrimaryXAxis.LogLabelsDisplayMode = Syncfusion.Windows.Forms.Chart.LogLabelsDisplayMode.[Default]
        Me.ChartControl1.PrimaryXAxis.Margin = True
        Me.ChartControl1.PrimaryXAxis.TitleColor = System.Drawing.SystemColors.ControlText
        Me.ChartControl1.PrimaryXAxis.ValueType = Syncfusion.Windows.Forms.Chart.ChartValueType.DateTime
        Me.ChartControl1.PrimaryYAxis.LogLabelsDisplayMode = Syncfusion.Windows.Forms.Chart.LogLabelsDisplayMode.[Default]
        Me.ChartControl1.PrimaryYAxis.Margin = True
        Me.ChartControl1.PrimaryYAxis.TitleColor = System.Drawing.SystemColors.ControlText
        ChartSeries1.FancyToolTip.ResizeInsideSymbol = True
        ChartSeries1.Name = "Default0"
        ChartSeries1.Points.Add(1.0R, 55.0R)
        ChartSeries1.Points.Add(2.0R, 70.0R)
        ChartSeries1.Points.Add(3.0R, 80.0R)
        ChartSeries1.Points.Add(4.0R, 65.0R)
        ChartSeries1.Points.Add(5.0R, 75.0R)
        ChartSeries1.Resolution = 0.0R
        ChartSeries1.StackingGroup = "Default Group"
        ChartSeries1.Style.AltTagFormat = ""
        ChartSeries1.Style.Callout.Font.Facename = "Microsoft Sans Serif"
        ChartSeries1.Style.DisplayText = True
        ChartSeries1.Style.DrawTextShape = False
        ChartSeries1.Style.Font.Facename = "Microsoft Sans Serif"
        ChartSeries1.Style.TextOrientation = Syncfusion.Windows.Forms.Chart.ChartTextOrientation.UpLeft
        ChartLineInfo1.Alignment = System.Drawing.Drawing2D.PenAlignment.Center
        ChartLineInfo1.Color = System.Drawing.SystemColors.ControlText
        ChartLineInfo1.DashPattern = Nothing
        ChartLineInfo1.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        ChartLineInfo1.Width = 1
        ChartCustomShapeInfo1.Border = ChartLineInfo1
        ChartCustomShapeInfo1.Color = System.Drawing.SystemColors.HighlightText
        ChartCustomShapeInfo1.Type = Syncfusion.Windows.Forms.Chart.ChartCustomShape.Circle
        ChartSeries1.Style.TextShape = ChartCustomShapeInfo1
        ChartSeries1.Text = "Default0"
        Me.ChartControl1.Series.Add(ChartSeries1)
        Me.ChartControl1.ShowToolbar = True
        Me.ChartControl1.Size = New System.Drawing.Size(1006, 659)
        Me.ChartControl1.TabIndex = 48
        Me.ChartControl1.Text = "Ventas"
        Me.ChartControl1.Title.Name = "Default"
        Me.ChartControl1.Titles.Add(Me.ChartControl1.Title)
        Me.ChartControl1.ToolBar.EnableDefaultItems = False
        Me.ChartControl1.ToolBar.Items.Add(ChartToolBarSaveItem1)
        Me.ChartControl1.ToolBar.Items.Add(ChartToolBarCopyItem1)
        Me.ChartControl1.ToolBar.Items.Add(ChartToolBarPrintItem1)
        Me.ChartControl1.ToolBar.Items.Add(ChartToolBarPrintPreviewItem1)
        Me.ChartControl1.ToolBar.Items.Add(ChartToolBarSplitter1)
        Me.ChartControl1.ToolBar.Items.Add(ChartToolBarPaletteItem1)
        Me.ChartControl1.ToolBar.Items.Add(ChartToolBarStyleItem1)
        Me.ChartControl1.ToolBar.Items.Add(ChartToolBarTypeItem1)
        Me.ChartControl1.ToolBar.Items.Add(ChartToolBarSeries3DItem1)
        Me.ChartControl1.ToolBar.Items.Add(ChartToolBarShowLegendItem1)
        Me.ChartControl1.ToolBar.Visible = True
        Me.ChartControl1.VisualTheme = ""
        '
        'cboProductoID
        '
        Me.cboProductoID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboProductoID.FormattingEnabled = True
        Me.cboProductoID.Location = New System.Drawing.Point(289, 26)
        Me.cboProductoID.Name = "cboProductoID"
        Me.cboProductoID.Size = New System.Drawing.Size(173, 21)
        Me.cboProductoID.TabIndex = 52
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(229, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "Productos:"
        '
        'cboPeriodo
        '
        Me.cboPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriodo.FormattingEnabled = True
        Me.cboPeriodo.Items.AddRange(New Object() {"Diario", "Semanal", "Mensual"})
        Me.cboPeriodo.Location = New System.Drawing.Point(741, 23)
        Me.cboPeriodo.Name = "cboPeriodo"
        Me.cboPeriodo.Size = New System.Drawing.Size(80, 21)
        Me.cboPeriodo.TabIndex = 56
        '
        'chbPorCategorias
        '
        Me.chbPorCategorias.AutoSize = True
        Me.chbPorCategorias.Location = New System.Drawing.Point(473, 6)
        Me.chbPorCategorias.Name = "chbPorCategorias"
        Me.chbPorCategorias.Size = New System.Drawing.Size(95, 17)
        Me.chbPorCategorias.TabIndex = 1000000043
        Me.chbPorCategorias.Text = "Por Categorias"
        Me.chbPorCategorias.UseVisualStyleBackColor = True
        '
        'chbStacking
        '
        Me.chbStacking.AutoSize = True
        Me.chbStacking.Location = New System.Drawing.Point(473, 27)
        Me.chbStacking.Name = "chbStacking"
        Me.chbStacking.Size = New System.Drawing.Size(68, 17)
        Me.chbStacking.TabIndex = 1000000044
        Me.chbStacking.Text = "Stacking"
        Me.chbStacking.UseVisualStyleBackColor = True
        Me.chbStacking.Visible = False
        '
        'chbMostrarTotales
        '
        Me.chbMostrarTotales.AutoSize = True
        Me.chbMostrarTotales.Location = New System.Drawing.Point(586, 4)
        Me.chbMostrarTotales.Name = "chbMostrarTotales"
        Me.chbMostrarTotales.Size = New System.Drawing.Size(99, 17)
        Me.chbMostrarTotales.TabIndex = 1000000045
        Me.chbMostrarTotales.Text = "Mostrar Totales"
        Me.chbMostrarTotales.UseVisualStyleBackColor = True
        '
        'rbCantidades
        '
        Me.rbCantidades.AutoSize = True
        Me.rbCantidades.Checked = True
        Me.rbCantidades.Location = New System.Drawing.Point(578, 28)
        Me.rbCantidades.Name = "rbCantidades"
        Me.rbCantidades.Size = New System.Drawing.Size(78, 17)
        Me.rbCantidades.TabIndex = 1000000046
        Me.rbCantidades.TabStop = True
        Me.rbCantidades.Text = "Cantidades"
        Me.rbCantidades.UseVisualStyleBackColor = True
        '
        'rbMontos
        '
        Me.rbMontos.AutoSize = True
        Me.rbMontos.Location = New System.Drawing.Point(662, 28)
        Me.rbMontos.Name = "rbMontos"
        Me.rbMontos.Size = New System.Drawing.Size(73, 17)
        Me.rbMontos.TabIndex = 1000000047
        Me.rbMontos.Text = "Ventas Bs"
        Me.rbMontos.UseVisualStyleBackColor = True
        '
        'gridGroupingControl1
        '
        Me.gridGroupingControl1.AlphaBlendSelectionColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.gridGroupingControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gridGroupingControl1.BackColor = System.Drawing.SystemColors.Window
        Me.gridGroupingControl1.ColorStyles = Syncfusion.Windows.Forms.ColorStyles.CornflowerBlue
        Me.gridGroupingControl1.GridOfficeScrollBars = Syncfusion.Windows.Forms.OfficeScrollBars.Office2007
        Me.gridGroupingControl1.GridVisualStyles = Syncfusion.Windows.Forms.GridVisualStyles.Office2007Blue
        Me.gridGroupingControl1.Location = New System.Drawing.Point(2, 50)
        Me.gridGroupingControl1.Name = "gridGroupingControl1"
        Me.gridGroupingControl1.ShowCurrentCellBorderBehavior = Syncfusion.Windows.Forms.Grid.GridShowCurrentCellBorder.BorderOnlyOnForm
        Me.gridGroupingControl1.ShowGroupDropArea = True
        Me.gridGroupingControl1.Size = New System.Drawing.Size(1005, 659)
        Me.gridGroupingControl1.TabIndex = 1000000048
        Me.gridGroupingControl1.UseRightToLeftCompatibleTextBox = True
        Me.gridGroupingControl1.Visible = False
        '
        'chbMostrarGrilla
        '
        Me.chbMostrarGrilla.AutoSize = True
        Me.chbMostrarGrilla.Location = New System.Drawing.Point(811, 3)
        Me.chbMostrarGrilla.Name = "chbMostrarGrilla"
        Me.chbMostrarGrilla.Size = New System.Drawing.Size(87, 17)
        Me.chbMostrarGrilla.TabIndex = 1000000049
        Me.chbMostrarGrilla.Text = "Mostrar Grilla"
        Me.chbMostrarGrilla.UseVisualStyleBackColor = True
        '
        'butSaveasexcel
        '
        Me.butSaveasexcel.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.butSaveasexcel.BackgroundImage = CType(resources.GetObject("butSaveasexcel.BackgroundImage"), System.Drawing.Image)
        Me.butSaveasexcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butSaveasexcel.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.butSaveasexcel.Location = New System.Drawing.Point(905, 5)
        Me.butSaveasexcel.Name = "butSaveasexcel"
        Me.butSaveasexcel.Size = New System.Drawing.Size(42, 37)
        Me.butSaveasexcel.TabIndex = 1000000050
        Me.butSaveasexcel.UseVisualStyleBackColor = False
        Me.butSaveasexcel.Visible = False
        '
        'cboTipoProducto
        '
        Me.cboTipoProducto.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboTipoProducto.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipoProducto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoProducto.FormattingEnabled = True
        Me.cboTipoProducto.Location = New System.Drawing.Point(289, 2)
        Me.cboTipoProducto.Margin = New System.Windows.Forms.Padding(2)
        Me.cboTipoProducto.Name = "cboTipoProducto"
        Me.cboTipoProducto.Size = New System.Drawing.Size(173, 21)
        Me.cboTipoProducto.TabIndex = 1000000041
        '
        'butForeCasting
        '
        Me.butForeCasting.Location = New System.Drawing.Point(948, 5)
        Me.butForeCasting.Name = "butForeCasting"
        Me.butForeCasting.Size = New System.Drawing.Size(59, 38)
        Me.butForeCasting.TabIndex = 1000000051
        Me.butForeCasting.Text = "Forecast"
        Me.butForeCasting.UseVisualStyleBackColor = True
        '
        'frmReporteGraficos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 709)
        Me.Controls.Add(Me.butForeCasting)
        Me.Controls.Add(Me.butSaveasexcel)
        Me.Controls.Add(Me.chbMostrarGrilla)
        Me.Controls.Add(Me.gridGroupingControl1)
        Me.Controls.Add(Me.rbMontos)
        Me.Controls.Add(Me.rbCantidades)
        Me.Controls.Add(Me.chbMostrarTotales)
        Me.Controls.Add(Me.chbStacking)
        Me.Controls.Add(Me.chbPorCategorias)
        Me.Controls.Add(Me.cboTipoProducto)
        Me.Controls.Add(Label8)
        Me.Controls.Add(Me.cboPeriodo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboProductoID)
        Me.Controls.Add(Me.ChartControl1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.dtpDesdeTime)
        Me.Controls.Add(Me.dtpHastaTime)
        Me.Controls.Add(Me.dtpDesdeDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpHastaDate)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmReporteGraficos"
        Me.Text = "Reportes Ventas"
        CType(Me.gridGroupingControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dtpDesdeTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpHastaTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDesdeDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpHastaDate As System.Windows.Forms.DateTimePicker
    Private WithEvents ChartControl1 As Syncfusion.Windows.Forms.Chart.ChartControl
    Friend WithEvents cboProductoID As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboPeriodo As System.Windows.Forms.ComboBox
    Friend WithEvents cboTipoProducto As ComboSYBEMEX
    Friend WithEvents chbPorCategorias As System.Windows.Forms.CheckBox
    Friend WithEvents chbStacking As System.Windows.Forms.CheckBox
    Friend WithEvents chbMostrarTotales As System.Windows.Forms.CheckBox
    Friend WithEvents rbCantidades As System.Windows.Forms.RadioButton
    Friend WithEvents rbMontos As System.Windows.Forms.RadioButton
    Private WithEvents gridGroupingControl1 As Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl
    Friend WithEvents chbMostrarGrilla As System.Windows.Forms.CheckBox
    Friend WithEvents butSaveasexcel As System.Windows.Forms.Button
    Friend WithEvents butForeCasting As System.Windows.Forms.Button
End Class
