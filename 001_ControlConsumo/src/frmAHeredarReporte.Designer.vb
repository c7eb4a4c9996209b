<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAHeredarReporte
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.menuItemIni = New System.Windows.Forms.MenuItem()
        Me.menuItemExpandAll = New System.Windows.Forms.MenuItem()
        Me.menuItemCollapseAll = New System.Windows.Forms.MenuItem()
        Me.menuItem7 = New System.Windows.Forms.MenuItem()
        Me.miFiltro = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.menuItemPrint = New System.Windows.Forms.MenuItem()
        Me.menuItemPrintPreview = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.menuItemExit = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.miExportaExcel = New System.Windows.Forms.MenuItem()
        Me.miArchivoExcelSinFormato = New System.Windows.Forms.MenuItem()
        Me.GridGroupingControl2 = New Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl()
        CType(Me.GridGroupingControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuItemIni, Me.MenuItem2})
        '
        'menuItemIni
        '
        Me.menuItemIni.Index = 0
        Me.menuItemIni.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuItemExpandAll, Me.menuItemCollapseAll, Me.menuItem7, Me.miFiltro, Me.MenuItem5, Me.menuItemPrint, Me.menuItemPrintPreview, Me.MenuItem4, Me.menuItemExit})
        Me.menuItemIni.Text = "&Archivo"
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
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miExportaExcel, Me.miArchivoExcelSinFormato})
        Me.MenuItem2.Text = "Exportar"
        '
        'miExportaExcel
        '
        Me.miExportaExcel.Index = 0
        Me.miExportaExcel.Text = "Archivo de Excel"
        '
        'miArchivoExcelSinFormato
        '
        Me.miArchivoExcelSinFormato.Index = 1
        Me.miArchivoExcelSinFormato.Text = "Archivo de Excel S/F"
        '
        'GridGroupingControl2
        '
        Me.GridGroupingControl2.AlphaBlendSelectionColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridGroupingControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridGroupingControl2.Appearance.AnyCell.Font.Facename = "Verdana"
        Me.GridGroupingControl2.Appearance.AnyCell.TextColor = System.Drawing.Color.MidnightBlue
        Me.GridGroupingControl2.BackColor = System.Drawing.SystemColors.Window
        Me.GridGroupingControl2.ChildGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.GridVisualStyles = Syncfusion.Windows.Forms.GridVisualStyles.Office2007Blue
        Me.GridGroupingControl2.Location = New System.Drawing.Point(5, 35)
        Me.GridGroupingControl2.Name = "GridGroupingControl2"
        Me.GridGroupingControl2.NestedTableGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.ShowCurrentCellBorderBehavior = Syncfusion.Windows.Forms.Grid.GridShowCurrentCellBorder.HideKeyboard
        Me.GridGroupingControl2.ShowGroupDropArea = True
        Me.GridGroupingControl2.Size = New System.Drawing.Size(994, 581)
        Me.GridGroupingControl2.TabIndex = 39
        Me.GridGroupingControl2.TableOptions.GridLineBorder = New Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Flat, System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer)))
        Me.GridGroupingControl2.Text = "GridGroupingControl1"
        Me.GridGroupingControl2.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.TopLevelGroupOptions.ShowCaption = False
        Me.GridGroupingControl2.UseInvariantCulture = True
        Me.GridGroupingControl2.UseRightToLeftCompatibleTextBox = True
        Me.GridGroupingControl2.VersionInfo = "4.301.0.0"
        '
        'frmAHeredarReporte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 628)
        Me.Controls.Add(Me.GridGroupingControl2)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmAHeredarReporte"
        Me.Text = "Reportes"
        CType(Me.GridGroupingControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#Region "Codigo para Menu"
    Public WithEvents mainMenu1 As System.Windows.Forms.MainMenu
    Private WithEvents menuItemIni As System.Windows.Forms.MenuItem
    Private WithEvents menuItemExpandAll As System.Windows.Forms.MenuItem
    Private WithEvents menuItemCollapseAll As System.Windows.Forms.MenuItem
    Private WithEvents menuItem7 As System.Windows.Forms.MenuItem
    Private WithEvents menuItemPrint As System.Windows.Forms.MenuItem
    Private WithEvents menuItemPrintPreview As System.Windows.Forms.MenuItem
    Private WithEvents menuItemExit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents miExportaExcel As System.Windows.Forms.MenuItem
    Friend WithEvents miFiltro As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Public WithEvents GridGroupingControl2 As Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl
    Friend WithEvents miArchivoExcelSinFormato As System.Windows.Forms.MenuItem
#End Region

End Class
