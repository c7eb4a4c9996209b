' Builds and shows payment ("Pagos") reports in a Syncfusion grouping grid over a date/time range.
' On load, the four date and time pickers are preset to one business day bounded by the configured
' shift-closing hour, the shift and machine combos are filled, and generar runs. generar assembles
' one of eight SQL queries from the checkboxes and the machine combo, binds the resulting
' DataTable under the form's caption, and adds a Total_Bs sum row. Other buttons rebind the same
' grid with a per-line detail query, an advances query or a QR-collections query, all reading the
' same pickers. Menu items export, print, filter, expand or collapse whatever the grid currently
' holds, and a double-click reprints a payment note using the agrupador value that generar leaves
' behind.
Imports ControlConsumoLib
Imports System.Data
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.Grouping
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports Syncfusion.GridHelperClasses
Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Grid
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Pdf.Graphics
Imports ConfigRennelor

Public Class frmReportePagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created in the Load handler and then wired to or unwired from the grid by miFiltro_Click, so
    ''' the filter menu relies on Load having run first.
    ''' </summary>
    Dim filter As GridOffice2007Filter

    ''' <summary>
    ''' Records which key generar grouped by: 0 for one row per visit, 1 for one row per
    ''' AgruparPagoID. The double-click reprint reads it to decide where to get the payment group
    ''' ID. Only generar sets it, so after the other report buttons it still holds the value from
    ''' the last generar run.
    ''' </summary>
    Private agrupador As Integer = 0
    Public _meseroID As Integer = 0

    ''' <summary>
    ''' Passed to BD.ConsultaVerParaReporte by generar. When it is False, generar also hides the
    ''' constant Suc column. Callers must set it before the form loads, because Load already runs
    ''' generar.
    ''' </summary>
    Public ReportesConsolidados As Boolean = False
    Private charthelp As New GroupingChartHelper
    ''' <summary>
    ''' Number of extra columns a group caption row spans in TableModel_QueryCoveredRange. With the
    ''' default 0, the covered range is the single cell at colZero.
    ''' </summary>
    Private captionCoverCols As Integer

    ''' <summary>
    ''' Group caption and caption-summary cells become Static so they only display text. In the
    ''' Total_Bs column they use "#0.0#", which keeps one or two decimals: 12 shows as "12.0",
    ''' 1234.5 as "1234.5" and 3.456 as "3.46".
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles gridGroupingControl1.QueryCellStyleInfo
        If e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.GroupCaptionCell OrElse
            e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.GroupCaptionSummaryCell Then

            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Total_Bs" Then
                CType(e.Style, GridStyleInfo).Format = "#0.0#"
            End If

        End If
    End Sub
    ''' <summary>
    ''' Moves the date range to the chosen shift, or back to the default business day when no shift
    ''' with an ID above zero is selected.
    ''' </summary>
    Private Sub cboTurnos_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboTurnos.SelectedValueChanged

        ' While the combo is being bound, SelectedValue can still be the bound DataRowView instead
        ' of its value. Those events are skipped so the numeric comparison below never sees a row
        ' object.
        If TypeOf cboTurnos.SelectedValue Is DataRowView Then
            Exit Sub
        End If
        ' Late-bound comparison of SelectedValue with 0. Positive values are treated as shift IDs;
        ' anything else falls through to the default range.
        If cboTurnos.SelectedValue > 0 Then
            Dim turno As New clsTurnos
            turno.TurnoID = CInt(cboTurnos.SelectedValue)
            ' The shift object receives its ID and the four picker values. Any change to the range
            ' for a chosen shift comes from this call, because nothing else in this branch touches
            ' the pickers.
            turno.returnFechasXturno(Me.dtpDesdeDate.Value, Me.dtpDesdeTime.Value, Me.dtpHastaDate.Value, Me.dtpHastaTime.Value)

        Else

            ' A business day runs from the closing hour to the closing hour of the next day. With
            ' a closing hour of 6 and the clock at 03:00 on the 10th, the range is the 9th 06:00
            ' to the 10th 06:00; at 14:00 on the 10th it becomes the 10th 06:00 to the 11th 06:00.
            ' The time pickers both get the closing hour because queries take only the time part
            ' from them and only the date part from the date pickers.
            If Now.Hour < VariableGeneral._horaCierreTurno Then

                Me.dtpDesdeDate.Value = Today.AddDays(-1).AddHours(VariableGeneral._horaCierreTurno)
                Me.dtpHastaDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                Me.dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                Me.dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            Else
                ' Same closing-hour logic as above, for the case where the closing hour has
                ' already passed today, so the range starts today and ends tomorrow.
                Me.dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                Me.dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                Me.dtpDesdeDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                Me.dtpHastaDate.Value = Today.AddDays(1).AddHours(VariableGeneral._horaCierreTurno)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Load sets up the filter object and back colour, presets the default business-day range,
    ''' fills both combos and then runs generar, so the form opens with today's report. The order
    ''' matters because generar reads cboCliente.SelectedValue, which only exists once that combo is
    ''' filled.
    ''' </summary>
    Private Sub frmReporteProductosInventarios_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        filter = New GridOffice2007Filter
        Me.BackColor = ColorFondo

        ' Duplicates the default-range branch of cboTurnos_SelectedValueChanged. Filling cboTurnos
        ' below can raise that handler, which either returns early on a DataRowView or reapplies
        ' these same defaults.
        If Now.Hour < VariableGeneral._horaCierreTurno Then
            Me.dtpDesdeDate.Value = Today.AddDays(-1).AddHours(VariableGeneral._horaCierreTurno)
            Me.dtpHastaDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            Me.dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            Me.dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
        Else
            Me.dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            Me.dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            Me.dtpDesdeDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            Me.dtpHastaDate.Value = Today.AddDays(1).AddHours(VariableGeneral._horaCierreTurno)
        End If


        Dim t As New clsTurnos
        RellenarComboBox(Me.cboTurnos, t.DevolverTurnos, True, "")

        Dim c As New clsPagos
        RellenarComboBox(Me.cboCliente, c.DevolverMaquinas, True, "Todos")
        generar()

    End Sub

    ''' <summary>
    ''' Captures the grid as a bitmap and saves it in an image format the user picks. Growing the
    ''' form by one pixel and refreshing forces a full repaint, so the capture shows the grid's
    ''' current state.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Make sure we paint the redraw the button in the unclicked state.
        'NOTE: The synchronous call to Update causes a complete paint of the form.
        Me.Height += 1
        Me.Refresh()
        Me.Activate()

        'Capture the dialog.
        Dim img As Bitmap = CaptureControl(gridGroupingControl1)

        'Display the screen-shot in a picture-box.
        Dim picbox As New PictureBox
        picbox.Image = img

        'Ask the user for a file path.
        Dim file As String = ""

        'Create a SaveFileDialog.
        Dim saveDlg As New SaveFileDialog()
        ' The order of these six entries fixes the FilterIndex values 1 to 6 that pick the
        ' ImageFormat after the dialog closes.
        saveDlg.Filter = _
            "Bitmap (*.bmp)|*.bmp" & _
            "|JPEG image (*.jpg)|*.jpg" & _
            "|Gif image (*.gif)|*.gif" & _
            "|Tif image (*.tif;*.tiff)|*.tif;*.tiff" & _
            "|PNG image (*.png)|*.png" & _
            "|Windows metafile (*.wmf)|*.wmf"
        saveDlg.OverwritePrompt = True
        saveDlg.FileName = Path.GetFileNameWithoutExtension(file)

        Select Case LCase(Path.GetExtension(file))
            Case ".bmp" : saveDlg.FilterIndex = 1
            Case ".jpg" : saveDlg.FilterIndex = 2
            Case ".gif" : saveDlg.FilterIndex = 3
            Case ".tif", ".tiff" : saveDlg.FilterIndex = 4
            Case ".png" : saveDlg.FilterIndex = 5
            Case ".wmf" : saveDlg.FilterIndex = 6
        End Select

        If saveDlg.ShowDialog() = DialogResult.OK Then
            ' OverwritePrompt has already asked the user, so any existing file is deleted before
            ' Image.Save writes the new one.
            If System.IO.File.Exists(saveDlg.FileName) Then
                Kill(saveDlg.FileName)
            End If


            file = saveDlg.FileName

            ' The format comes from the selected filter, not from the typed extension. A name
            ' ending in ".png" saved with the Bitmap filter still gets BMP data.
            Select Case saveDlg.FilterIndex
                Case 1 : picbox.Image.Save(file, ImageFormat.Bmp)
                Case 2 : picbox.Image.Save(file, ImageFormat.Jpeg)
                Case 3 : picbox.Image.Save(file, ImageFormat.Gif)
                Case 4 : picbox.Image.Save(file, ImageFormat.Tiff)
                Case 5 : picbox.Image.Save(file, ImageFormat.Png)
                Case 6 : picbox.Image.Save(file, ImageFormat.Wmf)
            End Select
            ' Undoes the one-pixel height change. This happens only inside the OK branch.
            Me.Height -= 1
            Me.Refresh()
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Cursor = System.Windows.Forms.Cursors.WaitCursor
        Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Exports the grid as it is currently grouped and expanded to an .XLS file. Group and record
    ''' plus/minus buttons and preview rows are included, and the file can be opened afterwards.
    ''' </summary>
    Private Sub MenuItem3_Click(sender As Object, e As EventArgs) Handles miExportaExcel.Click
        Dim saveDlg As New SaveFileDialog()
        saveDlg.Filter = "Files(*.XLS)|*.XLS"
        saveDlg.AddExtension = True
        saveDlg.DefaultExt = ".XLS"

        If saveDlg.ShowDialog = DialogResult.OK Then

            ' CheckPathExists is the dialog's setting (True by default), not a test of the chosen
            ' path, so this branch follows any OK result.
            If saveDlg.CheckPathExists Then

                Dim converter As New Syncfusion.GroupingGridExcelConverter.GroupingGridExcelConverterControl
                converter.ExportBorders = True
                converter.HeaderBackColor = Color.DodgerBlue
                converter.CaptionBackColor = Color.LightSkyBlue
                converter.ExportPreviewRows = True

                converter.ExportGroupPlusMinus = True
                converter.ExportRecordPlusMinus = True

                ' Preview rows get their text from converter_QueryExportPreviewRowInfo during the
                ' export. The handler is attached to this converter instance only, which is
                ' disposed right after GroupingGridToExcel returns.
                AddHandler converter.QueryExportPreviewRowInfo, AddressOf converter_QueryExportPreviewRowInfo
                converter.GroupingGridToExcel(Me.gridGroupingControl1, saveDlg.FileName, Syncfusion.GridExcelConverter.ConverterOptions.Default)
                converter.Dispose()


                If System.Windows.Forms.MessageBox.Show("Desea abrir el archivo de excel?" _
                                                            , "Exportando a Excel",
                                                                 System.Windows.Forms.MessageBoxButtons.YesNo,
                                                                 System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

                    ' Opening the .XLS path through Process relies on the shell's file association
                    ' to start a spreadsheet program.
                    Dim openDialog As New Process()
                    openDialog.StartInfo.FileName = saveDlg.FileName
                    openDialog.Start()

                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Supplies the text and colour the Excel converter writes for preview rows. Setting Handled
    ''' tells the converter to use this style instead of its own.
    ''' </summary>
    Private Sub converter_QueryExportPreviewRowInfo(ByVal sender As Object,
ByVal e As Syncfusion.GroupingGridExcelConverter.GroupingGridExportPreviewRowQueryInfoEventArgs)
        ' A group preview row is labelled with its parent group's name and category, for example
        ' "Preview notes for Group (Cuentas: Efectivo)" when grouped by the Cuentas column.
        If e.Element.Kind = Syncfusion.Grouping.DisplayElementKind.GroupPreview Then
            ' provide any preview text when preview flag is set for any group.
            Dim element As Element = e.Element
            e.Style.CellValue = "Preview notes for Group (" + element.ParentGroup.Name + ": " + element.ParentGroup.Category.ToString() + ")"
            e.Style.BackColor = System.Drawing.Color.MistyRose
            e.Handled = True
        End If

        ' Change the preview row content
        If e.Element.Kind = Syncfusion.Grouping.DisplayElementKind.RecordPreview Then

            ' provide any preview text when preview flag is set for any record.
            Dim element As Element = e.Element
            ' A record preview row shows the first field of the table and its value for that
            ' record. For generar's result the first field is the constant Suc column, giving
            ' "Preview notes for Record (Suc: Local)".
            e.Style.CellValue = "Preview notes for Record (" + element.ParentTableDescriptor.Fields(0).Name + ": " + CStr(element.ParentRecord.GetValue(element.ParentTableDescriptor.Fields(0).Name)) + ")"
            e.Style.BackColor = System.Drawing.Color.MistyRose
            e.Handled = True
        End If

    End Sub

    Private Sub menuItemExpandAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemExpandAll.Click
        'Expands all records in the TableControl.
        Me.gridGroupingControl1.Table.ExpandAllRecords()
    End Sub
    ''' <summary>
    ''' Records are collapsed first and then groups, so the whole tree folds to group captions only.
    ''' </summary>
    Private Sub menuItemCollapseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemCollapseAll.Click
        'Collapses all records in the TableControl.
        Me.gridGroupingControl1.Table.CollapseAllRecords()
        Me.gridGroupingControl1.Table.CollapseAllGroups()
    End Sub

    Private Sub menuItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemExit.Click
        'Close the form.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints the visible grid table. Landscape is set before the dialog opens, so the print
    ''' settings start in landscape.
    ''' </summary>
    Private Sub menuItemPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemPrint.Click
        Dim printDocument As New GridPrintDocument(Me.gridGroupingControl1.TableControl)
        Dim printDialog As New PrintDialog
        printDialog.Document = printDocument
        printDocument.DefaultPageSettings.Landscape = True
        If printDialog.ShowDialog = DialogResult.OK Then
            printDocument.Print()
        End If
    End Sub

    Private Sub menuItemPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemPrintPreview.Click
        ' Same landscape document as printing, but shown in a preview dialog instead of being sent
        ' to a printer.
        Dim printDocument As New GridPrintDocument(Me.gridGroupingControl1.TableControl, True)
        Dim printPreviewDialog As New PrintPreviewDialog
        printPreviewDialog.Document = printDocument
        printDocument.DefaultPageSettings.Landscape = True
        printPreviewDialog.ShowDialog()
    End Sub

    ''' <summary>
    ''' Exports the grid to a PDF chosen by the user, with a drawn header and footer, then opens the
    ''' file in the default viewer. Exceptions from any step are caught here and not shown.
    ''' </summary>
    Private Sub MenuItem3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Try
            Dim pdfconvertor As New GridPDFConverter()
            pdfconvertor.ShowHeader = True
            pdfconvertor.ShowFooter = True

            ' The four margins of 1 are replaced by the Margins.All value of 25 set below, so the
            ' export uses 25 on every side.
            pdfconvertor.Margins.Left = 1
            pdfconvertor.Margins.Right = 1
            pdfconvertor.Margins.Top = 1
            pdfconvertor.Margins.Bottom = 1


            ' Both handlers are attached to this new converter only, so they run once per page of
            ' this export and do not build up across exports.
            AddHandler pdfconvertor.DrawPDFHeader, AddressOf pdfConvertor_DrawPDFHeader

            AddHandler pdfconvertor.DrawPDFFooter, AddressOf pdfConvertor_DrawPDFFooter


            pdfconvertor.Margins.All = 25.0F

            Dim pdfFile As SaveFileDialog = New SaveFileDialog()
            pdfFile.Filter = "PDF Files|*.pdf"
            pdfFile.Title = "Save a PDF File"

            Dim res As DialogResult = pdfFile.ShowDialog()
            If (res = DialogResult.OK) Then
                Dim document As String = pdfFile.FileName

                pdfconvertor.ExportToPdf(document, gridGroupingControl1.TableControl)
                ' open the pdf file 
                System.Diagnostics.Process.Start(document)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Draws each PDF page footer: a fixed notice centred in 6 pt bold grey, and a "Page n of m"
    ''' field whose numbers the PDF library fills in per page.
    ''' </summary>
    Private Sub pdfConvertor_DrawPDFFooter(sender As Object, e As Syncfusion.GridHelperClasses.PDFHeaderFooterEventArgs)
        'condigo para meter un texto en el pie
        Dim ptfooter As PdfPageTemplateElement = e.HeaderFooterTemplate
        Dim fontSmall As PdfFont = New PdfStandardFont(PdfFontFamily.Helvetica, 8)
        Dim brushSmall As PdfSolidBrush = New PdfSolidBrush(New PdfColor(Color.Gray))

        Dim customPen As PdfPen = New PdfPen(Color.DarkBlue, 3)

        Dim font As PdfFont = New PdfStandardFont(PdfFontFamily.Helvetica, 6, PdfFontStyle.Bold)
        Dim stringFormat As PdfStringFormat = New PdfStringFormat
        stringFormat.Alignment = PdfTextAlignment.Center
        stringFormat.LineAlignment = PdfVerticalAlignment.Middle

        ' The text rectangle starts 40 points above the template bottom and is as tall as the
        ' template. For a 50-point template it spans y 10 to 60, so the centred line sits near y
        ' 35.
        ptfooter.Graphics.DrawString("@Copyright Empresa Demo 2013", font, brushSmall, New RectangleF(0, ptfooter.Height - 40, ptfooter.Width, ptfooter.Height), stringFormat)
        stringFormat = New PdfStringFormat
        stringFormat.Alignment = PdfTextAlignment.Right

        stringFormat.LineAlignment = PdfVerticalAlignment.Bottom
        Dim page As PdfPageNumberField = New PdfPageNumberField(font, brushSmall)
        Dim count As PdfPageCountField = New PdfPageCountField(font, brushSmall)
        ' The {0} and {1} slots take the page-number and page-count fields in that order.
        Dim compositeField As PdfCompositeField = New PdfCompositeField(font, brushSmall, "Page {0} of {1}", page, count)
        compositeField.Bounds = ptfooter.Bounds
        ' The composite field is drawn at x 470, 10 points above the footer template's bottom
        ' edge, so it sits toward the right on a typical page width.
        compositeField.Draw(ptfooter.Graphics, New PointF(470, ptfooter.Height - 10))


    End Sub

    ''' <summary>
    ''' Draws each PDF page header: a logo at the top right, a centred company title, a left-aligned
    ''' report subtitle, and dark blue rules at the top and bottom of the header area.
    ''' </summary>
    Private Sub pdfConvertor_DrawPDFHeader(sender As Object, e As Syncfusion.GridHelperClasses.PDFHeaderFooterEventArgs)
        Dim pth As PdfPageTemplateElement = e.HeaderFooterTemplate

        Dim font As PdfFont = New PdfStandardFont(PdfFontFamily.Helvetica, 24)
        Dim fontHeight As Double = font.Height * 2
        Dim backColor As Color = Color.FromArgb(44, 71, 120)
        ' Añadir el logo para el reporte
        Dim LogoSize As SizeF = New SizeF(60, 35)
        ' The logo is 60 by 35 points, 20 points from the right edge and 5 from the top. In a
        ' 500-point-wide header it starts at x 420.
        Dim LogoPosition As PointF = New PointF((e.HeaderFooterTemplate.Width - LogoSize.Width - 20), 5)
        Dim RestoLogo As PdfImage = New PdfBitmap(My.Resources.Welravio)
        pth.Graphics.DrawImage(RestoLogo, LogoPosition, LogoSize)


        ' The title brush uses the dark blue RGB(44, 71, 120) defined above as backColor.
        Dim customBrush As PdfSolidBrush = New PdfSolidBrush(New PdfColor(backColor))

        Dim customPen As PdfPen = New PdfPen(Color.DarkBlue, 3)


        font = New PdfStandardFont(PdfFontFamily.Helvetica, 16, PdfFontStyle.Bold)
        Dim stringFormat As PdfStringFormat = New PdfStringFormat
        stringFormat.Alignment = PdfTextAlignment.Center
        stringFormat.LineAlignment = PdfVerticalAlignment.Middle
        'centrar horizontal

        pth.Graphics.DrawString("EMPRESA DEMO SRL", font, customBrush, New RectangleF(0, 0, pth.Width, pth.Height), stringFormat)


        customBrush = New PdfSolidBrush(New PdfColor(Color.Gray))

        ' add heading in header.
        font = New PdfStandardFont(PdfFontFamily.Helvetica, 6, PdfFontStyle.Bold)
        stringFormat = New PdfStringFormat
        stringFormat.Alignment = PdfTextAlignment.Left
        stringFormat.LineAlignment = PdfVerticalAlignment.Bottom

        ' The subtitle rectangle stops 8 points short of the header height, so the bottom-aligned
        ' text sits just above the lower rules.
        pth.Graphics.DrawString("Reporte de Cobros", font, customBrush, New RectangleF(0, 0, pth.Width, pth.Height - 8), stringFormat)

        customPen = New PdfPen(Color.DarkBlue, 0.7)
        ' A thin 0.7-point rule runs along the very top. A 2-point rule follows at y 3, drawn 3
        ' points past the width, then two 2-point rules at 3 points above the bottom and at the
        ' bottom edge.
        pth.Graphics.DrawLine(customPen, 0, 0, pth.Width, 0)

        Dim linepen As New PdfPen(Color.DarkBlue, 2.0F)
        pth.Graphics.DrawLine(linepen, 0, 3, pth.Width + 3, 3)
        linepen = New PdfPen(Color.DarkBlue, 2.0F)
        pth.Graphics.DrawLine(linepen, 0, pth.Height - 3, pth.Width, pth.Height - 3)

        pth.Graphics.DrawLine(linepen, 0, pth.Height, pth.Width, pth.Height)

    End Sub

    ''' <summary>
    ''' Looks for a file under the given name and under up to nine further "..\" prefixes. Every
    ''' level is checked, so if several exist, the path with the most prefixes is returned; if none
    ''' exists, the result is the empty path.
    ''' </summary>
    Private Function FindImageFile(ByVal bitmapName As String) As String
        Dim path As String = ""

        ' Try several relative paths to find the file
        Dim i As Integer = 0
        Do While (i < 10)
            If (File.Exists(bitmapName)) Then
                path = bitmapName
            End If
            bitmapName = "..\" + bitmapName
            i = (i + 1)
        Loop

        ' Return path to bitmap
        Return path
    End Function

    ''' <summary>
    ''' The menu check mark tracks whether the Office 2007-style filter is wired to the grid; each
    ''' click flips both the mark and the wiring.
    ''' </summary>
    Private Sub miFiltro_Click(sender As Object, e As EventArgs) Handles miFiltro.Click
        If miFiltro.Checked Then
            Me.miFiltro.Checked = False
            filter.UnWireGrid(Me.gridGroupingControl1)
        Else
            Me.miFiltro.Checked = True
            filter.WireGrid(Me.gridGroupingControl1)
        End If
    End Sub

    ''' <summary>
    ''' Builds the main payment report. Rows are grouped either per visit or per AgruparPagoID, with
    ''' optional sale date, machine filter, invoice number and table name. Each row sums
    ''' Pagos.MontoBS into Total_Bs and takes the latest payment time as Fecha_Pago. The result is
    ''' then bound to the grid with a sum row, caption text and per-column filtering.
    ''' </summary>
    Private Sub generar()
        Dim tabla As DataTable
        Dim strSql As String = ""
        Dim strFactura As String = ""
        If Me.chbFactura.Checked Then
            ' Correlated subquery returning the highest invoice number among that visit's invoices
            ' not flagged as annulled. armarBolean(0) renders the false literal for the active
            ' database. The leading comma lets it be appended right after the Cliente column.
            strFactura = ", (select max(nroFactura) from Facturas where Facturas.VisitaID=DetalleCuenta.VisitaID and Facturas.Anulada=" & VariableGeneral.armarBolean(0) & ") as Factura "

        End If
        Dim strMesas As String = ""
        If Me.chbMesas.Checked Then
            ' Mesas is always joined and Mesas.Nombre is always in the GROUP BY. This checkbox
            ' therefore only adds the column to the output and never changes how many rows come
            ' back.
            strMesas = ", Mesas.Nombre as Mesa"
        End If
        'Nota en diaKey esta CobrosCompletos
        Dim strCaso378 As String = ""
        ' With this setting, Visitas.DiaKey is put in front of DetalleCuenta.VisitaID in both
        ' SELECT and GROUP BY, which is why it carries its own trailing comma. Only the per-visit
        ' queries use it; the AgruparPagoID queries ignore it.
        If ConfigRennelor.configuration.gStyleBoliches1 = 378 Then
            strCaso378 = " Visitas.DiaKey, "
        End If
        ' Single quotes are doubled so a machine name containing ' stays inside the SQL literal,
        ' and appending "" turns a Nothing value into an empty string. Because LIKE gets no
        ' wildcards, it matches the exact name unless the name itself contains % or _.
        Dim strMaquina As String = Replace(Me.cboCliente.SelectedValue & "", "'", "''")
        ' Per-visit mode: payments of one visit are summed together as long as machine, account,
        ' transaction, card number, client and table also match.
        If Me.chbagrupadorID.Checked = False Then

            agrupador = 0
            If Me.chbFechaVenta.Checked = True Then


                If Me.cboCliente.SelectedValue = "0" Then
                    ' Visitas.Fecha is in the GROUP BY because it is selected as Fecha_Venta
                    ' without an aggregate. For example, payments of 50 and 30 Bs on one visit
                    ' with the same account give one row with Total_Bs 80 and the later payment
                    ' time, while paying 50 cash and 30 by card gives two rows.
                    strSql = "Select 'Local' as Suc," & strCaso378 & "DetalleCuenta.VisitaID, max(Pagos.Fecha) as Fecha_Pago, Visitas.Fecha as Fecha_Venta, sum(Pagos.MontoBS) as Total_Bs,  Pagos.MaquinaPago , Cuentas.Nombre as Cuentas , Pagos.TransaccionID, Pagos.NroTarjeta,  Clientes.Nombre + ' ' + clientes.Apellidos as Cliente" & strFactura & strMesas & "" & " From (((((Pagos inner join DetalleCuenta on Pagos.DetalleCuentaID = DetalleCuenta.ID) left join Cuentas on Cuentas.cuentaId= Pagos.CuentaId)
                            left join Visitas on DetalleCuenta.VisitaID =Visitas.ID ) left join clientes on Visitas.ClienteID =Clientes.ID)  left join Mesas on Visitas.MesaID = Mesas.ID) Where " & _
                            " (Pagos.Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
                            " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & _
                            "Group by " & strCaso378 & "DetalleCuenta.VisitaID,  Pagos.MaquinaPago ,Cuentas.Nombre,Pagos.TransaccionID, Pagos.NroTarjeta, Clientes.Nombre,clientes.Apellidos,  Visitas.Fecha, Mesas.Nombre Order by max(Pagos.Fecha)"
                Else
                    strSql = "select 'Local' as Suc," & strCaso378 & "DetalleCuenta.VisitaID, max(Pagos.Fecha) as Fecha_Pago, Visitas.Fecha as Fecha_Venta, sum(Pagos.MontoBS) as Total_Bs,  Pagos.MaquinaPago , Cuentas.Nombre as Cuentas, Pagos.TransaccionID, Pagos.NroTarjeta,  Clientes.Nombre + ' ' + clientes.Apellidos as Cliente" & strFactura & strMesas & "" & " From (((((Pagos inner join DetalleCuenta on Pagos.DetalleCuentaID = DetalleCuenta.ID ) left join Cuentas on Cuentas.cuentaId= Pagos.CuentaId ) left join Visitas on DetalleCuenta.VisitaID =Visitas.ID)  left join clientes on Visitas.ClienteID =Clientes.ID)  left join Mesas on Visitas.MesaID = Mesas.ID)  Where MaquinaPago like '" & _
                    strMaquina & "' and (Pagos.Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
                            " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ") " & _
                            "Group by " & strCaso378 & "DetalleCuenta.VisitaID,  Pagos.MaquinaPago,Cuentas.Nombre ,Pagos.TransaccionID, Pagos.NroTarjeta, Clientes.Nombre,clientes.Apellidos,  Visitas.Fecha, Mesas.Nombre " & _
                            "Order by max(Pagos.Fecha) "

                End If
            Else
                ' Same per-visit query without the Fecha_Venta column, so Visitas.Fecha also drops
                ' out of the GROUP BY.
                If Me.cboCliente.SelectedValue = "0" Then
                    strSql = "select 'Local' as Suc," & strCaso378 & "DetalleCuenta.VisitaID, max(Pagos.Fecha) as Fecha_Pago, sum(Pagos.MontoBS) as Total_Bs,  Pagos.MaquinaPago , Cuentas.Nombre as Cuentas , Pagos.TransaccionID, Pagos.NroTarjeta,  Clientes.Nombre + ' ' + clientes.Apellidos as Cliente" & strFactura & strMesas & "" & " From (((((Pagos inner join DetalleCuenta on Pagos.DetalleCuentaID = DetalleCuenta.ID) left join Cuentas on Cuentas.cuentaId= Pagos.CuentaId)  left join Visitas on DetalleCuenta.VisitaID =Visitas.ID)  left join clientes on Visitas.ClienteID =Clientes.ID)  left join Mesas on Visitas.MesaID = Mesas.ID) Where " & _
                    "(Pagos.Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
                            " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & _
                            "Group by " & strCaso378 & "DetalleCuenta.VisitaID,  Pagos.MaquinaPago ,Cuentas.Nombre,Pagos.TransaccionID, Pagos.NroTarjeta, Clientes.Nombre,clientes.Apellidos, Mesas.Nombre Order by max(Pagos.Fecha)"
                Else

                    strSql = "select 'Local' as Suc," & strCaso378 & "DetalleCuenta.VisitaID, max(Pagos.Fecha) as Fecha_Pago, sum(Pagos.MontoBS) as Total_Bs,  Pagos.MaquinaPago , Cuentas.Nombre as Cuentas, Pagos.TransaccionID, Pagos.NroTarjeta,  Clientes.Nombre + ' ' + clientes.Apellidos as Cliente" & strFactura & strMesas & "" & " From (((((Pagos inner join DetalleCuenta on Pagos.DetalleCuentaID = DetalleCuenta.ID ) left join Cuentas on Cuentas.cuentaId= Pagos.CuentaId) " & _
                    " left join Visitas on DetalleCuenta.VisitaID =Visitas.ID)  left join clientes on Visitas.ClienteID =Clientes.ID)  left join Mesas on Visitas.MesaID = Mesas.ID) Where MaquinaPago like '" & strMaquina & "' and " & _
                    "(Pagos.Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
                            " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & _
                            "Group by " & strCaso378 & "DetalleCuenta.VisitaID,  Pagos.MaquinaPago,Cuentas.Nombre ,Pagos.TransaccionID, Pagos.NroTarjeta, Clientes.Nombre,clientes.Apellidos, Mesas.Nombre " & _
                            "Order by max(Pagos.Fecha)"
                End If
            End If

        Else
            ' AgruparPagoID mode. DetalleCuenta.VisitaID stays in the GROUP BY without being
            ' selected, so one payment group that covers two visits yields two rows with the same
            ' AgruparPagoID.
            agrupador = 1
            If Me.chbFechaVenta.Checked Then
                If Me.cboCliente.SelectedValue = "0" Then
                    strSql = "select 'Local' as Suc,Pagos.AgruparPagoID, max(Pagos.Fecha) As Fecha_Pago, Visitas.Fecha As Fecha_Venta, sum(Pagos.MontoBS) As Total_Bs,  Pagos.MaquinaPago , Cuentas.Nombre As Cuentas , Pagos.TransaccionID, Pagos.NroTarjeta,  Clientes.Nombre + ' ' + clientes.Apellidos as Cliente" & strFactura & strMesas & "" & " From (((((Pagos inner join DetalleCuenta on Pagos.DetalleCuentaID = DetalleCuenta.ID) left join Cuentas on Cuentas.cuentaId= Pagos.CuentaId) " & _
                            " left join Visitas on DetalleCuenta.VisitaID =Visitas.ID ) left join clientes on Visitas.ClienteID =Clientes.ID) " & _
                            " left join Mesas on Visitas.MesaID = Mesas.ID) Where (Pagos.Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
                            " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & _
                            "Group by Pagos.AgruparPagoID,  Pagos.MaquinaPago ,Cuentas.Nombre,Pagos.TransaccionID, Pagos.NroTarjeta, Clientes.Nombre,clientes.Apellidos,  Visitas.Fecha,DetalleCuenta.VisitaID, Mesas.Nombre Order by max(Pagos.Fecha)"
                Else
                    strSql = "select 'Local' as Suc,Pagos.AgruparPagoID, max(Pagos.Fecha) as Fecha_Pago, Visitas.Fecha as Fecha_Venta, sum(Pagos.MontoBS) as Total_Bs,  Pagos.MaquinaPago , Cuentas.Nombre as Cuentas, Pagos.TransaccionID, Pagos.NroTarjeta,  Clientes.Nombre + ' ' + clientes.Apellidos as Cliente" & strFactura & strMesas & "" & " From (((((Pagos inner join DetalleCuenta on Pagos.DetalleCuentaID = DetalleCuenta.ID ) left join Cuentas on Cuentas.cuentaId= Pagos.CuentaId ) " & _
                    "left join Visitas on DetalleCuenta.VisitaID =Visitas.ID)  left join clientes on Visitas.ClienteID =Clientes.ID)  left join Mesas on Visitas.MesaID = Mesas.ID) Where MaquinaPago like '" & strMaquina & "' and " & _
                    "(Pagos.Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
                            " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & _
                    "Group by Pagos.AgruparPagoID,  Pagos.MaquinaPago,Cuentas.Nombre ,Pagos.TransaccionID, Pagos.NroTarjeta, Clientes.Nombre,clientes.Apellidos,  Visitas.Fecha,DetalleCuenta.VisitaID, Mesas.Nombre " & _
                    "Order by max(Pagos.Fecha)"
                End If
            Else
                If Me.cboCliente.SelectedValue = "0" Then
                    'no salen los lunch sin cliente
                    strSql = "select 'Local' as Suc,Pagos.AgruparPagoID, max(Pagos.Fecha) as Fecha_Pago, sum(Pagos.MontoBS) as Total_Bs,  Pagos.MaquinaPago , Cuentas.Nombre as Cuentas , Pagos.TransaccionID, Pagos.NroTarjeta,  Clientes.Nombre + ' ' + clientes.Apellidos as Cliente" & strFactura & strMesas & "" & " From (((((Pagos inner join DetalleCuenta on Pagos.DetalleCuentaID = DetalleCuenta.ID) left join Cuentas on Cuentas.cuentaId= Pagos.CuentaId) " & _
                    " left join Visitas on DetalleCuenta.VisitaID =Visitas.ID)  left join clientes on Visitas.ClienteID =Clientes.ID) " & _
                    " left join Mesas on Visitas.MesaID = Mesas.ID) Where (Pagos.Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
                            " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & _
                            "Group by Pagos.AgruparPagoID,  Pagos.MaquinaPago ,Cuentas.Nombre,Pagos.TransaccionID, Pagos.NroTarjeta, Clientes.Nombre,clientes.Apellidos,DetalleCuenta.VisitaID, Mesas.Nombre Order by max(Pagos.Fecha)"
                Else
                    strSql = "select 'Local' as Suc,Pagos.AgruparPagoID, max(Pagos.Fecha) as Fecha_Pago, sum(Pagos.MontoBS) as Total_Bs,  Pagos.MaquinaPago , Cuentas.Nombre as Cuentas, Pagos.TransaccionID, Pagos.NroTarjeta,  Clientes.Nombre + ' ' + clientes.Apellidos as Cliente" & strFactura & strMesas & "" & " From (((((Pagos inner join DetalleCuenta on Pagos.DetalleCuentaID = DetalleCuenta.ID ) left join Cuentas on Cuentas.cuentaId= Pagos.CuentaId) " & _
                            " left join Visitas on DetalleCuenta.VisitaID =Visitas.ID)  left join clientes on Visitas.ClienteID =Clientes.ID) " & _
                            " left join Mesas on Visitas.MesaID = Mesas.ID) Where MaquinaPago like '" & strMaquina & "' and " & _
                            "(Pagos.Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
                            " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & _
                            "Group by Pagos.AgruparPagoID,  Pagos.MaquinaPago,Cuentas.Nombre ,Pagos.TransaccionID, Pagos.NroTarjeta, Clientes.Nombre,clientes.Apellidos,DetalleCuenta.VisitaID, Mesas.Nombre " & _
                            "Order by max(Pagos.Fecha)"
                End If
            End If
        End If

        ' Empty results still produce a table, and the grid is cleared before rebinding. The table
        ' is named after the form caption because GetTableDescriptor(Me.Text) below looks up the
        ' descriptor by that name to add the sum row.
        tabla = BD.ConsultaVerParaReporte(strSql, Me.ReportesConsolidados)
        Me.gridGroupingControl1.DataSource = Nothing
        tabla.TableName = Me.Text
        Me.gridGroupingControl1.DataSource = tabla
        ' Suc is the constant 'Local' column; it is kept visible only for consolidated reports.
        If Me.ReportesConsolidados = False Then
            'sacamos la columna Suc
            Me.gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Suc")

        End If

        Dim summary As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor
        ' Sums Total_Bs with "##.#0", which always prints two decimals and drops a leading zero:
        ' 1234.5 shows as "1234.50" and 0.75 as ".75".
        summary = New GridSummaryColumnDescriptor("Sum", SummaryType.DoubleAggregate, "Total_Bs", "{Sum:##.#0}")
        Dim summaryRowDescriptor As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor
        summaryRowDescriptor = New GridSummaryRowDescriptor("Sum", "Total_Bs", summary)
        summaryRowDescriptor.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        summaryRowDescriptor.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor)
        'Define a new summary column, and add it directly to the SummaryRows collection.
        Me.gridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False

        Me.gridGroupingControl1.ChildGroupOptions.ShowSummaries = True
        Me.gridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"

        Me.gridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"
        Me.gridGroupingControl1.Appearance.AnyCell.AutoSize = True

        Dim colDesc As GridColumnDescriptor

        ' Every column accepts filtering, so the filter bar from miFiltro can be used on any
        ' column of the new table.
        For Each colDesc In Me.gridGroupingControl1.TableDescriptor.Columns
            colDesc.AllowFilter = True
        Next

    End Sub
    ''' <summary>
    ''' Reruns generar with the current picker, checkbox and combo values.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        generar()
    End Sub

    ''' <summary>
    ''' Stops the user from grouping by an unbound column while a column named "Producto" is already
    ''' grouped, and shows an alert instead. Button4_Click attaches this handler.
    ''' </summary>
    Private Sub gridGroupingControl1_TableControlQueryAllowGroupByColumn(ByVal sender As System.Object, ByVal e As GridQueryAllowGroupByColumnEventArgs)
        If e.Reason = GridQueryAllowDragColumnReason.UnboundColumn AndAlso _
            Me.gridGroupingControl1.TableDescriptor.GroupedColumns.Contains("Producto") Then
            MessageBox.Show("Please remove the unbounded column after then you can group some others", "Alert")
            e.AllowGroupByColumn = False
        End If
    End Sub


    ''' <summary>
    ''' Merges the cells of a group caption row, from the first data column of that level across
    ''' captionCoverCols more columns. This only applies when the group shows caption summary cells.
    ''' </summary>
    Private Sub TableModel_QueryCoveredRange(ByVal sender As Object, ByVal e As GridQueryCoveredRangeEventArgs)
        Dim table As GridTable = Me.gridGroupingControl1.Table

        ' Rows past the end of the display element list are left to the grid's default range.
        If e.RowIndex < table.DisplayElements.Count Then
            Dim element As Element = table.DisplayElements(e.RowIndex)

            Select Case element.Kind
                Case Syncfusion.Grouping.DisplayElementKind.Caption

                    Dim captionView As IGridGroupOptionsSource = TryCast(element.ParentGroup, IGridGroupOptionsSource)
                    If Not captionView Is Nothing Then
                        If captionView.GroupOptions.ShowCaptionSummaryCells Then
                            ' The first data column is the group's indent level plus one for the
                            ' plus/minus column, minus that one when no plus/minus is shown. A
                            ' level-1 caption with plus/minus and captionCoverCols 3 is covered
                            ' from column 2 to column 5.
                            Dim colZero As Integer = element.GroupLevel + 1
                            If Not captionView.GroupOptions.ShowCaptionPlusMinus Then
                                colZero -= 1
                            End If

                            If e.ColIndex >= colZero AndAlso e.ColIndex <= colZero + captionCoverCols Then
                                e.Range = GridRangeInfo.Cells(e.RowIndex, colZero, e.RowIndex, colZero + captionCoverCols)
                                e.Handled = True
                            End If
                        End If
                    End If

            End Select

        End If
    End Sub
    ''' <summary>
    ''' Detail report with one row per sale line and payment: visit, line ID, product type and name,
    ''' line time as Fecha_Venta, and payment time. There is an optional AgruparPagoID column and an
    ''' optional machine filter. The select list, joins, date condition, max(Pagos.Fecha) and the
    ''' group list go to BD.ConsultaVer as separate pieces. Because Pagos.Fecha and DetalleCuenta.Id
    ''' are both grouped on, Total_Bs sums only payments that share a line and an exact payment
    ''' time. The invoice, table and sale-date checkboxes and agrupador are not used here.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Dim tabla As DataTable
        ' Same quoting as in generar, so machine names with apostrophes keep the LIKE literal
        ' intact.
        Dim strMaquina As String = Replace(Me.cboCliente.SelectedValue & "", "'", "''")

        If Me.cboCliente.SelectedValue = "0" Then
            If Me.chbagrupadorID.Checked Then
                tabla = BD.ConsultaVer("Pagos.AgruparPagoID,visitas.ID as VisitaId,DetalleCuenta.ID as DetalleID,TiposProductos.Descripcion as Tipo_Producto,Productos.Nombre, " & _
                                       " DetalleCuenta.Hora as Fecha_Venta, Pagos.Fecha as Fecha_Pago, sum(Pagos.MontoBS) as Total_Bs, " & _
                                       " Pagos.MaquinaPago , Cuentas.Nombre as Cuentas , " & _
                                       " Clientes.Nombre + ' ' + clientes.Apellidos as Cliente  ", _
                                       "(((((Pagos inner join DetalleCuenta on Pagos.DetalleCuentaID = DetalleCuenta.ID) left join Cuentas on Cuentas.cuentaId= Pagos.CuentaId) left join Visitas on DetalleCuenta.VisitaID =Visitas.ID) " & _
                                       " left join clientes on Visitas.ClienteID =Clientes.ID) left join Productos on   DetalleCuenta.ProductoID =Productos.ID) left join TiposProductos on  productos.TipoProductoID =TiposProductos.TipoProductoID ",
                                       " (Pagos.Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
                                       " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  ", "max(Pagos.Fecha)",
                                       "Pagos.AgruparPagoID,visitas.ID,DetalleCuenta.Id,TiposProductos.Descripcion ,Productos.Nombre, DetalleCuenta.Hora,Pagos.Fecha,Pagos.MaquinaPago ,Cuentas.Nombre,Pagos.TransaccionID, Pagos.NroTarjeta, Clientes.Nombre,clientes.Apellidos,  Visitas.Fecha")
            Else
                tabla = BD.ConsultaVer("visitas.ID as VisitaId,DetalleCuenta.ID as DetalleID,TiposProductos.Descripcion as Tipo_Producto,Productos.Nombre, " & _
                                       " DetalleCuenta.Hora as Fecha_Venta, Pagos.Fecha as Fecha_Pago, sum(Pagos.MontoBS) as Total_Bs, " & _
                                       " Pagos.MaquinaPago , Cuentas.Nombre as Cuentas , " & _
                                       " Clientes.Nombre + ' ' + clientes.Apellidos as Cliente  ", _
                                       "(((((Pagos inner join DetalleCuenta on Pagos.DetalleCuentaID = DetalleCuenta.ID) left join Cuentas on Cuentas.cuentaId= Pagos.CuentaId) left join Visitas on DetalleCuenta.VisitaID =Visitas.ID) " & _
                                       " left join clientes on Visitas.ClienteID =Clientes.ID) left join Productos on   DetalleCuenta.ProductoID =Productos.ID) left join TiposProductos on  productos.TipoProductoID =TiposProductos.TipoProductoID ",
                                       " (Pagos.Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
                                       " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  ", "max(Pagos.Fecha)",
                                       "visitas.ID,DetalleCuenta.Id,TiposProductos.Descripcion ,Productos.Nombre, DetalleCuenta.Hora,Pagos.Fecha,Pagos.MaquinaPago ,Cuentas.Nombre,Pagos.TransaccionID, Pagos.NroTarjeta, Clientes.Nombre,clientes.Apellidos,  Visitas.Fecha")
            End If
        Else
            If Me.chbagrupadorID.Checked Then
                tabla = BD.ConsultaVer("Pagos.AgruparPagoID,visitas.ID as VisitaId,DetalleCuenta.ID as DetalleID,TiposProductos.Descripcion as Tipo_Producto,Productos.Nombre, " & _
                                       " DetalleCuenta.Hora as Fecha_Venta, Pagos.Fecha as Fecha_Pago, sum(Pagos.MontoBS) as Total_Bs, " & _
                                       " Pagos.MaquinaPago , Cuentas.Nombre as Cuentas , " & _
                                       " Clientes.Nombre + ' ' + clientes.Apellidos as Cliente  ", _
                                       "(((((Pagos inner join DetalleCuenta on Pagos.DetalleCuentaID = DetalleCuenta.ID) left join Cuentas on Cuentas.cuentaId= Pagos.CuentaId) left join Visitas on DetalleCuenta.VisitaID =Visitas.ID) " & _
                                       " left join clientes on Visitas.ClienteID =Clientes.ID) left join Productos on   DetalleCuenta.ProductoID =Productos.ID) left join TiposProductos on  productos.TipoProductoID =TiposProductos.TipoProductoID ",
                                       "MaquinaPago like '" & strMaquina & "' and " & _
                                       "(Pagos.Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
                                       " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  ", "max(Pagos.Fecha)",
                                       "Pagos.AgruparPagoID,visitas.ID,DetalleCuenta.Id,TiposProductos.Descripcion ,Productos.Nombre, DetalleCuenta.Hora,Pagos.Fecha,Pagos.MaquinaPago ,Cuentas.Nombre,Pagos.TransaccionID, Pagos.NroTarjeta, Clientes.Nombre,clientes.Apellidos,  Visitas.Fecha")
            Else
                tabla = BD.ConsultaVer("visitas.ID as VisitaId,DetalleCuenta.ID as DetalleID,TiposProductos.Descripcion as Tipo_Producto,Productos.Nombre, " & _
                                       " DetalleCuenta.Hora as Fecha_Venta, Pagos.Fecha as Fecha_Pago, sum(Pagos.MontoBS) as Total_Bs, " & _
                                       " Pagos.MaquinaPago , Cuentas.Nombre as Cuentas , " & _
                                       " Clientes.Nombre + ' ' + clientes.Apellidos as Cliente  ", _
                                       "(((((Pagos inner join DetalleCuenta on Pagos.DetalleCuentaID = DetalleCuenta.ID) left join Cuentas on Cuentas.cuentaId= Pagos.CuentaId) left join Visitas on DetalleCuenta.VisitaID =Visitas.ID) " & _
                                       " left join clientes on Visitas.ClienteID =Clientes.ID) left join Productos on   DetalleCuenta.ProductoID =Productos.ID) left join TiposProductos on  productos.TipoProductoID =TiposProductos.TipoProductoID ",
                                       "MaquinaPago like '" & strMaquina & "' and " & _
                                       "(Pagos.Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
                                       " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  ", "max(Pagos.Fecha)",
                                       "visitas.ID,DetalleCuenta.Id,TiposProductos.Descripcion ,Productos.Nombre, DetalleCuenta.Hora,Pagos.Fecha,Pagos.MaquinaPago ,Cuentas.Nombre,Pagos.TransaccionID, Pagos.NroTarjeta, Clientes.Nombre,clientes.Apellidos,  Visitas.Fecha")
            End If
        End If

        ' Same rebinding steps as generar, but without the ReportesConsolidados flag or the Suc
        ' column, since this query has no such column.
        Me.gridGroupingControl1.DataSource = Nothing
        tabla.TableName = Me.Text
        Me.gridGroupingControl1.DataSource = tabla

        ' The sum row again targets Total_Bs, which this query also produces as
        ' sum(Pagos.MontoBS), so the same summary definition applies.
        Dim summary As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor
        summary = New GridSummaryColumnDescriptor("Sum", SummaryType.DoubleAggregate, "Total_Bs", "{Sum:##.#0}")
        Dim summaryRowDescriptor As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor
        summaryRowDescriptor = New GridSummaryRowDescriptor("Sum", "Total_Bs", summary)
        summaryRowDescriptor.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        summaryRowDescriptor.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor)
        'Define a new caption summary cell.
        Me.gridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False

        Me.gridGroupingControl1.ChildGroupOptions.ShowSummaries = True
        Me.gridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"

        Me.gridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"
        Me.gridGroupingControl1.Appearance.AnyCell.AutoSize = True

        Dim colDesc As GridColumnDescriptor

        For Each colDesc In Me.gridGroupingControl1.TableDescriptor.Columns
            colDesc.AllowFilter = True
        Next

    End Sub

    ''' <summary>
    ''' Offers to reprint the payment note for the double-clicked record, but only when
    ''' configuration.gStyleBoliches1 is 246. The handler finds the record, resolves its payment
    ''' group ID, and passes client, total, account and waiter name to the FrmInforme report. Any
    ''' exception, for example a column this handler reads that is missing after another button
    ''' replaced the grid data, ends in the catch and is shown as a message box.
    ''' </summary>
    Private Sub gridGroupingControl1_TableControlCellDoubleClick(sender As Object, e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableControlCellClickEventArgs) Handles gridGroupingControl1.TableControlCellDoubleClick
        Try
            'Supermercado
            If ConfigRennelor.configuration.gStyleBoliches1 <> 246 Then
                Exit Sub
            End If

            ' Should be InnerMostCurrentElement instead of CurrentRecord.

            Dim current As Syncfusion.Grouping.Element = _
                            Me.gridGroupingControl1.Table.GetInnerMostCurrentElement()


            If Not current Is Nothing Then
                ' The table owning the current element is needed to get its TableControl and, from
                ' that, the current cell.
                Dim table As Syncfusion.Windows.Forms.Grid.Grouping.GridTable = _
                    CType(IIf(TypeOf (current.ParentTable) Is Syncfusion.Windows.Forms.Grid.Grouping.GridTable,
                    current.ParentTable, Nothing), Syncfusion.Windows.Forms.Grid.Grouping.GridTable)
                Dim tableControl As Syncfusion.Windows.Forms.Grid.Grouping.GridTableControl = Me.gridGroupingControl1.GetTableControl(table.TableDescriptor.Name)
                Dim cell As Syncfusion.Windows.Forms.Grid.GridCurrentCell = tableControl.CurrentCell
                Dim style As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfo = table.GetTableCellStyle(cell.RowIndex, cell.ColIndex)
                Dim record As Syncfusion.Windows.Forms.Grid.Grouping.GridRecord = _
                    CType(IIf(TypeOf (current) Is Syncfusion.Windows.Forms.Grid.Grouping.GridRecord, current, Nothing), Syncfusion.Windows.Forms.Grid.Grouping.GridRecord)

                ' When the innermost element is a row belonging to a record rather than the record
                ' itself, the record is taken from the row's parent.
                If record Is Nothing AndAlso TypeOf (current) Is Syncfusion.Windows.Forms.Grid.Grouping.GridRecordRow Then
                    record = CType(IIf(TypeOf (current.ParentRecord) Is _
                        Syncfusion.Windows.Forms.Grid.Grouping.GridRecord, current.ParentRecord, Nothing), Syncfusion.Windows.Forms.Grid.Grouping.GridRecord)
                End If

                If Not record Is Nothing Then
                    Dim msgresult As MsgBoxResult = MsgBox("Desea reimprimir el Pago?", vbYesNo, " Reimprimir ")
                    If msgresult = MsgBoxResult.Yes Then
                        Dim dtAgrupador As New DataTable
                        Dim agruparID As Integer
                        Dim frm As New FrmInforme
                        Dim mesero As New ControlConsumoLib.ctlMeseros
                        ' The waiter name printed on the note comes from this object, through
                        ' devolverNombre below.
                        mesero.SetMeseroID(PropiedadesGenerales.gTipoUsuarioID)
                        ' In per-visit mode the grid row has no AgruparPagoID column, so the ID is
                        ' looked up from the visit's payments. If the visit has several payment
                        ' groups, the first returned row wins; if it has none, Rows(0) throws and
                        ' the catch reports it.
                        If agrupador = 0 Then
                            'traer el agrupadorID
                            dtAgrupador = BD.ConsultaVer("select pagos.AgruparPagoID
                            from pagos left join DetalleCuenta on pagos.DetalleCuentaID =DetalleCuenta.ID
                            where DetalleCuenta.VisitaID =  " & record.GetValue("VisitaID"))
                            agruparID = CInt(dtAgrupador.Rows(0).Item(0))
                        Else
                            ' In AgruparPagoID mode the ID comes straight from the row.
                            agruparID = CInt(record.GetValue("AgruparPagoID"))
                        End If
                        ' A null Cliente becomes "" through NZ. Total_Bs and Cuentas are read from
                        ' the same grid row, so they are the row's summed amount and account name.
                        frm.rptNotaPagoIxlerex(agruparID,
                               CStr(VariableGeneral.NZ(record.GetValue("Cliente"), "")),
                               CDbl(record.GetValue("Total_Bs")),
                               CStr(record.GetValue("Cuentas")),
                               "",
                               mesero.devolverNombre())

                    End If

                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Lists advances (Anticipos) whose date falls in the picker range, with client, account and
    ''' PC. Monto is aliased Total_Bs so the same sum-row setup as the payment reports applies.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
        Dim tabla As DataTable
        tabla = BD.ConsultaVer("anticipos.AnticipoID ,Anticipos.Fecha , Clientes.Nombre, Anticipos.Monto as Total_Bs,Cuentas.Nombre as Cuenta,Anticipos.PC  ", _
                               "(anticipos left join clientes on Anticipos.ClienteID =Clientes.ID ) left join Cuentas on Anticipos.CuentaID =Cuentas.CuentaID ",
                               " (Anticipos.Fecha  between " + ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha &
                               " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  ")

        ' The grid is cleared and the table renamed to the form caption before binding, as in
        ' generar, so GetTableDescriptor(Me.Text) finds the descriptor for the sum row.
        Me.gridGroupingControl1.DataSource = Nothing
        tabla.TableName = Me.Text
        Me.gridGroupingControl1.DataSource = tabla

        Dim summary As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor
        summary = New GridSummaryColumnDescriptor("Sum", SummaryType.DoubleAggregate, "Total_Bs", "{Sum:##.#0}")
        Dim summaryRowDescriptor As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor
        summaryRowDescriptor = New GridSummaryRowDescriptor("Sum", "Total_Bs", summary)
        summaryRowDescriptor.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        summaryRowDescriptor.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor)
        'Define a new caption summary cell.
        Me.gridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False

        Me.gridGroupingControl1.ChildGroupOptions.ShowSummaries = True
        Me.gridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"

        Me.gridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"
        Me.gridGroupingControl1.Appearance.AnyCell.AutoSize = True

        Dim colDesc As GridColumnDescriptor
        For Each colDesc In Me.gridGroupingControl1.TableDescriptor.Columns
            colDesc.AllowFilter = True
        Next

    End Sub

    ''' <summary>
    ''' Lists QR collections in the picker range joined to their delivery orders, ordered by date.
    ''' It shows the status as text and adds one sum row for the full amount and one for the
    ''' delivery-only amount.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        gridGroupingControl1.DataSource = Nothing
        Dim str As String = ""
        ' Converts the numeric Estado to text in the dialect chosen by gMODO_ACCESS: CAST for mode
        ' 0 and Access's Str for mode 1. The text is used for statuses other than 1 and 2.
        If configuration.gMODO_ACCESS = 0 Then
            str = "cast(Estado as varchar)"
        ElseIf configuration.gMODO_ACCESS = 1 Then
            str = " str(Estado)"
        End If
        ' Estado 2 shows as 'Pagado', 1 as 'Sin pagar' and any other value as its number in text.
        ' Column aliases with spaces are bracketed, and the summary rows below refer to those
        ' names.
        Dim dtQRs As DataTable = BD.ConsultaVer("select DeliveryApp.Order_no, DeliveryApp.DELIVERY_NAME as Cliente ,  qrID, Fecha, Monto as [Monto Total], DeliveryApp.DELIVERY_TOTAL as [Solo Delivery], iif( Estado=2, 'Pagado',iif( Estado=1, 'Sin pagar'," & str & ")) as Status " &
            " FROM  CobrosQR left join DeliveryApp on DeliveryApp.DeliveryID = CobrosQR.DeliveryID    " &
            " where Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
            " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha &
            " ORDER BY Fecha")

        dtQRs.TableName = Me.Text

        Me.gridGroupingControl1.DataSource = dtQRs
        Dim summary As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor
        Dim summaryRowDescriptor As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor
        Dim summary2 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor
        Dim summaryRowDescriptor2 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor

        Dim colDesc As GridColumnDescriptor
        For Each colDesc In Me.gridGroupingControl1.TableDescriptor.Columns
            colDesc.AllowFilter = True
        Next
        ' Turns off cell and list-box selection, so this listing is read-only in appearance.
        Me.gridGroupingControl1.TableModel.Options.AllowSelection = GridSelectionFlags.None
        Me.gridGroupingControl1.TableModel.Options.ListBoxSelectionMode = SelectionMode.None
        gridGroupingControl1.Table.ExpandAllGroups()
        gridGroupingControl1.Table.ExpandAllRecords()

        ' Summary rows are added after binding because the table descriptor named after the form
        ' caption only exists once dtQRs is the data source.
        summary = New GridSummaryColumnDescriptor("Sum", SummaryType.DoubleAggregate, "Monto Total", "{Sum:##.#0}")
        summaryRowDescriptor = New GridSummaryRowDescriptor("Sum", "Monto Total", summary)
        summaryRowDescriptor.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        summaryRowDescriptor.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor)

        summary2 = New GridSummaryColumnDescriptor("Sum", SummaryType.DoubleAggregate, "Solo Delivery", "{Sum:##.#0}")
        ' The second summary row is named "Delivery" so it sits next to "Sum" without clashing. It
        ' totals the Solo Delivery column.
        summaryRowDescriptor2 = New GridSummaryRowDescriptor("Delivery", "Delivery", summary2)
        summaryRowDescriptor2.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        summaryRowDescriptor2.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor2)
        'Define a new caption summary cell.
        Me.gridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False

        Me.gridGroupingControl1.ChildGroupOptions.ShowSummaries = True
        Me.gridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"

        Me.gridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"

        ' Attaches the group-by guard when this report is shown; generar and the other report
        ' buttons do not attach it.
        AddHandler gridGroupingControl1.TableControlQueryAllowGroupByColumn, AddressOf gridGroupingControl1_TableControlQueryAllowGroupByColumn

    End Sub

End Class
