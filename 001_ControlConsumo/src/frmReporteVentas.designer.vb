Partial Class frmReporteVentas
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ChartSeries1 As Syncfusion.Windows.Forms.Chart.ChartSeries = New Syncfusion.Windows.Forms.Chart.ChartSeries
        Dim ChartCustomShapeInfo1 As Syncfusion.Windows.Forms.Chart.ChartCustomShapeInfo = New Syncfusion.Windows.Forms.Chart.ChartCustomShapeInfo
        Dim ChartLineInfo1 As Syncfusion.Windows.Forms.Chart.ChartLineInfo = New Syncfusion.Windows.Forms.Chart.ChartLineInfo
        Dim ChartSeries2 As Syncfusion.Windows.Forms.Chart.ChartSeries = New Syncfusion.Windows.Forms.Chart.ChartSeries
        Dim ChartCustomShapeInfo2 As Syncfusion.Windows.Forms.Chart.ChartCustomShapeInfo = New Syncfusion.Windows.Forms.Chart.ChartCustomShapeInfo

        Me.mainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.menuItemExpandAll = New System.Windows.Forms.MenuItem
        Me.menuItemCollapseAll = New System.Windows.Forms.MenuItem
        Me.menuItem7 = New System.Windows.Forms.MenuItem
        Me.miFiltro = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.menuItemPrint = New System.Windows.Forms.MenuItem
        Me.menuItemPrintPreview = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.menuItemExit = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.miExportaExcel = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.miDelfinet = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.Button1 = New System.Windows.Forms.Button
        Me.dtpDesdeTime = New System.Windows.Forms.DateTimePicker
        Me.dtpHastaTime = New System.Windows.Forms.DateTimePicker
        Me.dtpDesdeDate = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpHastaDate = New System.Windows.Forms.DateTimePicker
        Me.ChartControl1 = New Syncfusion.Windows.Forms.Chart.ChartControl
        Me.gridGroupingControl1 = New Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl
        Me.cboCliente = New System.Windows.Forms.ComboBox
        Me.cboTurnos = New System.Windows.Forms.ComboBox
        Me.LblResultados = New System.Windows.Forms.Label
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.checkBoxAdv1 = New Syncfusion.Windows.Forms.Tools.CheckBoxAdv
        Me.butIrish = New System.Windows.Forms.Button
        Me.chbCombos = New System.Windows.Forms.CheckBox
        Me.ButRepGrupal = New System.Windows.Forms.Button
        Me.butCombos = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.butVentasTotales = New System.Windows.Forms.Button
        CType(Me.gridGroupingControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.checkBoxAdv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuItem1, Me.MenuItem2})
        '
        'menuItem1
        '
        Me.menuItem1.Index = 0
        Me.menuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuItemExpandAll, Me.menuItemCollapseAll, Me.menuItem7, Me.miFiltro, Me.MenuItem5, Me.MenuItem6, Me.menuItemPrint, Me.menuItemPrintPreview, Me.MenuItem4, Me.menuItemExit})
        Me.menuItem1.Text = "&File"
        '
        'menuItemExpandAll
        '
        Me.menuItemExpandAll.Index = 0
        Me.menuItemExpandAll.Text = "&Expandir Todo"
        '
        'menuItemCollapseAll
        '
        Me.menuItemCollapseAll.Index = 1
        Me.menuItemCollapseAll.Text = "&Collapsar Todo"
        '
        'menuItem7
        '
        Me.menuItem7.Index = 2
        Me.menuItem7.Text = "-"
        '
        'miFiltro
        '
        Me.miFiltro.Index = 3
        Me.miFiltro.Text = "Filtro"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "-"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "Imprimir en Ticket"
        '
        'menuItemPrint
        '
        Me.menuItemPrint.Index = 6
        Me.menuItemPrint.Text = "&Imprimir"
        '
        'menuItemPrintPreview
        '
        Me.menuItemPrintPreview.Index = 7
        Me.menuItemPrintPreview.Text = "Vista Previa"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 8
        Me.MenuItem4.Text = "-"
        '
        'menuItemExit
        '
        Me.menuItemExit.Index = 9
        Me.menuItemExit.Text = "Salir"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miExportaExcel, Me.MenuItem3, Me.MenuItem8, Me.miDelfinet, Me.MenuItem9, Me.MenuItem10})
        Me.MenuItem2.Text = "Exportar"
        '
        'miExportaExcel
        '
        Me.miExportaExcel.Index = 0
        Me.miExportaExcel.Text = "Archivo de Excel"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "Archivo PDF"
        Me.MenuItem3.Visible = False
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 2
        Me.MenuItem8.Text = "Gestion Ventas"
        '
        'miDelfinet
        '
        Me.miDelfinet.Index = 3
        Me.miDelfinet.Text = "DelfinNet x día"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 4
        Me.MenuItem9.Text = "DelfinNet agrupado"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 5
        Me.MenuItem10.Text = "ControlTotal"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(632, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(58, 23)
        Me.Button1.TabIndex = 46
        Me.Button1.Text = "Generar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'dtpDesdeTime
        '
        Me.dtpDesdeTime.CustomFormat = "HH:mm"
        Me.dtpDesdeTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDesdeTime.Location = New System.Drawing.Point(126, 5)
        Me.dtpDesdeTime.Name = "dtpDesdeTime"
        Me.dtpDesdeTime.ShowUpDown = True
        Me.dtpDesdeTime.Size = New System.Drawing.Size(61, 20)
        Me.dtpDesdeTime.TabIndex = 45
        Me.dtpDesdeTime.Value = New Date(2012, 9, 6, 8, 0, 0, 0)
        '
        'dtpHastaTime
        '
        Me.dtpHastaTime.CustomFormat = "HH:mm"
        Me.dtpHastaTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHastaTime.Location = New System.Drawing.Point(314, 5)
        Me.dtpHastaTime.Name = "dtpHastaTime"
        Me.dtpHastaTime.ShowUpDown = True
        Me.dtpHastaTime.Size = New System.Drawing.Size(62, 20)
        Me.dtpHastaTime.TabIndex = 44
        Me.dtpHastaTime.Value = New Date(2012, 9, 6, 8, 0, 0, 0)
        '
        'dtpDesdeDate
        '
        Me.dtpDesdeDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesdeDate.Location = New System.Drawing.Point(44, 5)
        Me.dtpDesdeDate.Name = "dtpDesdeDate"
        Me.dtpDesdeDate.Size = New System.Drawing.Size(80, 20)
        Me.dtpDesdeDate.TabIndex = 43
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(193, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Hasta:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Desde:"
        '
        'dtpHastaDate
        '
        Me.dtpHastaDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHastaDate.Location = New System.Drawing.Point(232, 5)
        Me.dtpHastaDate.Name = "dtpHastaDate"
        Me.dtpHastaDate.Size = New System.Drawing.Size(80, 20)
        Me.dtpHastaDate.TabIndex = 40
        '
        'ChartControl1
        '
        Me.ChartControl1.ChartArea.BackInterior = New Syncfusion.Drawing.BrushInfo(System.Drawing.Color.Transparent)
        Me.ChartControl1.ChartArea.CursorLocation = New System.Drawing.Point(0, 0)
        Me.ChartControl1.ChartArea.CursorReDraw = False
        Me.ChartControl1.ChartInterior = New Syncfusion.Drawing.BrushInfo(System.Drawing.Color.FromArgb(CType(CType(209, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(235, Byte), Integer)))
        Me.ChartControl1.CustomPalette = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(51, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(187, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(48, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(54, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(106, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(66, Byte), Integer))}
        Me.ChartControl1.DataSourceName = "[none]"
        Me.ChartControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartControl1.ElementsSpacing = 0
        Me.ChartControl1.IsWindowLess = False
        Me.ChartControl1.Legend.Location = New System.Drawing.Point(1114, 45)
        Me.ChartControl1.Localize = Nothing
        Me.ChartControl1.Location = New System.Drawing.Point(0, 0)
        Me.ChartControl1.Name = "ChartControl1"
        Me.ChartControl1.PrimaryXAxis.LogLabelsDisplayMode = Syncfusion.Windows.Forms.Chart.LogLabelsDisplayMode.[Default]
        Me.ChartControl1.PrimaryXAxis.Margin = True
        Me.ChartControl1.PrimaryXAxis.TitleColor = System.Drawing.SystemColors.ControlText
        Me.ChartControl1.PrimaryYAxis.LogLabelsDisplayMode = Syncfusion.Windows.Forms.Chart.LogLabelsDisplayMode.[Default]
        Me.ChartControl1.PrimaryYAxis.Margin = True
        Me.ChartControl1.PrimaryYAxis.TitleColor = System.Drawing.SystemColors.ControlText
        ChartSeries1.FancyToolTip.ResizeInsideSymbol = True
        ChartSeries1.Name = "Default0"
        ChartSeries1.Resolution = CType(0, Double)
        ChartSeries1.StackingGroup = "Default Group"
        ChartSeries1.Style.AltTagFormat = ""
        ChartSeries1.Style.DisplayText = True
        ChartSeries1.Style.DrawTextShape = False
        ChartSeries1.Style.TextOrientation = CType(1, Syncfusion.Windows.Forms.Chart.ChartTextOrientation)
        ChartLineInfo1.Alignment = System.Drawing.Drawing2D.PenAlignment.Center
        ChartLineInfo1.Color = System.Drawing.SystemColors.ControlText
        ChartLineInfo1.DashPattern = Nothing
        ChartLineInfo1.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        ChartLineInfo1.Width = 1.0!
        ChartCustomShapeInfo1.Border = ChartLineInfo1
        ChartCustomShapeInfo1.Color = System.Drawing.SystemColors.HighlightText
        ChartCustomShapeInfo1.Type = CType(1, Syncfusion.Windows.Forms.Chart.ChartCustomShape)
        ChartSeries1.Style.TextShape = ChartCustomShapeInfo1
        ChartSeries1.Text = "Default0"
        ChartSeries2.FancyToolTip.ResizeInsideSymbol = True
        ChartSeries2.Name = "Default1"
        ChartSeries2.Resolution = CType(0, Double)
        ChartSeries2.StackingGroup = "Default Group"
        ChartSeries2.Style.AltTagFormat = ""
        ChartSeries2.Style.DisplayText = True
        ChartSeries2.Style.DrawTextShape = False
        ChartSeries2.Style.TextOrientation = CType(1, Syncfusion.Windows.Forms.Chart.ChartTextOrientation)
        ChartCustomShapeInfo2.Border = ChartLineInfo1
        ChartCustomShapeInfo2.Color = System.Drawing.SystemColors.HighlightText
        ChartCustomShapeInfo2.Type = CType(1, Syncfusion.Windows.Forms.Chart.ChartCustomShape)
        ChartSeries2.Style.TextShape = ChartCustomShapeInfo2
        ChartSeries2.Text = "Default1"
        Me.ChartControl1.Series.Add(ChartSeries1)
        Me.ChartControl1.Series.Add(ChartSeries2)
        Me.ChartControl1.SeriesHighlight = True
        Me.ChartControl1.Size = New System.Drawing.Size(1205, 277)
        Me.ChartControl1.TabIndex = 48
        Me.ChartControl1.Text = "Ventas"
        Me.ChartControl1.Title.Name = "Default"
        Me.ChartControl1.Titles.Add(Me.ChartControl1.Title)
        Me.ChartControl1.VisualTheme = ""
        '
        'gridGroupingControl1
        '
        Me.gridGroupingControl1.AlphaBlendSelectionColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.gridGroupingControl1.BackColor = System.Drawing.SystemColors.Window
        Me.gridGroupingControl1.ColorStyles = CType(5, Syncfusion.Windows.Forms.ColorStyles)
        Me.gridGroupingControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridGroupingControl1.GridOfficeScrollBars = CType(1, Syncfusion.Windows.Forms.OfficeScrollBars)
        Me.gridGroupingControl1.GridVisualStyles = CType(5, Syncfusion.Windows.Forms.GridVisualStyles)
        Me.gridGroupingControl1.Location = New System.Drawing.Point(0, 0)
        Me.gridGroupingControl1.Name = "gridGroupingControl1"
        Me.gridGroupingControl1.ShowCurrentCellBorderBehavior = CType(4, Syncfusion.Windows.Forms.Grid.GridShowCurrentCellBorder)
        Me.gridGroupingControl1.ShowGroupDropArea = True
        Me.gridGroupingControl1.Size = New System.Drawing.Size(1205, 377)
        Me.gridGroupingControl1.TabIndex = 49
        Me.gridGroupingControl1.UseRightToLeftCompatibleTextBox = True
        '
        'cboCliente
        '
        Me.cboCliente.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCliente.FormattingEnabled = True
        Me.cboCliente.Location = New System.Drawing.Point(456, 4)
        Me.cboCliente.Name = "cboCliente"
        Me.cboCliente.Size = New System.Drawing.Size(175, 21)
        Me.cboCliente.TabIndex = 52
        '
        'cboTurnos
        '
        Me.cboTurnos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTurnos.FormattingEnabled = True
        Me.cboTurnos.Location = New System.Drawing.Point(704, 4)
        Me.cboTurnos.Name = "cboTurnos"
        Me.cboTurnos.Size = New System.Drawing.Size(151, 21)
        Me.cboTurnos.TabIndex = 54
        '
        'LblResultados
        '
        Me.LblResultados.AutoSize = True
        Me.LblResultados.Location = New System.Drawing.Point(859, -5)
        Me.LblResultados.Name = "LblResultados"
        Me.LblResultados.Size = New System.Drawing.Size(10, 13)
        Me.LblResultados.TabIndex = 55
        Me.LblResultados.Text = "-"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(2, 29)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.checkBoxAdv1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.gridGroupingControl1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ChartControl1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1205, 658)
        Me.SplitContainer1.SplitterDistance = 377
        Me.SplitContainer1.TabIndex = 56
        '
        'checkBoxAdv1
        '
        Me.checkBoxAdv1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.checkBoxAdv1.BeforeTouchSize = New System.Drawing.Size(77, 24)
        Me.checkBoxAdv1.Checked = True
        Me.checkBoxAdv1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBoxAdv1.DrawFocusRectangle = False
        Me.checkBoxAdv1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkBoxAdv1.Location = New System.Drawing.Point(1484, 0)
        Me.checkBoxAdv1.MetroColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(158, Byte), Integer), CType(CType(218, Byte), Integer))
        Me.checkBoxAdv1.Name = "checkBoxAdv1"
        Me.checkBoxAdv1.Size = New System.Drawing.Size(77, 24)
        Me.checkBoxAdv1.Style = CType(3, Syncfusion.Windows.Forms.Tools.CheckBoxAdvStyle)
        Me.checkBoxAdv1.TabIndex = 63
        Me.checkBoxAdv1.Text = "Seleccion"
        Me.checkBoxAdv1.ThemeName = "Metro"
        '
        'butIrish
        '
        Me.butIrish.Location = New System.Drawing.Point(856, 4)
        Me.butIrish.Name = "butIrish"
        Me.butIrish.Size = New System.Drawing.Size(61, 23)
        Me.butIrish.TabIndex = 57
        Me.butIrish.Text = "Resumen"
        Me.butIrish.UseVisualStyleBackColor = True
        '
        'chbCombos
        '
        Me.chbCombos.AutoSize = True
        Me.chbCombos.Location = New System.Drawing.Point(383, 7)
        Me.chbCombos.Name = "chbCombos"
        Me.chbCombos.Size = New System.Drawing.Size(70, 17)
        Me.chbCombos.TabIndex = 58
        Me.chbCombos.Text = "+Combos"
        Me.chbCombos.UseVisualStyleBackColor = True
        '
        'ButRepGrupal
        '
        Me.ButRepGrupal.Location = New System.Drawing.Point(1055, 4)
        Me.ButRepGrupal.Name = "ButRepGrupal"
        Me.ButRepGrupal.Size = New System.Drawing.Size(50, 23)
        Me.ButRepGrupal.TabIndex = 59
        Me.ButRepGrupal.Text = " Grupal"
        Me.ButRepGrupal.UseVisualStyleBackColor = True
        Me.ButRepGrupal.Visible = False
        '
        'butCombos
        '
        Me.butCombos.Location = New System.Drawing.Point(925, 4)
        Me.butCombos.Name = "butCombos"
        Me.butCombos.Size = New System.Drawing.Size(62, 23)
        Me.butCombos.TabIndex = 60
        Me.butCombos.Text = "Combos"
        Me.butCombos.UseVisualStyleBackColor = True
        Me.butCombos.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(993, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(58, 22)
        Me.Button2.TabIndex = 62
        Me.Button2.Text = "Por PC"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'butVentasTotales
        '
        Me.butVentasTotales.Location = New System.Drawing.Point(1107, 4)
        Me.butVentasTotales.Name = "butVentasTotales"
        Me.butVentasTotales.Size = New System.Drawing.Size(70, 23)
        Me.butVentasTotales.TabIndex = 63
        Me.butVentasTotales.Text = "Acumulada"
        Me.butVentasTotales.UseVisualStyleBackColor = True
        Me.butVentasTotales.Visible = False
        '
        'frmReporteVentas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1208, 688)
        Me.Controls.Add(Me.butVentasTotales)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.butCombos)
        Me.Controls.Add(Me.ButRepGrupal)
        Me.Controls.Add(Me.chbCombos)
        Me.Controls.Add(Me.butIrish)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.LblResultados)
        Me.Controls.Add(Me.cboTurnos)
        Me.Controls.Add(Me.cboCliente)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.dtpDesdeTime)
        Me.Controls.Add(Me.dtpHastaTime)
        Me.Controls.Add(Me.dtpDesdeDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpHastaDate)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmReporteVentas"
        Me.Text = "Reportes Ventas"
        CType(Me.gridGroupingControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.checkBoxAdv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents mainMenu1 As System.Windows.Forms.MainMenu
    Private WithEvents menuItem1 As System.Windows.Forms.MenuItem
    Private WithEvents menuItemExpandAll As System.Windows.Forms.MenuItem
    Private WithEvents menuItemCollapseAll As System.Windows.Forms.MenuItem
    Private WithEvents menuItem7 As System.Windows.Forms.MenuItem
    Private WithEvents menuItemPrint As System.Windows.Forms.MenuItem
    Private WithEvents menuItemPrintPreview As System.Windows.Forms.MenuItem
    Private WithEvents menuItemExit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents miExportaExcel As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents miFiltro As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dtpDesdeTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpHastaTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDesdeDate As System.Windows.Forms.DateTimePicker

End Class
