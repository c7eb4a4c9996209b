' A base report form built around the grouping grid GridGroupingControl2, whose data other code
' supplies. Its menu handlers act on that grid: an Excel-style filter toggled on and off,
' expanding and collapsing, printing and print preview with a drawn title band, and export to
' formatted Excel, plain Excel and PDF. The filter object is created on load and shared by the
' filter toggle. Print and preview build their print documents the same way and share the header
' painter. Each export asks for a target path, writes the file, then offers to open it.
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Grid.Grouping

Public Class frmAHeredarReporte
    ''' <summary>
    ''' Created in the Load handler, so it is Nothing until the form has loaded; miFiltro_Click uses
    ''' it to attach and detach the grid's filter drop-downs.
    ''' </summary>
    Public _filter As Syncfusion.GridHelperClasses.GridExcelFilter

    ''' <summary>
    ''' Applies the shared background colour and icon, then sets up the column filter: resizable,
    ''' number filters on, colour and date filters off.
    ''' </summary>
    Private Sub frmReporteProductosInventarios_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        PropiedadesGenerales.setIcon(Me.Icon)
        _filter = New Syncfusion.GridHelperClasses.GridExcelFilter
        _filter.AllowResize = True
        _filter.AllowFilterByColor = False
        _filter.EnableDateFilter = False
        _filter.EnableNumberFilter = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Growing the form by one pixel and refreshing forces a repaint, so the grid is fully
        ' drawn before CaptureControl copies it; the pixel is taken back after saving.
        Me.Height = Me.Height + 1 : Me.Refresh()
        Me.Activate()
        Dim captureImage As Bitmap = PropiedadesGenerales.CaptureControl(GridGroupingControl2)
        Dim pb As New System.Windows.Forms.PictureBox
        pb.Image = captureImage
        Dim fileSave As String = ""
        Dim fileDlg As New System.Windows.Forms.SaveFileDialog

        ' The order of these six filters fixes the FilterIndex numbers (1 to 6) used by both
        ' Select Case blocks below.
        fileDlg.Filter = "Bitmap (*.bmp)|*.bmp|JPEG image (*.jpg)|*.jpg|Gif image (*.gif)|*.gif|Tif image (*.tif;*.tiff)|*.tif;*.tiff|PNG image (*.png)|*.png|Windows metafile (*.wmf)|*.wmf"
        fileDlg.OverwritePrompt = True
        fileDlg.FileName = System.IO.Path.GetFileNameWithoutExtension(fileSave)
        Select Case LCase(IO.Path.GetExtension(fileSave))
            Case ".bmp"
                fileDlg.FilterIndex = 1
            Case ".jpg"
                fileDlg.FilterIndex = 2
            Case ".gif"
                fileDlg.FilterIndex = 3
            Case ".tif", ".tiff"
                fileDlg.FilterIndex = 4
            Case ".png"
                fileDlg.FilterIndex = 5
            Case ".wmf"
                fileDlg.FilterIndex = 6
        End Select

        If fileDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The existing file is deleted first, so Image.Save writes a new file instead of
            ' writing over the old one.
            If IO.File.Exists(fileDlg.FileName) Then Kill(fileDlg.FileName)
            fileSave = fileDlg.FileName
            ' The format follows the chosen filter, not the typed extension: choosing the PNG
            ' filter and typing "a.jpg" writes PNG data into a.jpg.
            Select Case fileDlg.FilterIndex
                Case 1 : pb.Image.Save(fileSave, System.Drawing.Imaging.ImageFormat.Bmp)
                Case 2 : pb.Image.Save(fileSave, System.Drawing.Imaging.ImageFormat.Jpeg)
                Case 3 : pb.Image.Save(fileSave, System.Drawing.Imaging.ImageFormat.Gif)
                Case 4 : pb.Image.Save(fileSave, System.Drawing.Imaging.ImageFormat.Tiff)
                Case 5 : pb.Image.Save(fileSave, System.Drawing.Imaging.ImageFormat.Png)
                Case 6 : pb.Image.Save(fileSave, System.Drawing.Imaging.ImageFormat.Wmf)
            End Select
        Else
            Exit Sub
        End If


        Me.Height = Me.Height - 1
        Me.Refresh()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Exports the grid as shown, with grouping and plus/minus markers, to an .xlsx file through
    ''' the grouping grid converter, then offers to open it.
    ''' </summary>
    Private Sub miExportaExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miExportaExcel.Click
        Try
            Dim dialogoGuardar As New SaveFileDialog
            dialogoGuardar.Filter = "Files(*.XLSX)|*.XLSX"
            dialogoGuardar.AddExtension = True
            dialogoGuardar.DefaultExt = ".XLSX"

            If dialogoGuardar.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' CheckPathExists is the dialog's own setting (True by default), not a fresh check
                ' of the chosen path.
                If dialogoGuardar.CheckPathExists = True Then
                    Dim geccGrupMalla As New Syncfusion.GroupingGridExcelConverter.GroupingGridExcelConverterControl
                    geccGrupMalla.ExportStyle = False
                    geccGrupMalla.ExportBorders = True 'poner los bordes a las celdas del excel 
                    geccGrupMalla.HeaderBackColor = Color.DodgerBlue
                    geccGrupMalla.ExportPreviewRows = False
                    geccGrupMalla.ExportGroupPlusMinus = True
                    geccGrupMalla.ExportRecordPlusMinus = True
                    ' Wires the preview-row handler below, which sets the text and colour of
                    ' preview rows in the exported sheet.
                    AddHandler geccGrupMalla.QueryExportPreviewRowInfo, AddressOf converter_QueryExportPreviewRowInfo

                    Dim opcion As New Syncfusion.GridExcelConverter.ConverterOptions
                    geccGrupMalla.GroupingGridToExcel(GridGroupingControl2, dialogoGuardar.FileName, 0)

                    ' The converter is disposed right after GroupingGridToExcel returns, so the
                    ' file is complete before the open prompt appears.
                    geccGrupMalla.Dispose()

                    If MessageBox.Show("Desea abrir el archivo de excel?", "Exportando a Excel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim pro As New Process
                        ' The saved path is handed to Process.Start, which starts a process for
                        ' that file.
                        pro.StartInfo.FileName = dialogoGuardar.FileName
                        pro.Start()
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Labels preview rows during export. Elements of Kind 13 name their parent group and its
    ''' category. Elements of Kind 12 name the table's first field and that record's value. For
    ''' example, a first field "Codigo" holding 15 gives "Preview notes for Record (Codigo: 15)".
    ''' Handled = True makes the converter use the style set here.
    ''' </summary>
    Private Sub converter_QueryExportPreviewRowInfo(ByVal sender As Object, ByVal e As Syncfusion.GroupingGridExcelConverter.GroupingGridExportPreviewRowQueryInfoEventArgs)
        If e.Element.Kind = 13 Then
            Dim element As Syncfusion.Grouping.Element = e.Element
            e.Style.CellValue = "Preview notes for Group (" & element.ParentGroup.Name & ": " & element.ParentGroup.Category.ToString() & ")"
            e.Style.BackColor = Color.MistyRose
            e.Handled = True
        End If

        If e.Element.Kind = 12 Then
            Dim element As Syncfusion.Grouping.Element = e.Element

            'Shows preview notes for record based on a field value.
            e.Style.CellValue = "Preview notes for Record (" & element.ParentTableDescriptor.Fields(0).Name & ": " & _
            CStr(element.ParentRecord.GetValue(element.ParentTableDescriptor.Fields(0).Name)) & ")"
            e.Style.BackColor = Color.MistyRose
            e.Handled = True
        End If
    End Sub

    Private Sub menuItemExpandAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItemExpandAll.Click
        Me.GridGroupingControl2.Table.ExpandAllRecords()
    End Sub

    Private Sub menuItemCollapseAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItemCollapseAll.Click
        ' Records are collapsed before groups, so when a group is expanded again its records start
        ' out collapsed.
        Me.GridGroupingControl2.Table.CollapseAllRecords()
        Me.GridGroupingControl2.Table.CollapseAllGroups()
    End Sub

    Private Sub menuItemExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItemExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Overridable so a derived report form can replace printing; the Print menu item always calls
    ''' this method. The user must confirm the PrintDialog before anything is printed.
    ''' </summary>
    Public Overridable Sub Imprimir()
        Dim pd As New Syncfusion.GridHelperClasses.GridPrintDocumentAdv(Me.GridGroupingControl2.TableControl)
        ' Margins are left, right, top and bottom in hundredths of an inch; the 55 on the right is
        ' wider than the others.
        pd.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(5, 55, 5, 5)
        pd.ScaleColumnsToFitPage = True
        ' The 70-unit header band is the area pd_DrawGridPrintHeader paints into on each page.
        pd.HeaderHeight = 70
        pd.DefaultPageSettings.Landscape = True
        pd.ScaleColumnsToFitPage = True
        AddHandler pd.DrawGridPrintHeader, AddressOf pd_DrawGridPrintHeader
        Dim pdg As New PrintDialog
        pdg.Document = pd
        If pdg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pd.Print()
        End If
    End Sub

    Private Sub menuItemPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItemPrint.Click
        Imprimir()
    End Sub

    Private Sub menuItemPrintPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItemPrintPreview.Click
        ' Builds the same document as Imprimir, in landscape with columns scaled to the page and
        ' the same header, but shows it in a preview window instead of printing.
        Dim pd As New Syncfusion.GridHelperClasses.GridPrintDocumentAdv(Me.GridGroupingControl2.TableControl)
        pd.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(5, 55, 5, 5)
        pd.HeaderHeight = 70
        pd.DefaultPageSettings.Landscape = True
        pd.ScaleColumnsToFitPage = True
        AddHandler pd.DrawGridPrintHeader, AddressOf pd_DrawGridPrintHeader
        Dim pdg As New PrintPreviewDialog
        pdg.Document = pd
        pdg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Paints each printed page's header band: the form's caption followed by a date, plus two
    ''' double rules along the top and bottom edges of the band.
    ''' </summary>
    Private Sub pd_DrawGridPrintHeader(ByVal sender As Object, ByVal e As Syncfusion.GridHelperClasses.GridPrintHeaderFooterTemplateArgs)
        Dim g As Graphics = e.Graphics
        Dim drawRect As Rectangle = e.DrawRectangle

        Dim bitmapSize As New SizeF(drawRect.Width \ 3, drawRect.Height * 0.8F)
        Dim bitmapLocation As New PointF(e.DrawRectangle.Width - bitmapSize.Width - 20, drawRect.Y + 5)

        ' A fixed RGB colour; the PDF header uses the same colour for its title.
        Dim c As Color = System.Drawing.Color.FromArgb(CType((CType(44, Byte)), Integer), CType((CType(71, Byte)), Integer), CType((CType(120, Byte)), Integer))
        Dim sb As SolidBrush = New SolidBrush(c)
        Dim myFont As New Font("Helvetica", 20, FontStyle.Bold)
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Near
        sf.LineAlignment = StringAlignment.Near

        Dim fecha As Date
        ' Before the shift-closing hour the header shows yesterday's date. For example, with a
        ' closing hour of 7, printing at 03:00 shows the previous day, while printing at 10:00
        ' passes today at 08:00 to armarSoloLaFecha.
        If Date.Now.Hour < ControlConsumoLib.VariableGeneral._horaCierreTurno Then
            fecha = Date.Today.AddDays(-1)
        Else
            fecha = Date.Today.AddHours(8)
        End If

        ' The text box starts 20 units right of and below the band's corner and is sized by the
        ' band, so long captions wrap inside it.
        g.DrawString(Me.Text + "         " + ControlConsumoLib.VariableGeneral.armarSoloLaFecha(fecha), myFont, sb, New RectangleF(CSng(drawRect.Location.X + 20), CSng(drawRect.Location.Y + 20), CInt(e.DrawRectangle.Width), CSng(e.DrawRectangle.Height)), sf)

        Dim linepen As New Pen(Color.DarkBlue, 0.8F)

        'Top small rectangle
        g.DrawLine(linepen, New Point(drawRect.Left, drawRect.Top + 2), New Point(drawRect.Right, drawRect.Top + 2))
        g.DrawLine(linepen, New Point(drawRect.Left, drawRect.Top + 5), New Point(drawRect.Right, drawRect.Top + 5))
        'Bottom small rectangle
        g.DrawLine(linepen, New Point(drawRect.Left, drawRect.Bottom - 8), New Point(drawRect.Right - 0, drawRect.Bottom - 8))
        g.DrawLine(linepen, New Point(drawRect.Left, drawRect.Bottom - 5), New Point(drawRect.Right - 0, drawRect.Bottom - 5))

        myFont.Dispose()
        sf.Dispose()
        linepen.Dispose()
    End Sub

    Private Sub pd_DrawGridPrintFooter(ByVal sender As Object, ByVal e As Syncfusion.GridHelperClasses.GridPrintHeaderFooterTemplateArgs)
        Dim g As Graphics = e.Graphics
        Dim drawRect As Rectangle = e.DrawRectangle

        Dim sf As New StringFormat
        sf.LineAlignment = StringAlignment.Center
        sf.Alignment = StringAlignment.Center

        Dim myFont As New Font("Helvetica", 8)
        Dim sb As New SolidBrush(Color.Black)

        g.DrawString("@copyright RenneLor " & Date.Today.Year & " - " & Date.Now, myFont, sb, Syncfusion.Windows.Forms.Grid.GridUtil.CenterPoint(drawRect), sf)

        ' Far/Far alignment anchors the text's lower right corner on the given point, 100 units
        ' left of and 20 units above the band's corner.
        sf.LineAlignment = StringAlignment.Far
        sf.Alignment = StringAlignment.Far
        g.DrawString(String.Format("pagina {0} de {1}", e.PageNumber, e.PageCount), myFont, sb, New Point(drawRect.Right - 100, drawRect.Bottom - 20), sf)

        sf.Dispose()
        myFont.Dispose()
        sb.Dispose()
    End Sub

    ''' <summary>
    ''' Exports the grid's table control to PDF with the custom header and footer handlers below,
    ''' then offers to open the file.
    ''' </summary>
    Private Sub MenuItem3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim dialogoGuardar As New SaveFileDialog

            dialogoGuardar.Filter = "Files(*.PDF)|*.PDF"
            dialogoGuardar.AddExtension = True
            dialogoGuardar.DefaultExt = ".PDF"

            If dialogoGuardar.ShowDialog = Windows.Forms.DialogResult.OK Then
                If dialogoGuardar.CheckPathExists = True Then
                    Dim pdfConvertor As New Syncfusion.GridHelperClasses.GridPDFConverter

                    pdfConvertor.ShowHeader = True
                    pdfConvertor.ShowFooter = True

                    pdfConvertor.Margins.Left = 1
                    pdfConvertor.Margins.Right = 1
                    pdfConvertor.Margins.Top = 1
                    pdfConvertor.Margins.Bottom = 1
                    AddHandler pdfConvertor.DrawPDFHeader, New Syncfusion.GridHelperClasses.GridPDFConverter.DrawPDFHeaderFooterEventHandler(AddressOf pdfConvertor_DrawPDFHeader)
                    AddHandler pdfConvertor.DrawPDFFooter, New Syncfusion.GridHelperClasses.GridPDFConverter.DrawPDFHeaderFooterEventHandler(AddressOf pdfConvertor_DrawPDFFooter)
                    ' Margins.All is set last, so it replaces the four 1-unit margins set above.
                    pdfConvertor.Margins.All = 25
                    ' The header and footer events fire during this call, once for each generated
                    ' page.
                    pdfConvertor.ExportToPdf(dialogoGuardar.FileName, Me.GridGroupingControl2.TableControl)

                    If MessageBox.Show("Desea abrir el archivo pdf?", "Exportando a PDF", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim pro As New Process
                        pro.StartInfo.FileName = dialogoGuardar.FileName
                        pro.Start()
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub pdfConvertor_DrawPDFFooter(ByVal sender As Object, ByVal e As Syncfusion.GridHelperClasses.PDFHeaderFooterEventArgs)
        Dim headerFooter As Syncfusion.Pdf.PdfPageTemplateElement = e.HeaderFooterTemplate
        Dim fnt As Syncfusion.Pdf.Graphics.PdfFont = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 8)
        Dim sb As New Syncfusion.Pdf.Graphics.PdfSolidBrush(Color.Gray)
        Dim linepen As New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 3)

        ' The 8-point font made above is replaced here, so all footer text uses 6-point bold.
        fnt = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 6, Syncfusion.Pdf.Graphics.PdfFontStyle.Bold)
        Dim footerStingFormat As New Syncfusion.Pdf.Graphics.PdfStringFormat
        footerStingFormat.Alignment = Syncfusion.Pdf.Graphics.PdfTextAlignment.Center
        footerStingFormat.LineAlignment = Syncfusion.Pdf.Graphics.PdfVerticalAlignment.Middle
        headerFooter.Graphics.DrawString("@Copyright RenneLor " & Date.Today.Year & "", fnt, sb, New RectangleF(0, headerFooter.Height - 40, headerFooter.Width, headerFooter.Height), footerStingFormat)


        footerStingFormat = New Syncfusion.Pdf.Graphics.PdfStringFormat
        footerStingFormat.Alignment = Syncfusion.Pdf.Graphics.PdfTextAlignment.Right
        footerStingFormat.LineAlignment = Syncfusion.Pdf.Graphics.PdfVerticalAlignment.Bottom

        Dim pgno As New Syncfusion.Pdf.PdfPageNumberField(fnt, sb)
        Dim pgCount As New Syncfusion.Pdf.PdfPageCountField(fnt, sb)
        ' The page number and count fields are filled in as each page is rendered, so one template
        ' gives "Page 3 of 7" on the third of seven pages.
        Dim pe As New Syncfusion.Pdf.PdfCompositeField(fnt, sb, "Page {0} of {1}", pgno, pgCount)
        pe.Bounds = headerFooter.Bounds

        ' Drawn at a fixed x of 470 rather than from the template width, so a wider page leaves
        ' the counter in the same place.
        pe.Draw(headerFooter.Graphics, New PointF(470, headerFooter.Height - 10))

    End Sub
    ''' <summary>
    ''' Draws the PDF header: a logo at the top right, a centred title, a small "Reporte " label at
    ''' the bottom left, and blue rules at the top and bottom edges.
    ''' </summary>
    Private Sub pdfConvertor_DrawPDFHeader(ByVal sender As Object, ByVal e As Syncfusion.GridHelperClasses.PDFHeaderFooterEventArgs)
        Dim headerFooter As Syncfusion.Pdf.PdfPageTemplateElement = e.HeaderFooterTemplate
        Dim fnt As Syncfusion.Pdf.Graphics.PdfFont = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 24)

        Dim textSize As Double = fnt.Height * 2
        Dim c As Color = Color.FromArgb(CType((CType(44, Byte)), Integer), CType((CType(71, Byte)), Integer), CType((CType(120, Byte)), Integer))

        'Logo
        Dim bitmapSize As New SizeF(60, 35)
        ' The 60×35 logo is placed 20 units in from the right edge and 5 units down from the top.
        Dim bitmapLocation As New PointF(e.HeaderFooterTemplate.Width - bitmapSize.Width - 20, 5)

        ' FindImageFile returns an empty string when the image is not found in the current folder
        ' or any of the nine parent levels it checks.
        Dim bitmap As Syncfusion.Pdf.Graphics.PdfImage = New Syncfusion.Pdf.Graphics.PdfBitmap(Me.FindImageFile("RENNELOR1.jpg"))

        headerFooter.Graphics.DrawImage(bitmap, bitmapLocation, bitmapSize)

        Dim sb As New Syncfusion.Pdf.Graphics.PdfSolidBrush(c)
        Dim linepen As New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 3)

        fnt = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 16, Syncfusion.Pdf.Graphics.PdfFontStyle.Bold)
        Dim hStringFormat As New Syncfusion.Pdf.Graphics.PdfStringFormat
        hStringFormat.Alignment = Syncfusion.Pdf.Graphics.PdfTextAlignment.Center
        hStringFormat.LineAlignment = Syncfusion.Pdf.Graphics.PdfVerticalAlignment.Middle
        headerFooter.Graphics.DrawString("WelraVio", fnt, sb, New RectangleF(0, 0, headerFooter.Width, headerFooter.Height), hStringFormat)

        sb = New Syncfusion.Pdf.Graphics.PdfSolidBrush(Color.Gray)
        fnt = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 6, Syncfusion.Pdf.Graphics.PdfFontStyle.Bold)
        hStringFormat = New Syncfusion.Pdf.Graphics.PdfStringFormat
        hStringFormat.Alignment = Syncfusion.Pdf.Graphics.PdfTextAlignment.Left
        hStringFormat.LineAlignment = Syncfusion.Pdf.Graphics.PdfVerticalAlignment.Bottom
        ' The rectangle stops 8 units short of the bottom, so the label sits just above the lower
        ' rules.
        headerFooter.Graphics.DrawString("Reporte ", fnt, sb, New RectangleF(0, 0, headerFooter.Width, headerFooter.Height - 8), hStringFormat)

        linepen = New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 0.7F)
        ' A hairline at y=0 and a 2-unit line at y=3 make the top rule; the last two lines, at
        ' height-3 and height, make the bottom one.
        headerFooter.Graphics.DrawLine(linepen, 0, 0, headerFooter.Width, 0)

        linepen = New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 2)
        headerFooter.Graphics.DrawLine(linepen, 0, 3, headerFooter.Width + 3, 3)

        linepen = New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 2)
        headerFooter.Graphics.DrawLine(linepen, 0, headerFooter.Height - 3, headerFooter.Width, headerFooter.Height - 3)

        headerFooter.Graphics.DrawLine(linepen, 0, headerFooter.Height, headerFooter.Width, headerFooter.Height)

    End Sub

#Region "Codigo miembro"
    ''' <summary>
    ''' Looks for the file name relative to the working directory, then with one more "..\" in front
    ''' on each pass, for 10 tries in all. A later match overwrites an earlier one, so the match
    ''' farthest up the folder tree wins. If nothing is found the result is an empty string.
    ''' </summary>
    Private Function FindImageFile(ByVal bitmapName As String) As String

        Dim defaultCopyToPath As String

        defaultCopyToPath = ""
        Dim i As Integer = 0
        Do While i < 10
            If IO.File.Exists(bitmapName) Then

                defaultCopyToPath = bitmapName
            End If
            bitmapName = "..\" & bitmapName
            i = i + 1

        Loop

        Return defaultCopyToPath

    End Function
#End Region

    ''' <summary>
    ''' Toggles the Excel-style filter. Turning it off clears the active filters before unwiring, so
    ''' rows hidden by filters come back before the drop-downs are removed.
    ''' </summary>
    Private Sub miFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFiltro.Click
        If miFiltro.Checked = True Then
            miFiltro.Checked = False
            _filter.ClearFilters(Me.GridGroupingControl2)
            _filter.UnWireGrid(Me.GridGroupingControl2)
        Else
            miFiltro.Checked = True
            _filter.WireGrid(Me.GridGroupingControl2)
        End If
    End Sub

    ''' <summary>
    ''' Writes the grid's underlying DataTable to .xlsx with XlsIO, with no grid styling. Rows
    ''' follow the DataTable, not the grid's grouping or filtering.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miArchivoExcelSinFormato.Click
        Try
            Dim dialogoGuardar As New SaveFileDialog

            dialogoGuardar.Filter = "Files(*.XLSX)|*.XLSX"
            dialogoGuardar.AddExtension = True
            dialogoGuardar.DefaultExt = ".XLSX"

            If dialogoGuardar.ShowDialog = Windows.Forms.DialogResult.OK Then
                If dialogoGuardar.CheckPathExists = True Then
                    Using excelEngine As New Syncfusion.XlsIO.ExcelEngine()


                        Dim application As Syncfusion.XlsIO.IApplication = excelEngine.Excel
                        ' The engine creates workbooks in this version's format, which fits the
                        ' .xlsx extension given to the file.
                        application.DefaultVersion = Syncfusion.XlsIO.ExcelVersion.Excel2016

                        Dim workbook As Syncfusion.XlsIO.IWorkbook = application.Workbooks.Create(1)
                        Dim worksheet As Syncfusion.XlsIO.IWorksheet = workbook.Worksheets(0)

                        ' If DataSource is not a DataTable, CType throws; the Catch below shows
                        ' that message and nothing is written.
                        Dim dt As System.Data.DataTable = CType(Me.GridGroupingControl2.DataSource, System.Data.DataTable)

                        ' True writes column names as the header row, and 1, 1 places the table's
                        ' top left corner at cell A1.
                        worksheet.ImportDataTable(dt, True, 1, 1)


                        ' Column widths are fitted after the import, so they fit both the headers
                        ' and the data.
                        worksheet.UsedRange.AutofitColumns()

                        workbook.SaveAs(dialogoGuardar.FileName)

                    End Using

                    ' The prompt comes after the Using block, so the Excel engine has already been
                    ' disposed when the file is opened.
                    If MessageBox.Show("Desea abrir el archivo de excel?", "Exportando a Excel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim pro As New Process
                        pro.StartInfo.FileName = dialogoGuardar.FileName
                        pro.Start()
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

End Class
