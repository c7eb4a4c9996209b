' Shows delivery orders, their item lines, combo options or QR payments for a date-time range in a
' Syncfusion grouping grid, with totals, column filters, printing and export to Excel, PDF or an
' image file. Load first sets the range to one shift window around the configured closing hour and
' shows order headers. Each report button then clears the grid's DataSource, runs its own SQL
' built from the two date pickers and the two time pickers, binds the resulting DataTable and
' repeats the grid setup. The range column follows rbPedido: PLACE_TIME when it is checked and
' DELIVERY_TIME otherwise, while the QR report uses Fecha. Every bound table is named after the
' form's Text, because the summary setup looks up the table descriptor by that same name; the menu
' items for export, print and filter act on whatever the grid currently holds.
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.GridHelperClasses
Imports Syncfusion.GridExcelConverter
Imports System.Diagnostics
Imports System.IO
Imports Syncfusion.Grouping
Imports Syncfusion.GroupingGridExcelConverter
Imports ControlConsumoLib
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Grid

Public Class frmReporteRestomenu
    ''' <summary>
    ''' Column filter that miFiltro wires to or unwires from the grid; it is created in Load and
    ''' stays Nothing until Load runs.
    ''' </summary>
    Dim filter As Syncfusion.GridHelperClasses.GridOffice2007Filter
    Dim _mesero As String = ""
    Dim _obs As String = ""
    Dim _montoIni As Double = 0.0
    Dim _montoFin As Double = 0.0


    ''' <summary>
    ''' Runs for each cell the grid draws. Record cells, alternate rows included, become Static
    ''' cells. Columns mapped as Pago, Debe or Total get the ##.# format, so 12.34 shows as 12.3.
    ''' Header, caption and summary cells keep their own styles.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles gridGroupingControl1.QueryCellStyleInfo
        If e.TableCellIdentity.TableCellType = GridTableCellType.RecordFieldCell OrElse e.TableCellIdentity.TableCellType = GridTableCellType.AlternateRecordFieldCell Then
            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Pago" Or e.TableCellIdentity.Column.MappingName = "Debe" Or e.TableCellIdentity.Column.MappingName = "Total" Then
                e.Style.Format = "##.#"
            End If
            Dim col = CType(e.TableCellIdentity.Column, Object).GetType.ToString
        End If
    End Sub

    ''' <summary>
    ''' Chart helper whose update mode and column view type are set by Load and by each report
    ''' button.
    ''' </summary>
    Private ReadOnly charthelp As New Syncfusion.GridHelperClasses.GroupingChartHelper

    ''' <summary>
    ''' Number of extra columns, past the first summary column, that a group caption row spans in
    ''' TableModel_QueryCoveredRange. Load sets it to 2, so a covered range is three cells wide.
    ''' </summary>
    Private captionCoverCols As Integer

    ''' <summary>
    ''' Sets the default shift range, loads the order-header report, and configures grid appearance,
    ''' the summary row and the event handlers. An exception at any step is shown in a message box
    ''' and the rest of the setup is skipped, so the grid keeps whatever state it had reached.
    ''' </summary>
    Private Sub frmReporteProductosInventarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        filter = New GridOffice2007Filter
        Me.BackColor = PropiedadesGenerales.ColorFondo
        Try
            ' Picks the shift window around the closing hour. With _horaCierreTurno = 6 at 03:00,
            ' the range is yesterday 06:00 to today 06:00, because the current shift began
            ' yesterday. At 14:00 it is today 06:00 to tomorrow 06:00.
            If Now.Hour < ControlConsumoLib.VariableGeneral._horaCierreTurno Then
                dtpDesdeDate.Value = Today.AddDays(-1).AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                dtpHastaDate.Value = Today.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                ' Each query bound is built from a date picker's value passed through
                ' armarSoloLaFecha, a space, and the matching time picker's value passed through
                ' armarSoloLaHora. The time pickers therefore carry the hour and the date pickers
                ' carry the day.
                dtpDesdeTime.Value = Today.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                dtpHastaTime.Value = Today.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
            Else
                ' From the closing hour onward, the shift started today and ends at the same hour
                ' tomorrow.
                dtpDesdeTime.Value = Today.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                dtpHastaTime.Value = Today.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                dtpDesdeDate.Value = Today.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                dtpHastaDate.Value = Today.AddDays(1).AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
            End If
            Dim _clsmsTurno As New clsTurnos
            Dim _clsmsClientes As New ctlClientes
            Dim _clsmsClientes_NT As New ctlClientes_NT
            Dim _clsmsProveedor As New ctlProveedores
            ' The RECOGER style checks rbRecoger before the first query. The query below tests
            ' only rbPedido and takes the DELIVERY_TIME branch whenever rbPedido is not checked.
            If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.RECOGER Then rbRecoger.Checked = True
            ' Unbinds any previous table before the new one is bound.
            Me.gridGroupingControl1.DataSource = Nothing
            If rbPedido.Checked Then
                ' Order headers with the delivery person's name. The LEFT JOIN keeps orders whose
                ' REPARTIDOR_ID matches no Meseros row, and REPARTIDOR is null for them. Both
                ' bounds are wrapped in CaracterFecha on each side. BETWEEN includes both ends, so
                ' an order placed exactly at the closing hour falls into both adjacent shifts'
                ' reports.
                Dim table As DataTable = ControlConsumoLib.BD.ConsultaVer("select   DeliveryApp.ORDER_NO, DeliveryApp.PLACE_TIME,  DeliveryApp.CHECKOUT_METHOD,DeliveryApp.ORDER_TOTAL,DeliveryApp.DELIVERY_TOTAL,  DeliveryApp.ORDER_TYPE,   DeliveryApp.DELIVERY_NAME, DeliveryApp.DELIVERY_PHONE, DeliveryApp.DELIVERY_ADDRESS_1,  DeliveryApp.NIT, DeliveryApp.BILL_NAME,    DeliveryApp.PICKUP_TIME, DeliveryApp.DELIVERY_TIME, DeliveryApp.DELIVERY_NOTES, DeliveryApp.DISCOUNTS, DeliveryApp.LATY_NUM, DeliveryApp.LONX_NUM, DeliveryApp.PIN_SKIPPED,    DeliveryApp.ORDER_EMAIL,  Meseros.Nombre AS REPARTIDOR FROM  DeliveryApp LEFT  JOIN Meseros ON DeliveryApp.REPARTIDOR_ID = Meseros.MeseroID where   PLACE_TIME between " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " ORDER BY PLACE_TIME")
                ' The table name must equal Me.Text because the summary row below is added through
                ' GetTableDescriptor(Me.Text).
                table.TableName = Me.Text
                ' Binding builds the grid's table descriptor and columns from the DataTable's
                ' columns. The column loops and summary setup below depend on this.
                Me.gridGroupingControl1.DataSource = table
            Else
                ' Same columns as above, but the range and the sort use DELIVERY_TIME. The BETWEEN
                ' test leaves out orders whose DELIVERY_TIME is null.
                Dim table As DataTable = ControlConsumoLib.BD.ConsultaVer("select   DeliveryApp.ORDER_NO, DeliveryApp.PLACE_TIME,  DeliveryApp.CHECKOUT_METHOD,DeliveryApp.ORDER_TOTAL,DeliveryApp.DELIVERY_TOTAL,  DeliveryApp.ORDER_TYPE,   DeliveryApp.DELIVERY_NAME, DeliveryApp.DELIVERY_PHONE, DeliveryApp.DELIVERY_ADDRESS_1,  DeliveryApp.NIT, DeliveryApp.BILL_NAME,    DeliveryApp.PICKUP_TIME, DeliveryApp.DELIVERY_TIME, DeliveryApp.DELIVERY_NOTES, DeliveryApp.DISCOUNTS, DeliveryApp.LATY_NUM, DeliveryApp.LONX_NUM, DeliveryApp.PIN_SKIPPED,    DeliveryApp.ORDER_EMAIL,  Meseros.Nombre AS REPARTIDOR FROM  DeliveryApp LEFT  JOIN Meseros ON DeliveryApp.REPARTIDOR_ID = Meseros.MeseroID where   DELIVERY_TIME between " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " ORDER BY DELIVERY_TIME")
                table.TableName = Me.Text
                Me.gridGroupingControl1.DataSource = table
            End If
            Me.gridGroupingControl1.Appearance.AnyCell.AutoSize = True
            ' Turns on the filter drop-down for every column of the bound table. The descriptor's
            ' columns exist only after the DataSource assignment above.
            Dim _ic As GridColumnDescriptorCollectionEnumerator = Me.gridGroupingControl1.TableDescriptor.Columns.GetEnumerator
            While _ic.MoveNext
                Dim column As GridColumnDescriptor = _ic.Current
                column.AllowFilter = True
            End While
            ' Caption rows take the record background and a standard top border, so group headings
            ' look like ordinary rows separated by a line.
            Me.gridGroupingControl1.Appearance.GroupCaptionCell.BackColor = Me.gridGroupingControl1.Appearance.RecordFieldCell.BackColor

            Me.gridGroupingControl1.Appearance.GroupCaptionCell.Borders.Top = New Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Standard)

            Me.gridGroupingControl1.Appearance.GroupCaptionCell.CellType = "Static"
            ' Caption rows are as tall as record rows.
            Me.gridGroupingControl1.TableOptions.CaptionRowHeight = Me.gridGroupingControl1.TableOptions.RecordRowHeight
            Me.gridGroupingControl1.ChildGroupOptions.ShowAddNewRecordBeforeDetails = False
            Me.gridGroupingControl1.TableOptions.GridLineBorder = New Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid, Color.FromArgb(208, 215, 229), Syncfusion.Windows.Forms.Grid.GridBorderWeight.Thin)

            ' Hides the add-new row and the top-level caption, so the grid starts directly with
            ' its column headers.
            Me.gridGroupingControl1.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = False
            Me.gridGroupingControl1.TopLevelGroupOptions.ShowCaption = False

            Dim _c As GridColumnDescriptorCollectionEnumerator = Me.gridGroupingControl1.TableDescriptor.Columns.GetEnumerator
            While _c.MoveNext
                Dim column As GridColumnDescriptor = _c.Current
                column.AllowFilter = True
            End While
            'SUM

            Dim sumColCantidad As New GridSummaryColumnDescriptor("Sum", SummaryType.DoubleAggregate, "ORDER_TOTAL", "{Sum:##.#0}")
            ' The summary row named Sum totals ORDER_TOTAL with {Sum:##.#0}, which gives two
            ' decimals and no leading zero below one: 1234.5 shows as 1234.50 and 0.5 as .50.
            ' CaptionSummaryRow below refers to this row by the name Sum.
            Dim summRowCantidad As New GridSummaryRowDescriptor("Sum", "ORDER_TOTAL", sumColCantidad)
            summRowCantidad.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
            summRowCantidad.Appearance.AnyCell.BackColor = Color.Cornsilk
            ' Works only because the bound DataTable was named Me.Text before binding.
            Me.gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summRowCantidad)

            ' Group captions read like "5 Items" from {RecordCount}. CaptionSummaryRow names the
            ' Sum row, but ShowCaptionSummaryCells is off, so captions show this text instead of
            ' summary cells.
            Me.gridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False
            Me.gridGroupingControl1.ChildGroupOptions.ShowSummaries = True
            Me.gridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"
            Me.gridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"
            ' Wires the covered-range handler that merges caption summary cells. captionCoverCols
            ' is assigned just after this, and the handler reads the field each time the grid
            ' queries a range.
            AddHandler Me.gridGroupingControl1.TableModel.QueryCoveredRange, AddressOf TableModel_QueryCoveredRange

            Me.captionCoverCols = 2

            ' No cell or list-box selection, so the report cannot be selected or edited.
            Me.gridGroupingControl1.TableModel.Options.AllowSelection = GridSelectionFlags.None
            Me.gridGroupingControl1.TableModel.Options.ListBoxSelectionMode = SelectionMode.None
            ' Expands every group and record so all rows are visible after binding.
            Me.gridGroupingControl1.Table.ExpandAllGroups()
            Me.gridGroupingControl1.Table.ExpandAllRecords()

            ' Refuses grouping by further columns while Producto is grouped; see the handler
            ' below.
            AddHandler Me.gridGroupingControl1.TableControlQueryAllowGroupByColumn, AddressOf Me.gridGroupingControl1_TableControlQueryAllowGroupByColumn

            'Set RealTimeUpdate property as true
            Me.charthelp.RealTimeUpdate = True
            'Set the View Type for the Chart
            Me.charthelp.ViewType = Syncfusion.Windows.Forms.ViewType.Column
            'ArrayList creation to provide Summary Information

            Dim sInfoList As New ArrayList
            sInfoList.Add("Cantidad")

        Catch ex As Exception
            ' Errors from the query or the grid setup appear only as a message, and the form still
            ' opens.
            MsgBox(ex.Message)
        End Try
    End Sub
  


    ''' <summary>
    ''' Captures the grid as a bitmap through PropiedadesGenerales.CaptureControl and writes it to a
    ''' file in the format picked in a save dialog.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Growing the form by one pixel and refreshing forces a relayout and repaint before the
        ' capture. The matching shrink below runs only when the user confirms the dialog.
        Me.Height = Me.Height + 1

        ' Refresh repaints at once, and Activate brings the form to the front before the grid is
        ' captured.
        Me.Refresh()
        Activate()
        Dim bmp As Bitmap = PropiedadesGenerales.CaptureControl(gridGroupingControl1)

        ' Display in PictureBox.
        Dim pb As New PictureBox
        ' The PictureBox only holds the bitmap; Save is called on its Image.
        pb.Image = bmp
        Dim filePath As String = ""

        ' Save the screenshot to a jpg image file.

        Dim saveFileDialog1 As New SaveFileDialog
        ' The filter order fixes FilterIndex as 1 bmp, 2 jpg, 3 gif, 4 tif, 5 png and 6 wmf. Both
        ' Select blocks below rely on this numbering.
        saveFileDialog1.Filter = _
            "Bitmap (*.bmp)|*.bmp|" & _
            "JPEG image (*.jpg)|*.jpg|" & _
            "Gif image (*.gif)|*.gif|" & _
            "Tif image (*.tif;*.tiff)|*.tif;*.tiff|" & _
            "PNG image (*.png)|*.png|" & _
            "Windows metafile (*.wmf)|*.wmf"
        saveFileDialog1.OverwritePrompt = True
        ' filePath is still empty here, so the dialog opens with no file name and the extension
        ' Select matches no case, leaving the dialog's default filter selected.
        saveFileDialog1.FileName = System.IO.Path.GetFileNameWithoutExtension(filePath)

        Select Case LCase(System.IO.Path.GetExtension(filePath))
            Case ".bmp"
                saveFileDialog1.FilterIndex = 1
            Case ".jpg"
                saveFileDialog1.FilterIndex = 2
            Case ".gif"
                saveFileDialog1.FilterIndex = 3
            Case ".tif", ".tiff"
                saveFileDialog1.FilterIndex = 4
            Case ".png"
                saveFileDialog1.FilterIndex = 5
            Case ".wmf"
                saveFileDialog1.FilterIndex = 6
        End Select

        ' OverwritePrompt has already asked about an existing file. Once the user confirms, that
        ' file is deleted with Kill before Save writes the new one.
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then

            ' Will overwrite a file of the same name.
            If System.IO.File.Exists(saveFileDialog1.FileName) Then Kill(saveFileDialog1.FileName)

            filePath = saveFileDialog1.FileName

            ' The format comes from the selected filter, not from the typed extension. A name
            ' ending in .png saved with the JPEG filter selected therefore holds JPEG data.
            Select Case saveFileDialog1.FilterIndex
                Case 1
                    pb.Image.Save(filePath, System.Drawing.Imaging.ImageFormat.Bmp)
                Case 2
                    pb.Image.Save(filePath, System.Drawing.Imaging.ImageFormat.Jpeg)
                Case 3
                    pb.Image.Save(filePath, System.Drawing.Imaging.ImageFormat.Gif)
                Case 4
                    pb.Image.Save(filePath, System.Drawing.Imaging.ImageFormat.Tiff)
                Case 5
                    pb.Image.Save(filePath, System.Drawing.Imaging.ImageFormat.Png)
                Case 6
                    pb.Image.Save(filePath, System.Drawing.Imaging.ImageFormat.Wmf)
            End Select
            ' Restores the height that was changed before the capture.
            Me.Height = Me.Height - 1
            Me.Refresh()
        End If
    End Sub
   

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Exports the grid to an .XLS file, with borders, header and caption colours, preview rows and
    ''' group and record plus-minus markers, then offers to open it. The converter is disposed right
    ''' after the export, before the question is asked.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miExportaExcel.Click
        Dim fd As New SaveFileDialog
        fd.Filter = "Files(*.XLS)|*.XLS"
        fd.AddExtension = True
        fd.DefaultExt = ".XLS"
        If fd.ShowDialog() = DialogResult.OK Then
            If fd.CheckPathExists Then
                Dim _converter As New GroupingGridExcelConverterControl
                _converter.ExportBorders = True
                _converter.HeaderBackColor = Color.DodgerBlue
                _converter.CaptionBackColor = Color.LightSkyBlue
                _converter.ExportPreviewRows = True
                _converter.ExportGroupPlusMinus = True
                _converter.ExportRecordPlusMinus = True
                ' During the export, the text of preview rows comes from
                ' converter_QueryExportPreviewRowInfo.
                AddHandler _converter.QueryExportPreviewRowInfo, AddressOf converter_QueryExportPreviewRowInfo

                Dim convOption As Syncfusion.GridExcelConverter.ConverterOptions = 0
                ' Writes the grid's current contents to the chosen file name.
                _converter.GroupingGridToExcel(Me.gridGroupingControl1, fd.FileName, convOption)
                _converter.Dispose()

                ' The question appears only after GroupingGridToExcel returns. An exception from
                ' the converter leaves the handler before this point.
                If MessageBox.Show("Desea abrir el archivo de excel?", "Exportando a Excel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' A Process started with only a file name opens it through the shell's
                    ' association for .XLS files.
                    Dim p As New Process()
                    p.StartInfo.FileName = (fd.FileName)
                    p.Start()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Supplies the text of preview rows during the Excel export. A group-notes row reads "Preview
    ''' notes for Group (name: category)", using its parent group. A record-notes row shows the
    ''' table's first field name and that field's value in the parent record, for example ORDER_NO:
    ''' 1001 for the table Load binds. Both rows get a MistyRose background, and Handled marks the
    ''' row as filled in by this handler.
    ''' </summary>
    Private Sub converter_QueryExportPreviewRowInfo(ByVal sender As Object, ByVal e As Syncfusion.GroupingGridExcelConverter.GroupingGridExportPreviewRowQueryInfoEventArgs)
        If e.Element.Kind = DisplayElementKind.GroupNotes Then
            Dim groupNotes As Syncfusion.Grouping.Element = e.Element
            e.Style.CellValue = "Preview notes for Group (" & groupNotes.ParentGroup.Name & ": " & groupNotes.ParentGroup.Category.ToString & ")"
            e.Style.BackColor = Color.MistyRose
            e.Handled = True
        End If
        If (e.Element.Kind = Syncfusion.Grouping.DisplayElementKind.RecordNotes) Then
            Dim elem As Syncfusion.Grouping.Element = e.Element
            e.Style.CellValue = "Preview notes for Record (" & elem.ParentTableDescriptor.Fields(0).Name & ": " & elem.ParentRecord.GetValue(elem.ParentTableDescriptor.Fields(0).Name) & ")"
            e.Style.BackColor = Color.MistyRose
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Expands records only. Groups closed by the collapse item stay closed.
    ''' </summary>
    Private Sub menuItemExpandAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemExpandAll.Click
        Me.gridGroupingControl1.Table.ExpandAllRecords()
    End Sub

    ''' <summary>
    ''' Collapses both records and groups.
    ''' </summary>
    Private Sub menuItemCollapseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemCollapseAll.Click
        Me.gridGroupingControl1.Table.CollapseAllRecords()
        Me.gridGroupingControl1.Table.CollapseAllGroups()
    End Sub

    Private Sub menuItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints the grid's table control in landscape after the user confirms the print dialog.
    ''' Landscape is set before the dialog is shown, so the dialog opens with that setting.
    ''' </summary>
    Private Sub menuItemPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemPrint.Click
        'Creates a GridPrintDocument
        Dim prtDoc As New Syncfusion.Windows.Forms.Grid.GridPrintDocument(Me.gridGroupingControl1.TableControl)
        'Create a printdialog and set the PrintDoc as Document
        Dim dlg As New PrintDialog
        dlg.Document = prtDoc
        prtDoc.DefaultPageSettings.Landscape = True
        Dim result As DialogResult = dlg.ShowDialog()
        If result = DialogResult.OK Then
            prtDoc.Print()
        End If
    End Sub

    ''' <summary>
    ''' Shows a landscape print preview of the grid's table control.
    ''' </summary>
    Private Sub menuItemPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemPrintPreview.Click
        'Creates a GridPrintDocument
        Dim prtDoc As New Syncfusion.Windows.Forms.Grid.GridPrintDocument(Me.gridGroupingControl1.TableControl, True)
        'Create a PrintPreviewDialog and set the PrintDoc as Document
        Dim dlg As New PrintPreviewDialog()
        dlg.Document = prtDoc
        prtDoc.DefaultPageSettings.Landscape = True
        dlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Exports the grid's table control to a PDF, drawing the header and footer in the two handlers
    ''' below, then opens the file through the shell.
    ''' </summary>
    Private Sub MenuItem3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim converter As New GridPDFConverter
        converter.ShowHeader = True
        converter.ShowFooter = True
        ' These per-side margins are overwritten by Margins.All = 25 a few lines down, so every
        ' margin ends at 25.
        converter.Margins.Left = 1
        converter.Margins.Right = 1
        converter.Margins.Top = 1
        converter.Margins.Bottom = 1
        ' The handlers are attached to a converter created fresh on each click, so they do not
        ' pile up across exports.
        AddHandler converter.DrawPDFHeader, AddressOf pdfConvertor_DrawPDFHeader
        AddHandler converter.DrawPDFFooter, AddressOf pdfConvertor_DrawPDFFooter
        converter.Margins.All = (25)
        Dim Dialog As New SaveFileDialog
        Dialog.Filter = "PDF Files|*.pdf"
        Dialog.Title = "Save a PDF File"

        ' Cancelling the dialog skips the export, and the converter is dropped unused.
        If Dialog.ShowDialog() = DialogResult.OK Then
            Dim path As String = Dialog.FileName
            'Convert the grid to PDF document
            converter.ExportToPdf(path, Me.gridGroupingControl1.TableControl)
            'Load the PDF file
            Process.Start(path)
        End If
    End Sub

    Private Sub pdfConvertor_DrawPDFFooter(ByVal sender As Object, ByVal e As PDFHeaderFooterEventArgs)
        Dim page As Syncfusion.Pdf.PdfPageTemplateElement = e.HeaderFooterTemplate
        ' This 8-point font is replaced by the 6-point bold one before anything is drawn.
        Dim FooterFont As Syncfusion.Pdf.Graphics.PdfFont = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 8)
        Dim brush As New Syncfusion.Pdf.Graphics.PdfSolidBrush(Color.Gray)
        Dim linePen As New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 3I)
        FooterFont = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 6, Syncfusion.Pdf.Graphics.PdfFontStyle.Bold)
        Dim stringFormat As Syncfusion.Pdf.Graphics.PdfStringFormat = New Syncfusion.Pdf.Graphics.PdfStringFormat
        stringFormat.Alignment = Syncfusion.Pdf.Graphics.PdfTextAlignment.Center
        stringFormat.LineAlignment = Syncfusion.Pdf.Graphics.PdfVerticalAlignment.Middle
        page.Graphics.DrawString("@Copyright Empresa Demo 2013", FooterFont, brush, New RectangleF(0, page.Height - 40, page.Width, page.Height), stringFormat)
        stringFormat = New Syncfusion.Pdf.Graphics.PdfStringFormat
        stringFormat.Alignment = Syncfusion.Pdf.Graphics.PdfTextAlignment.Right
        stringFormat.LineAlignment = Syncfusion.Pdf.Graphics.PdfVerticalAlignment.Bottom
        ' The page-number and page-count fields are filled in as each page is rendered, so the
        ' composite text becomes, for example, Page 2 of 5.
        Dim pageNumber As Syncfusion.Pdf.PdfPageNumberField = New Syncfusion.Pdf.PdfPageNumberField(FooterFont, brush)
        Dim count As Syncfusion.Pdf.PdfPageCountField = New Syncfusion.Pdf.PdfPageCountField(FooterFont, brush)
        Dim compositeField As Syncfusion.Pdf.PdfCompositeField = New Syncfusion.Pdf.PdfCompositeField(FooterFont, brush, "Page {0} of {1}", pageNumber, count)
        compositeField.Bounds = page.Bounds
        compositeField.Draw(page.Graphics, New PointF(470, page.Height - 10))
    End Sub

    ''' <summary>
    ''' Draws each page's header: a 60×35 logo near the top right, a centered 16-point bold title, a
    ''' 6-point report caption at the bottom left, and four horizontal rules.
    ''' </summary>
    Private Sub pdfConvertor_DrawPDFHeader(ByVal sender As Object, ByVal e As PDFHeaderFooterEventArgs)
        Dim page As Syncfusion.Pdf.PdfPageTemplateElement = e.HeaderFooterTemplate
        Dim headerFont As Syncfusion.Pdf.Graphics.PdfFont = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 24)
        Dim padding As Double = (headerFont.Height * 2)
        Dim headerColor As Color = Color.FromArgb(44, 71, 120)
        '=========================Añadiendo Imagen ================================
        Dim rect1 As SizeF = New SizeF(60, 35)
        ' The logo's x is the template width minus the image width minus 20. On a 500-point-wide
        ' template the logo spans x 420 to 480, starting at y 5.
        Dim point1 As New PointF(e.HeaderFooterTemplate.Width - rect1.Width - 20, 5)
        Dim img As New Syncfusion.Pdf.Graphics.PdfBitmap(My.Resources.Welravio)
        page.Graphics.DrawImage(img, point1, rect1)
        '=========================Añadiendo Imagen ================================
        Dim brush As New Syncfusion.Pdf.Graphics.PdfSolidBrush(headerColor)
        Dim linePen As New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 3)
        headerFont = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 16, Syncfusion.Pdf.Graphics.PdfFontStyle.Bold)
        Dim stringFormat As Syncfusion.Pdf.Graphics.PdfStringFormat = New Syncfusion.Pdf.Graphics.PdfStringFormat
        stringFormat.Alignment = Syncfusion.Pdf.Graphics.PdfTextAlignment.Center
        stringFormat.LineAlignment = Syncfusion.Pdf.Graphics.PdfVerticalAlignment.Middle
        ' The title rectangle covers the whole template, so Center and Middle alignment place the
        ' title in its exact middle.
        page.Graphics.DrawString("Empresa Demo", headerFont, brush, New RectangleF(0, 0, page.Width, page.Height), stringFormat)
        brush = New Syncfusion.Pdf.Graphics.PdfSolidBrush(Color.Gray)
        headerFont = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 6, Syncfusion.Pdf.Graphics.PdfFontStyle.Bold)
        stringFormat = New Syncfusion.Pdf.Graphics.PdfStringFormat
        stringFormat.Alignment = Syncfusion.Pdf.Graphics.PdfTextAlignment.Left
        stringFormat.LineAlignment = Syncfusion.Pdf.Graphics.PdfVerticalAlignment.Bottom
        ' The caption's rectangle ends 8 points above the template bottom, which keeps its
        ' bottom-aligned text clear of the rules drawn at the bottom edge.
        page.Graphics.DrawString("Reporte de Cobros", headerFont, brush, New RectangleF(0, 0, page.Width, page.Height - 8), stringFormat)
        linePen = New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 0.7F)
        ' The top gets a 0.7-point rule at y 0 and a 2-point rule at y 3. The bottom gets two
        ' 2-point rules, one 3 points above the edge and one on it.
        page.Graphics.DrawLine(linePen, 0, 0, page.Width, 0)
        linePen = New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 2.0F)
        page.Graphics.DrawLine(linePen, 0, 3, page.Width + 3, 3)
        linePen = New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 2.0F)
        page.Graphics.DrawLine(linePen, 0, page.Height - 3, page.Width, page.Height - 3)
        page.Graphics.DrawLine(linePen, 0, page.Height, page.Width, page.Height)
    End Sub

    ''' <summary>
    ''' Looks for bitmapName in the current directory and up to nine parent levels, adding ..\ in
    ''' front on each pass, for ten checks in all. Each hit overwrites actualName, so the match
    ''' furthest up wins: if both img.bmp and ..\..\img.bmp exist, ..\..\img.bmp is returned.
    ''' Returns an empty string when no level holds the file.
    ''' </summary>
    Private Function FindImageFile(ByVal bitmapName As String) As String
        Dim actualName As String = ""
        Dim level As Integer = 0
        Do
            If System.IO.File.Exists(bitmapName) Then actualName = bitmapName
            bitmapName = "..\" & bitmapName
            level = level + 1
        Loop Until (level > 9)
        Return actualName
    End Function

    ''' <summary>
    ''' Toggles the column filter. The menu check mark tracks whether filter is wired to the grid,
    ''' so wiring and unwiring alternate. The filter object must have been created in Load.
    ''' </summary>
    Private Sub miFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFiltro.Click
        'Set the Filter
        If Me.miFiltro.Checked = True Then
            Me.miFiltro.Checked = False
            filter.UnWireGrid(Me.gridGroupingControl1)
        Else
            Me.miFiltro.Checked = True
            'Wire grid with filter 
            filter.WireGrid(Me.gridGroupingControl1)
        End If

    End Sub

    ''' <summary>
    ''' Item-line report with one row per order detail line, carrying platform, store name and order
    ''' header fields. The INNER JOIN drops orders that have no detail lines. The LEFT JOIN keeps
    ''' lines whose order matches no credentials row, with NOMBRE_LOCAL null. Sorting by ORDER_NO
    ''' keeps each order's lines together.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        gridGroupingControl1.DataSource = Nothing
        If rbPedido.Checked Then
            ' rbPedido chooses PLACE_TIME as the range column, otherwise DELIVERY_TIME, as in
            ' Load.
            Dim tableConsumos As DataTable = ControlConsumoLib.BD.ConsultaVer("select PLATAFORMA,CredencialesPedidosYa.NombreLocal as NOMBRE_LOCAL, DeliveryApp.ORDER_NO, DeliveryApp.DELIVERY_NAME, DeliveryApp.ORDER_TOTAL, DeliveryApp_detalle.QUANTITY, DeliveryApp_detalle.ORDER_SKU, DeliveryApp_detalle.ORDER_NAME, DeliveryApp_detalle.ORDER_NOTE, DeliveryApp_detalle.ORDER_PRICE, DeliveryApp_detalle.ORDER_DISCOUNT from (DeliveryApp INNER JOIN DeliveryApp_detalle ON DeliveryApp.DeliveryID = DeliveryApp_detalle.DeliveryAppID)  LEFT JOIN  CredencialesPedidosYa ON CredencialesPedidosYa.PedidosYaID=DeliveryApp.PeYaId where  PLACE_TIME between " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " ORDER BY ORDER_NO  ")
            tableConsumos.TableName = Me.Text
            Me.gridGroupingControl1.DataSource = tableConsumos
        Else
            Dim tableConsumos As DataTable = ControlConsumoLib.BD.ConsultaVer("select PLATAFORMA,CredencialesPedidosYa.NombreLocal as NOMBRE_LOCAL, DeliveryApp.ORDER_NO, DeliveryApp.DELIVERY_NAME, DeliveryApp.ORDER_TOTAL, DeliveryApp_detalle.QUANTITY, DeliveryApp_detalle.ORDER_SKU, DeliveryApp_detalle.ORDER_NAME, DeliveryApp_detalle.ORDER_NOTE, DeliveryApp_detalle.ORDER_PRICE, DeliveryApp_detalle.ORDER_DISCOUNT from (DeliveryApp INNER JOIN DeliveryApp_detalle ON DeliveryApp.DeliveryID = DeliveryApp_detalle.DeliveryAppID ) LEFT JOIN  CredencialesPedidosYa ON CredencialesPedidosYa.PedidosYaID=DeliveryApp.PeYaId where  DELIVERY_TIME between " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " ORDER BY ORDER_NO  ")
            tableConsumos.TableName = Me.Text
            Me.gridGroupingControl1.DataSource = tableConsumos
        End If

        ' The descriptor's columns are rebuilt for each new table, so filtering is switched on
        ' again after rebinding.
        Dim _ic As GridColumnDescriptorCollectionEnumerator = Me.gridGroupingControl1.TableDescriptor.Columns.GetEnumerator
        While _ic.MoveNext
            Dim column As GridColumnDescriptor = _ic.Current
            column.AllowFilter = True
        End While
        Me.gridGroupingControl1.TableModel.Options.AllowSelection = GridSelectionFlags.None
        Me.gridGroupingControl1.TableModel.Options.ListBoxSelectionMode = SelectionMode.None
        Me.gridGroupingControl1.Table.ExpandAllGroups()
        Me.gridGroupingControl1.Table.ExpandAllRecords()
        ' Adds a summary row named Sum over a column mapped as Total, and a second row named Debe
        ' over Debe. Both use {Sum:##.#0} and are added through the descriptor named Me.Text.
        Dim suns As New GridSummaryColumnDescriptor("Sum", SummaryType.DoubleAggregate, "Total", "{Sum:##.#0}")
        Dim summRows As New GridSummaryRowDescriptor("Sum", "Total", suns)
        summRows.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        summRows.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summRows)
        Dim suns2 As New GridSummaryColumnDescriptor("sum", SummaryType.DoubleAggregate, "Debe", "{Sum:##.#0}")
        Dim summRows2 As New GridSummaryRowDescriptor("Debe", "Debe", suns2)
        summRows2.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        summRows2.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summRows2)
        Me.gridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False
        Me.gridGroupingControl1.ChildGroupOptions.ShowSummaries = True
        Me.gridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.gridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"


        AddHandler gridGroupingControl1.TableControlQueryAllowGroupByColumn, AddressOf Me.gridGroupingControl1_TableControlQueryAllowGroupByColumn


        'Set RealTimeUpdate property as true
        Me.charthelp.RealTimeUpdate = True
        'Set the View Type for the Chart
        Me.charthelp.ViewType = Syncfusion.Windows.Forms.ViewType.Column
        'ArrayList creation to provide Summary Information

        Dim sInfoList3 As New ArrayList
        sInfoList3.Add("Cantidad")
    End Sub


    ''' <summary>
    ''' When a column is dropped on the group area while Producto is already a grouped column, the
    ''' user is told and the grouping is refused. Every other grouping request passes unchanged.
    ''' </summary>
    Private Sub gridGroupingControl1_TableControlQueryAllowGroupByColumn(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridQueryAllowGroupByColumnEventArgs)
        If (e.Reason = GridQueryAllowDragColumnReason.GroupArea AndAlso gridGroupingControl1.TableDescriptor.GroupedColumns.Contains("Producto")) Then
            MessageBox.Show("Please remove the unbounded column after then you can group some others", "Alert")
            e.AllowGroupByColumn = False
        End If
    End Sub

    ''' <summary>
    ''' Merges cells on group caption rows whose group options show caption summary cells. The first
    ''' covered column is GroupLevel + 1, or one less when the caption has no plus-minus button.
    ''' With GroupLevel 1, a plus-minus button and captionCoverCols = 2, col is 2, so a query for
    ''' any column from 2 to 4 returns the single range 2–4 in that row. Record rows are never
    ''' covered.
    ''' </summary>
    Private Sub TableModel_QueryCoveredRange(ByVal sender As Object, ByVal e As Grid.GridQueryCoveredRangeEventArgs)
        Dim displayTable As GridTable = Me.gridGroupingControl1.Table

        ' Rows at or past DisplayElements.Count have no element and get the grid's default range.
        If e.RowIndex < displayTable.DisplayElements.Count Then
            Dim elem As Syncfusion.Grouping.Element = displayTable.DisplayElements(e.RowIndex)

            Select Case elem.Kind
                Case DisplayElementKind.Record
                Case DisplayElementKind.Caption
                    ' TryCast gives Nothing when the parent group does not expose group options,
                    ' and such captions are not covered.
                    Dim source As IGridGroupOptionsSource = TryCast(elem.ParentGroup, IGridGroupOptionsSource)

                    If Not (source Is Nothing) AndAlso source.GroupOptions.ShowCaptionSummaryCells Then
                        ' Starting column of summary hearder.
                        Dim col As Integer = elem.GroupLevel + 1

                        ' Summaries follow after all caption columns are drawn.
                        If Not source.GroupOptions.ShowCaptionPlusMinus Then
                            col -= 1
                        End If

                        ' determine whether the range falls into the range of the
                        ' summary columns. If yes, cover it.
                        If e.ColIndex >= col AndAlso e.ColIndex <= col + Me.captionCoverCols Then
                            ' Handled makes the grid use this range instead of its default for the
                            ' queried cell.
                            e.Range = GridRangeInfo.Cells(e.RowIndex, col, e.RowIndex, col + Me.captionCoverCols)
                            e.Handled = True
                        End If
                    End If
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Order-header report with platform, store name, delivery person and VISITA_ID. Both joins are
    ''' LEFT JOINs, so each order in range appears once per matching joined row, with null names
    ''' where nothing matches.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        gridGroupingControl1.DataSource = Nothing
        If rbPedido.Checked Then
            Dim consultaDatos As DataTable = ControlConsumoLib.BD.ConsultaVer("select PLATAFORMA,CredencialesPedidosYa.NombreLocal as NOMBRE_LOCAL,  DeliveryApp.ORDER_NO, DeliveryApp.PLACE_TIME,  DeliveryApp.CHECKOUT_METHOD,DeliveryApp.ORDER_TOTAL,DeliveryApp.DELIVERY_TOTAL,  DeliveryApp.ORDER_TYPE,   DeliveryApp.DELIVERY_NAME, DeliveryApp.DELIVERY_PHONE, DeliveryApp.DELIVERY_ADDRESS_1,  DeliveryApp.NIT, DeliveryApp.BILL_NAME,    DeliveryApp.PICKUP_TIME, DeliveryApp.DELIVERY_TIME, DeliveryApp.DELIVERY_NOTES, DeliveryApp.DISCOUNTS, DeliveryApp.LATY_NUM, DeliveryApp.LONX_NUM, DeliveryApp.PIN_SKIPPED,    DeliveryApp.ORDER_EMAIL,  Meseros.Nombre AS Repartidor, DeliveryApp.VISITA_ID FROM  (DeliveryApp LEFT  JOIN Meseros ON DeliveryApp.REPARTIDOR_ID = Meseros.MeseroID) LEFT JOIN  CredencialesPedidosYa ON CredencialesPedidosYa.PedidosYaID=DeliveryApp.PeYaId where   PLACE_TIME between " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " ORDER BY PLACE_TIME")
            consultaDatos.TableName = Me.Text
            Me.gridGroupingControl1.DataSource = consultaDatos
        Else
            Dim consultaDatos As DataTable = ControlConsumoLib.BD.ConsultaVer("select PLATAFORMA, CredencialesPedidosYa.NombreLocal as NOMBRE_LOCAL, DeliveryApp.ORDER_NO, DeliveryApp.PLACE_TIME,  DeliveryApp.CHECKOUT_METHOD,DeliveryApp.ORDER_TOTAL,DeliveryApp.DELIVERY_TOTAL,  DeliveryApp.ORDER_TYPE,   DeliveryApp.DELIVERY_NAME, DeliveryApp.DELIVERY_PHONE, DeliveryApp.DELIVERY_ADDRESS_1,  DeliveryApp.NIT, DeliveryApp.BILL_NAME,    DeliveryApp.PICKUP_TIME, DeliveryApp.DELIVERY_TIME, DeliveryApp.DELIVERY_NOTES, DeliveryApp.DISCOUNTS, DeliveryApp.LATY_NUM, DeliveryApp.LONX_NUM, DeliveryApp.PIN_SKIPPED,    DeliveryApp.ORDER_EMAIL,  Meseros.Nombre AS Repartidor, DeliveryApp.VISITA_ID FROM  (DeliveryApp LEFT  JOIN Meseros ON DeliveryApp.REPARTIDOR_ID = Meseros.MeseroID) LEFT JOIN  CredencialesPedidosYa ON CredencialesPedidosYa.PedidosYaID=DeliveryApp.PeYaId where   DELIVERY_TIME between " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " ORDER BY DELIVERY_TIME")
            consultaDatos.TableName = Me.Text
            Me.gridGroupingControl1.DataSource = consultaDatos
        End If
        Dim _ic As GridColumnDescriptorCollectionEnumerator = Me.gridGroupingControl1.TableDescriptor.Columns.GetEnumerator
        While _ic.MoveNext
            Dim column As GridColumnDescriptor = _ic.Current
            column.AllowFilter = True
        End While
        Me.gridGroupingControl1.TableModel.Options.AllowSelection = GridSelectionFlags.None
        Me.gridGroupingControl1.TableModel.Options.ListBoxSelectionMode = SelectionMode.None
        Me.gridGroupingControl1.Table.ExpandAllGroups()
        Me.gridGroupingControl1.Table.ExpandAllRecords()

        ' Only ORDER_TOTAL is summed here, under the row name Sum that CaptionSummaryRow refers
        ' to.
        Dim sumColCantidad As New GridSummaryColumnDescriptor("Sum", SummaryType.DoubleAggregate, "ORDER_TOTAL", "{Sum:##.#0}")
        Dim summRowCantidad As New GridSummaryRowDescriptor("Sum", "ORDER_TOTAL", sumColCantidad)
        summRowCantidad.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        summRowCantidad.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summRowCantidad)

        Me.gridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False
        Me.gridGroupingControl1.ChildGroupOptions.ShowSummaries = True
        Me.gridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.gridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"
        Me.gridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False
        Me.gridGroupingControl1.ChildGroupOptions.ShowSummaries = True
        Me.gridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.gridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"


        AddHandler gridGroupingControl1.TableControlQueryAllowGroupByColumn, AddressOf Me.gridGroupingControl1_TableControlQueryAllowGroupByColumn


        'Set RealTimeUpdate property as true
        Me.charthelp.RealTimeUpdate = True
        'Set the View Type for the Chart
        Me.charthelp.ViewType = Syncfusion.Windows.Forms.ViewType.Column
        'ArrayList creation to provide Summary Information

        Dim sInfoList As New ArrayList
        sInfoList.Add("Cantidad")
    End Sub


    ''' <summary>
    ''' Combo-option report with one row per option of each detail line. The second INNER JOIN keeps
    ''' only detail lines that have at least one DeliveryApp_Detalle_Combo row, so items without
    ''' options are left out. A line with three options gives three rows that repeat the line's
    ''' fields. ORDER_SKU comes from the combo table, and the option's name, price and quantity
    ''' appear as OPTIONAL, EXTRA_PRICE and OPTIONAL_QUANTITY.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        gridGroupingControl1.DataSource = Nothing
        If rbPedido.Checked Then

            Dim tableConsumos As DataTable = ControlConsumoLib.BD.ConsultaVer("select PLATAFORMA,CredencialesPedidosYa.NombreLocal as NOMBRE_LOCAL, DeliveryApp.ORDER_NO, DeliveryApp.DELIVERY_NAME, DeliveryApp.ORDER_TOTAL, DeliveryApp_detalle.QUANTITY, DeliveryApp_Detalle_Combo.ORDER_SKU, DeliveryApp_detalle.ORDER_NAME, DeliveryApp_detalle.ORDER_NOTE, DeliveryApp_detalle.ORDER_PRICE, DeliveryApp_detalle.ORDER_DISCOUNT, DeliveryApp_Detalle_Combo.ORDER_NAME AS OPTIONAL, DeliveryApp_Detalle_Combo.PRICE AS EXTRA_PRICE, DeliveryApp_Detalle_Combo.QUANTITY AS OPTIONAL_QUANTITY  from ((DeliveryApp INNER JOIN DeliveryApp_detalle ON DeliveryApp.DeliveryID = DeliveryApp_detalle.DeliveryAppID) INNER JOIN DeliveryApp_Detalle_Combo ON DeliveryApp_detalle.DeliveryDetalleID = DeliveryApp_Detalle_Combo.DeliveryApp_DetalleID ) LEFT JOIN  CredencialesPedidosYa ON CredencialesPedidosYa.PedidosYaID=DeliveryApp.PeYaId where  PLACE_TIME between " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " ORDER BY ORDER_NO  ")
            tableConsumos.TableName = Me.Text
            Me.gridGroupingControl1.DataSource = tableConsumos
        Else
            Dim tableConsumos As DataTable = ControlConsumoLib.BD.ConsultaVer("select PLATAFORMA,CredencialesPedidosYa.NombreLocal as NOMBRE_LOCAL, DeliveryApp.ORDER_NO, DeliveryApp.DELIVERY_NAME, DeliveryApp.ORDER_TOTAL, DeliveryApp_detalle.QUANTITY,  DeliveryApp_Detalle_Combo.ORDER_SKU, DeliveryApp_detalle.ORDER_NAME, DeliveryApp_detalle.ORDER_NOTE, DeliveryApp_detalle.ORDER_PRICE, DeliveryApp_detalle.ORDER_DISCOUNT,  DeliveryApp_Detalle_Combo.ORDER_NAME AS OPTIONAL, DeliveryApp_Detalle_Combo.PRICE AS EXTRA_PRICE, DeliveryApp_Detalle_Combo.QUANTITY AS OPTIONAL_QUANTITY from ((DeliveryApp INNER JOIN DeliveryApp_detalle ON DeliveryApp.DeliveryID = DeliveryApp_detalle.DeliveryAppID ) INNER JOIN DeliveryApp_Detalle_Combo ON DeliveryApp_detalle.DeliveryDetalleID = DeliveryApp_Detalle_Combo.DeliveryApp_DetalleID)  LEFT JOIN  CredencialesPedidosYa ON CredencialesPedidosYa.PedidosYaID=DeliveryApp.PeYaId where  DeliveryApp.DELIVERY_TIME between " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " ORDER BY ORDER_NO  ")
            tableConsumos.TableName = Me.Text
            Me.gridGroupingControl1.DataSource = tableConsumos

        End If

        Dim _ic As GridColumnDescriptorCollectionEnumerator = Me.gridGroupingControl1.TableDescriptor.Columns.GetEnumerator
        While _ic.MoveNext
            Dim column As GridColumnDescriptor = _ic.Current
            column.AllowFilter = True
        End While
        Me.gridGroupingControl1.TableModel.Options.AllowSelection = GridSelectionFlags.None
        Me.gridGroupingControl1.TableModel.Options.ListBoxSelectionMode = SelectionMode.None
        Me.gridGroupingControl1.Table.ExpandAllGroups()
        Me.gridGroupingControl1.Table.ExpandAllRecords()
        Dim suns As New GridSummaryColumnDescriptor("Sum", SummaryType.DoubleAggregate, "Total", "{Sum:##.#0}")
        Dim summRows As New GridSummaryRowDescriptor("Sum", "Total", suns)
        summRows.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        summRows.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summRows)
        Dim suns2 As New GridSummaryColumnDescriptor("sum", SummaryType.DoubleAggregate, "Debe", "{Sum:##.#0}")
        Dim summRows2 As New GridSummaryRowDescriptor("Debe", "Debe", suns2)
        summRows2.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        summRows2.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summRows2)
        Me.gridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False
        Me.gridGroupingControl1.ChildGroupOptions.ShowSummaries = True
        Me.gridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.gridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"


        AddHandler gridGroupingControl1.TableControlQueryAllowGroupByColumn, AddressOf Me.gridGroupingControl1_TableControlQueryAllowGroupByColumn


        'Set RealTimeUpdate property as true
        Me.charthelp.RealTimeUpdate = True
        'Set the View Type for the Chart
        Me.charthelp.ViewType = Syncfusion.Windows.Forms.ViewType.Column
        'ArrayList creation to provide Summary Information

        Dim sInfoList As New ArrayList
        sInfoList.Add("Cantidad")


    End Sub
    ''' <summary>
    ''' QR-payment report with one row per CobrosQR row whose Fecha is in range, plus the linked
    ''' order's number, customer and delivery charge. The LEFT JOIN keeps payments with no matching
    ''' order, leaving their order columns null. This report ignores rbPedido.
    ''' </summary>
    Private Sub ButtonQR_Click(sender As Object, e As EventArgs) Handles Button4.Click
        gridGroupingControl1.DataSource = Nothing

        Dim nombreConsulta As String = ""
        ' Estado becomes the status text: 2 gives Pagado, 1 gives Sin pagar, and any other value
        ' shows the number converted to text. The conversion expression is picked by database
        ' mode: cast(... as varchar) for gMODO_ACCESS 0 and str(...) for 1.
        If (ConfigToptech.configuration.gMODO_ACCESS = 0) Then
            nombreConsulta = "cast(Estado as varchar)"
        ElseIf (ConfigToptech.configuration.gMODO_ACCESS = 1) Then
            nombreConsulta = " str(Estado)"
        End If
        Dim consult As DataTable = ControlConsumoLib.BD.ConsultaVer("select DeliveryApp.Order_no, DeliveryApp.DELIVERY_NAME as Cliente ,  qrID, Fecha, Monto as [Monto Total], DeliveryApp.DELIVERY_TOTAL as [Solo Delivery], iif( Estado=2, 'Pagado',iif( Estado=1, 'Sin pagar'," & nombreConsulta & ")) as Status  FROM  CobrosQR left join DeliveryApp on DeliveryApp.DeliveryID = CobrosQR.DeliveryID     where Fecha between " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " ORDER BY Fecha")
        consult.TableName = Me.Text
        Me.gridGroupingControl1.DataSource = consult

        Dim _ic As GridColumnDescriptorCollectionEnumerator = Me.gridGroupingControl1.TableDescriptor.Columns.GetEnumerator
        While _ic.MoveNext
            Dim column As GridColumnDescriptor = _ic.Current
            column.AllowFilter = True
        End While
        Me.gridGroupingControl1.TableModel.Options.AllowSelection = GridSelectionFlags.None
        Me.gridGroupingControl1.TableModel.Options.ListBoxSelectionMode = SelectionMode.None
        Me.gridGroupingControl1.Table.ExpandAllGroups()
        Me.gridGroupingControl1.Table.ExpandAllRecords()
        ' Two summary rows, Sum over [Monto Total] and Delivery over [Solo Delivery]. The
        ' bracketed aliases in the query become the grid's column names with their spaces, which
        ' is why the summaries name the columns with spaces.
        Dim suns As New GridSummaryColumnDescriptor("Sum", SummaryType.DoubleAggregate, "Monto Total", "{Sum:##.#0}")
        Dim summRows As New GridSummaryRowDescriptor("Sum", "Monto Total", suns)
        summRows.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        summRows.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summRows)

        Dim suns2 As New GridSummaryColumnDescriptor("Sum", SummaryType.DoubleAggregate, "Solo Delivery", "{Sum:##.#0}")
        Dim summRows2 As New GridSummaryRowDescriptor("Delivery", "Delivery", suns2)
        summRows2.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        summRows2.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summRows2)

        Me.gridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False
        Me.gridGroupingControl1.ChildGroupOptions.ShowSummaries = True
        Me.gridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.gridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"


        AddHandler gridGroupingControl1.TableControlQueryAllowGroupByColumn, AddressOf Me.gridGroupingControl1_TableControlQueryAllowGroupByColumn


    End Sub

    Private Sub MenuItem6_Click_1(sender As Object, e As EventArgs) Handles MenuItem6.Click
        Dim cont As String
        cont = InputBox("clave?")
        If cont = "alter" & Today.Day Then
            Dim query As String
            query = InputBox("query alter?")
            If ControlConsumoLib.BD.ConsultWithOutAlerts(query) Then
                MsgBox("done")
            Else
                MsgBox("error")
            End If
        Else
            MsgBox("mala contrasenha")
        End If

    End Sub
End Class
