<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportePagos
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.menuItemExpandAll = New System.Windows.Forms.MenuItem
        Me.menuItemCollapseAll = New System.Windows.Forms.MenuItem
        Me.menuItem7 = New System.Windows.Forms.MenuItem
        Me.miFiltro = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.menuItemPrint = New System.Windows.Forms.MenuItem
        Me.menuItemPrintPreview = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.menuItemExit = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.miExportaExcel = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.gridGroupingControl1 = New Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl
        Me.chbFechaVenta = New System.Windows.Forms.CheckBox
        Me.dtpHastaDate = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpDesdeDate = New System.Windows.Forms.DateTimePicker
        Me.dtpHastaTime = New System.Windows.Forms.DateTimePicker
        Me.dtpDesdeTime = New System.Windows.Forms.DateTimePicker
        Me.Button1 = New System.Windows.Forms.Button
        Me.cboCliente = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboTurnos = New System.Windows.Forms.ComboBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.chbagrupadorID = New System.Windows.Forms.CheckBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.chbFactura = New System.Windows.Forms.CheckBox
        Me.chbMesas = New System.Windows.Forms.CheckBox
        Me.Button4 = New System.Windows.Forms.Button
        CType(Me.gridGroupingControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuItem1, Me.MenuItem2})
        '
        'menuItem1
        '
        Me.menuItem1.Index = 0
        Me.menuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuItemExpandAll, Me.menuItemCollapseAll, Me.menuItem7, Me.miFiltro, Me.MenuItem5, Me.menuItemPrint, Me.menuItemPrintPreview, Me.MenuItem4, Me.menuItemExit})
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
        'menuItemPrint
        '
        Me.menuItemPrint.Index = 5
        Me.menuItemPrint.Text = "&Imprimir"
        '
        'menuItemPrintPreview
        '
        Me.menuItemPrintPreview.Index = 6
        Me.menuItemPrintPreview.Text = "Vista Previa"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 7
        Me.MenuItem4.Text = "-"
        '
        'menuItemExit
        '
        Me.menuItemExit.Index = 8
        Me.menuItemExit.Text = "Salir"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miExportaExcel, Me.MenuItem3})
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
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Desde:"
        '
        'gridGroupingControl1
        '
        Me.gridGroupingControl1.AlphaBlendSelectionColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.gridGroupingControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridGroupingControl1.BackColor = System.Drawing.SystemColors.Window
        Me.gridGroupingControl1.ColorStyles = Syncfusion.Windows.Forms.ColorStyles.Office2007
        Me.gridGroupingControl1.GridOfficeScrollBars = Syncfusion.Windows.Forms.OfficeScrollBars.Office2007
        Me.gridGroupingControl1.GridVisualStyles = Syncfusion.Windows.Forms.GridVisualStyles.Office2007Blue
        Me.gridGroupingControl1.Location = New System.Drawing.Point(0, 60)
        Me.gridGroupingControl1.Name = "gridGroupingControl1"
        Me.gridGroupingControl1.ShowCurrentCellBorderBehavior = Syncfusion.Windows.Forms.Grid.GridShowCurrentCellBorder.VisualStyle
        Me.gridGroupingControl1.ShowGroupDropArea = True
        Me.gridGroupingControl1.Size = New System.Drawing.Size(1165, 431)
        Me.gridGroupingControl1.TabIndex = 49
        Me.gridGroupingControl1.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.gridGroupingControl1.UseRightToLeftCompatibleTextBox = True
        '
        'chbFechaVenta
        '
        Me.chbFechaVenta.AutoSize = True
        Me.chbFechaVenta.Location = New System.Drawing.Point(599, 2)
        Me.chbFechaVenta.Name = "chbFechaVenta"
        Me.chbFechaVenta.Size = New System.Drawing.Size(117, 17)
        Me.chbFechaVenta.TabIndex = 56
        Me.chbFechaVenta.Text = "Ver fecha de venta"
        Me.chbFechaVenta.UseVisualStyleBackColor = True
        '
        'dtpHastaDate
        '
        Me.dtpHastaDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHastaDate.Location = New System.Drawing.Point(315, 23)
        Me.dtpHastaDate.Name = "dtpHastaDate"
        Me.dtpHastaDate.Size = New System.Drawing.Size(111, 20)
        Me.dtpHastaDate.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(277, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Hasta:"
        '
        'dtpDesdeDate
        '
        Me.dtpDesdeDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesdeDate.Location = New System.Drawing.Point(45, 23)
        Me.dtpDesdeDate.Name = "dtpDesdeDate"
        Me.dtpDesdeDate.Size = New System.Drawing.Size(111, 20)
        Me.dtpDesdeDate.TabIndex = 43
        '
        'dtpHastaTime
        '
        Me.dtpHastaTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpHastaTime.Location = New System.Drawing.Point(432, 23)
        Me.dtpHastaTime.Name = "dtpHastaTime"
        Me.dtpHastaTime.ShowUpDown = True
        Me.dtpHastaTime.Size = New System.Drawing.Size(93, 20)
        Me.dtpHastaTime.TabIndex = 44
        Me.dtpHastaTime.Value = New Date(2012, 9, 6, 8, 0, 0, 0)
        '
        'dtpDesdeTime
        '
        Me.dtpDesdeTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpDesdeTime.Location = New System.Drawing.Point(162, 23)
        Me.dtpDesdeTime.Name = "dtpDesdeTime"
        Me.dtpDesdeTime.ShowUpDown = True
        Me.dtpDesdeTime.Size = New System.Drawing.Size(93, 20)
        Me.dtpDesdeTime.TabIndex = 45
        Me.dtpDesdeTime.Value = New Date(2012, 9, 6, 8, 0, 0, 0)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(793, 22)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 46
        Me.Button1.Text = "Generar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cboCliente
        '
        Me.cboCliente.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCliente.FormattingEnabled = True
        Me.cboCliente.Location = New System.Drawing.Point(596, 23)
        Me.cboCliente.Name = "cboCliente"
        Me.cboCliente.Size = New System.Drawing.Size(193, 21)
        Me.cboCliente.TabIndex = 50
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(547, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Equipos:"
        '
        'cboTurnos
        '
        Me.cboTurnos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTurnos.FormattingEnabled = True
        Me.cboTurnos.Location = New System.Drawing.Point(874, 23)
        Me.cboTurnos.Name = "cboTurnos"
        Me.cboTurnos.Size = New System.Drawing.Size(139, 21)
        Me.cboTurnos.TabIndex = 55
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(1016, 9)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 41)
        Me.Button2.TabIndex = 57
        Me.Button2.Text = "Generar Detalle"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'chbagrupadorID
        '
        Me.chbagrupadorID.AutoSize = True
        Me.chbagrupadorID.Location = New System.Drawing.Point(722, 2)
        Me.chbagrupadorID.Name = "chbagrupadorID"
        Me.chbagrupadorID.Size = New System.Drawing.Size(86, 17)
        Me.chbagrupadorID.TabIndex = 58
        Me.chbagrupadorID.Text = "AgrupadorID"
        Me.chbagrupadorID.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(1097, 27)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(65, 25)
        Me.Button3.TabIndex = 59
        Me.Button3.Text = "Anticipos"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'chbFactura
        '
        Me.chbFactura.AutoSize = True
        Me.chbFactura.Location = New System.Drawing.Point(814, 2)
        Me.chbFactura.Name = "chbFactura"
        Me.chbFactura.Size = New System.Drawing.Size(62, 17)
        Me.chbFactura.TabIndex = 60
        Me.chbFactura.Text = "Factura"
        Me.chbFactura.UseVisualStyleBackColor = True
        '
        'chbMesas
        '
        Me.chbMesas.AutoSize = True
        Me.chbMesas.Location = New System.Drawing.Point(882, 2)
        Me.chbMesas.Name = "chbMesas"
        Me.chbMesas.Size = New System.Drawing.Size(57, 17)
        Me.chbMesas.TabIndex = 60
        Me.chbMesas.Text = "Mesas"
        Me.chbMesas.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(1097, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(65, 23)
        Me.Button4.TabIndex = 61
        Me.Button4.Text = "QR"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'frmReportePagos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1169, 496)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.chbMesas)
        Me.Controls.Add(Me.chbFactura)
        Me.Controls.Add(Me.chbagrupadorID)
        Me.Controls.Add(Me.chbFechaVenta)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.cboTurnos)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboCliente)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.dtpDesdeTime)
        Me.Controls.Add(Me.dtpHastaTime)
        Me.Controls.Add(Me.dtpDesdeDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpHastaDate)
        Me.Controls.Add(Me.gridGroupingControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmReportePagos"
        Me.Text = "Reportes Cobranzas"
        CType(Me.gridGroupingControl1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents gridGroupingControl1 As Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl
    Friend WithEvents chbFechaVenta As System.Windows.Forms.CheckBox
    Friend WithEvents dtpHastaDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDesdeDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpHastaTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDesdeTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cboCliente As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboTurnos As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chbagrupadorID As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents chbFactura As System.Windows.Forms.CheckBox
    Friend WithEvents chbMesas As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
End Class
