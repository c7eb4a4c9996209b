' Builds a sales report for a date and time window and shows it in a grouping grid with a linked
' chart, plus print, preview, PDF, spreadsheet, ticket and image exports of the same data. Form
' load sets the default window from the shift closing hour, fills the shift and client combos, and
' calls generar once, and only then adds summary rows and styling, because they need the table
' descriptor that exists after the first binding. generar is the single data path: the refresh
' button, the reduced-view button and load all call it, and it rebuilds the SQL, rebinds the grid
' and rewires the chart. The other handlers read from the bound grid or the date pickers, so they
' reflect whatever generar last loaded.
#Region "Imports"
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.Grouping
Imports System.Drawing.Printing
Imports Syncfusion.Windows.Forms.Grid
Imports System.Collections.Generic
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Chart
Imports Syncfusion.GridHelperClasses
Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Graphics
Imports ControlConsumoLib.VariableGeneral
Imports ControlConsumoLib
Imports ConfigRennelor
Imports PropiedadesGenerales
#End Region
Public Class frmReporteVentasMenos

#Region "Declaration"
    ''' <summary>
    ''' Created in the load handler and wired or unwired by the filter menu item, so that menu works
    ''' only after load has run.
    ''' </summary>
    Dim filter As GridOffice2007Filter

    ''' <summary>
    ''' These fields are ReadOnly, set only here and never reassigned in this class, so the
    ''' end-of-shift ticket always receives an empty waiter, an empty note and zero start and end
    ''' amounts.
    ''' </summary>
    ReadOnly _mesero As String = ""
    ReadOnly _obs As String = ""
    ReadOnly _montoIni As Double = 0
    ReadOnly _montoFin As Double = 0
#End Region
    ''' <summary>
    ''' Styles the grand total rows: their cells are made static so they cannot be edited, and the
    ''' monetary columns get one decimal place.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles gridGroupingControl1.QueryCellStyleInfo

        If e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.TotalCaptionCell Or e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.TotalSummaryCell Then
            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Costo" Or e.TableCellIdentity.Column.MappingName = "Descuento" Or e.TableCellIdentity.Column.MappingName = "Precio Unit" Or e.TableCellIdentity.Column.MappingName = "Utilidad" Or e.TableCellIdentity.Column.MappingName = "Pagado" Or e.TableCellIdentity.Column.MappingName = "Debe" Then
                ' "#0.0" rounds to one decimal, so a total of 12.345 shows as 12.3 and 0.04 shows
                ' as 0.0.
                e.Style.Format = "#0.0"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Changes the date window when the shift selection changes; a positive shift id defers to
    ''' clsTurnos, and any other value restores the same default window that form load sets.
    ''' </summary>
    Private Sub cboTurnos_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cboTurnos.SelectedValueChanged
        ' While the combo is being bound, SelectedValue can be a DataRowView instead of an id, so
        ' the numeric comparison below is skipped in that case.
        If TypeOf cboTurnos.SelectedValue Is DataRowView Then

        Else
            Dim objTurno As clsTurnos
            If cboTurnos.SelectedValue > 0 Then
                objTurno = New clsTurnos
                objTurno.TurnoID = cboTurnos.SelectedValue

                ' The four picker values are handed to returnFechasXturno together with the
                ' TurnoID set above, so the shift object can supply that shift's start and end.
                objTurno.returnFechasXturno(dtpDesdeDate.Value, dtpDesdeTime.Value, dtpHastaDate.Value, dtpHastaTime.Value)
            Else
                ' Before the closing hour the current shift began yesterday; for example, with a
                ' closing hour of 6 at 03:00 the window runs from yesterday 06:00 to today 06:00,
                ' while at 10:00 the else branch gives today 06:00 to tomorrow 06:00.
                If Now.Hour < _horaCierreTurno Then
                    Me.dtpDesdeDate.Value = Today.AddDays(-1).AddHours(_horaCierreTurno)
                    Me.dtpHastaDate.Value = Today.AddHours(_horaCierreTurno)
                    Me.dtpDesdeTime.Value = Today.AddHours(_horaCierreTurno)
                    Me.dtpHastaTime.Value = Today.AddHours(_horaCierreTurno)
                Else
                    Me.dtpDesdeTime.Value = Today.AddHours(_horaCierreTurno)
                    Me.dtpHastaTime.Value = Today.AddHours(_horaCierreTurno)
                    Me.dtpDesdeDate.Value = Today.AddHours(_horaCierreTurno)
                    Me.dtpHastaDate.Value = Today.AddDays(1).AddHours(_horaCierreTurno)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Kept at form level because generar wires it to the grid and chart on every call, and
    ''' RealTimeUpdate lets chart changes follow the grid.
    ''' </summary>
    ReadOnly charthelp As New GroupingChartHelper
    Private Sub frmReporteProductosInventarios_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        filter = New GridOffice2007Filter
        Try
            ' Same default window as the shift combo fallback: the date pickers carry the day and
            ' both time pickers carry the closing hour, which generar later combines into the
            ' query bounds.
            If Now.Hour < _horaCierreTurno Then
                Me.dtpDesdeDate.Value = Today.AddDays(-1).AddHours(_horaCierreTurno)
                Me.dtpHastaDate.Value = Today.AddHours(_horaCierreTurno)
                Me.dtpDesdeTime.Value = Today.AddHours(_horaCierreTurno)
                Me.dtpHastaTime.Value = Today.AddHours(_horaCierreTurno)
            Else
                Me.dtpDesdeTime.Value = Today.AddHours(_horaCierreTurno)
                Me.dtpHastaTime.Value = Today.AddHours(_horaCierreTurno)
                Me.dtpDesdeDate.Value = Today.AddHours(_horaCierreTurno)
                Me.dtpHastaDate.Value = Today.AddDays(1).AddHours(_horaCierreTurno)
            End If
            ' The shift combo is filled even when shifts are off; gManejaTurnos only hides it.
            Dim objTurno As New clsTurnos
            PropiedadesGenerales.RellenarComboBox(Me.cboTurnos, objTurno.DevolverTurnos, True, "")
            If configuration.gManejaTurnos = False Then
                Me.cboTurnos.Visible = False
            End If
            Dim objClientes As New ctlClientes
            Dim objClientesNT As New ctlClientes_NT
            If configuration.gStyleBoliches1 = configuration.styleBolichesId.RenveZa_Bolivia Then
                PropiedadesGenerales.RellenarComboBox(Me.cboCliente, objClientesNT.DevolverCliente(), True, "Todos")

            Else
                PropiedadesGenerales.RellenarComboBox(Me.cboCliente, objClientes.DevolverCliente(), True, "Todos")
            End If
            ' Must run before the grid setup below, because generar binds the DataTable named
            ' after Me.Text, and the columns loop and GetTableDescriptor(Me.Text) need that
            ' descriptor to exist.
            generar()
            Me.gridGroupingControl1.Appearance.AnyCell.AutoSize = True

            For Each col As GridColumnDescriptor In gridGroupingControl1.TableDescriptor.Columns
                col.AllowFilter = True
            Next
            ' Group captions use the record cell colour, have no top border, cannot be edited and
            ' get the record row height, so group headings look like ordinary rows.
            Me.gridGroupingControl1.Appearance.GroupCaptionCell.BackColor = Me.gridGroupingControl1.Appearance.RecordFieldCell.BackColor

            Me.gridGroupingControl1.Appearance.GroupCaptionCell.Borders.Top = New GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.None)
            Me.gridGroupingControl1.Appearance.GroupCaptionCell.CellType = "Static"
            Me.gridGroupingControl1.TableOptions.CaptionRowHeight = Me.gridGroupingControl1.TableOptions.RecordRowHeight
            Me.gridGroupingControl1.ChildGroupOptions.ShowAddNewRecordBeforeDetails = False
            Me.gridGroupingControl1.TableOptions.GridLineBorder = New GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid, System.Drawing.Color.FromArgb(208, 215, 229), GridBorderWeight.Thin)
            Me.gridGroupingControl1.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = False
            Me.gridGroupingControl1.TopLevelGroupOptions.ShowCaption = False

            'sumarizar
            For Each col As GridColumnDescriptor In gridGroupingControl1.TableDescriptor.Columns
                col.AllowFilter = True
            Next

            ' Summary columns use a DoubleAggregate and the "##.#0" format, so 1234.5 shows as
            ' "1234.50" and 0.5 shows as ".50", with no leading zero.
            Dim summaryDescriptor As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Pagado", "{Sum:##.#0}")

            ' Row name "Sum" is the one that CaptionSummaryRow refers to further down, so renaming
            ' it here would break the group caption summary.
            Dim summaryDescriptor1 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Sum", "Pagado", summaryDescriptor)
            summaryDescriptor1.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            summaryDescriptor1.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk

            gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryDescriptor1)


            Dim summaryDescriptor2 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Debe", "{Sum:##.#0}")

            ' Debe and Descuento get their own summary rows, each with a single DoubleAggregate
            ' column and the same right alignment and Cornsilk background as Pagado.
            Dim summaryDescriptor3 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Debe", "Deben", summaryDescriptor2)
            summaryDescriptor3.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            summaryDescriptor3.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk

            gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryDescriptor3)

            Dim summaryDescriptor4 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Descuento", "{Sum:##.#0}")

            Dim summaryDescriptor5 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Descuento", "Descuento", summaryDescriptor4)
            summaryDescriptor5.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            summaryDescriptor5.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk

            gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryDescriptor5)


            ' Child groups show summary rows but not caption summary cells, while their caption
            ' text still reports the record count of each group.
            Me.gridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False
            Me.gridGroupingControl1.ChildGroupOptions.ShowSummaries = True
            'Set the combined caption summary row for the all child grouped records.

            Me.gridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"

            'Set the Caption Text.

            Me.gridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"


            ' Added once here and not in generar, so rebinding does not stack this handler;
            ' captionCoverCols is read at query time, so it can be set just after.
            AddHandler gridGroupingControl1.TableModel.QueryCoveredRange, AddressOf TableModel_QueryCoveredRange
            ' The covered range spans the start column plus two more, three cells in all.
            Me.captionCoverCols = 2

        Catch ex As Exception

            MsgBox(ex.Message)


        End Try
    End Sub

    ''' <summary>
    ''' Captures the grid as an image and saves it in a format picked from the dialog's filter list.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Capturar la grilla
        Me.Height = Me.Height + 1
        ' Growing the form by one pixel and refreshing forces a repaint, so the capture below
        ' shows current content; the last lines take the pixel back.
        Me.Refresh()


        Activate()

        Dim bitmap As Bitmap = CaptureControl(gridGroupingControl1)

        'Crear PictuerBox para visualizarla
        Dim pBox As New PictureBox()
        pBox.Image = bitmap

        Dim strImage As String = ""
        Dim sfd As New SaveFileDialog()

        'filtro para los steamig
        sfd.Filter = "Bitmap (*.bmp)|*.bmp|JPEG image (*.jpg)|*.jpg|Gif image (*.gif)|*.gif" & _
               "|Tif image (*.tif;*.tiff)|*.tif;*.tiff|PNG image (*.png)|*.png|Windows metafile (*.wmf)|*.wmf"
        sfd.OverwritePrompt = True

        ' strImage is still empty here, so the file name is blank and none of the extension cases
        ' below match, leaving the dialog's default filter index.
        sfd.FileName = System.IO.Path.GetFileNameWithoutExtension(strImage)

        'me fijo qué extension tiene ahora para resaltarla en el filterindex
        Dim ext As String = LCase(System.IO.Path.GetExtension(strImage))

        Select Case ext
            Case ".bmp"
                sfd.FilterIndex = 1
            Case ".jpg"
                sfd.FilterIndex = 2
            Case ".gif"
                sfd.FilterIndex = 3
            Case ".tif", ".tiff"
                sfd.FilterIndex = 4
            Case ".png"
                sfd.FilterIndex = 5
            Case ".wmf"
                sfd.FilterIndex = 6
        End Select

        If sfd.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' The overwrite has already been confirmed by OverwritePrompt, so an existing file is
        ' deleted before Save writes the new one.
        If IO.File.Exists(sfd.FileName) Then
            Kill(sfd.FileName)
        End If
        strImage = sfd.FileName
        ' The format follows the chosen filter index, not the typed extension; picking filter 5
        ' and typing "a.jpg" writes PNG data to a.jpg.
        Select Case sfd.FilterIndex
            Case 1
                pBox.Image.Save(strImage, System.Drawing.Imaging.ImageFormat.Bmp)
            Case 2
                pBox.Image.Save(strImage, System.Drawing.Imaging.ImageFormat.Jpeg)
            Case 3
                pBox.Image.Save(strImage, System.Drawing.Imaging.ImageFormat.Gif)
            Case 4
                pBox.Image.Save(strImage, System.Drawing.Imaging.ImageFormat.Tiff)
            Case 5
                pBox.Image.Save(strImage, System.Drawing.Imaging.ImageFormat.Png)
            Case 6
                pBox.Image.Save(strImage, System.Drawing.Imaging.ImageFormat.Wmf)
        End Select

        Me.Height = Me.Height - 1
        Me.Refresh()

    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Cursor = Cursors.WaitCursor


        Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Exports the grouping grid to an .XLS file with borders, preview rows and plus-minus marks,
    ''' then offers to open it.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miExportaExcel.Click
        Dim dlg As New SaveFileDialog
        dlg.Filter = "Files(*.XLS)|*.XLS"
        dlg.AddExtension = True
        dlg.DefaultExt = ".XLS"

        If (dlg.ShowDialog = DialogResult.OK AndAlso dlg.CheckPathExists) Then
            Dim gc As New Syncfusion.GroupingGridExcelConverter.GroupingGridExcelConverterControl()
            gc.ExportBorders = True
            gc.HeaderBackColor = Color.DodgerBlue
            gc.CaptionBackColor = Color.LightSkyBlue
            gc.ExportPreviewRows = True
            gc.ExportGroupPlusMinus = True
            gc.ExportRecordPlusMinus = True

            'Handle the event.
            AddHandler gc.QueryExportPreviewRowInfo, AddressOf converter_QueryExportPreviewRowInfo

            Dim options As Syncfusion.GridExcelConverter.ConverterOptions

            options = Syncfusion.GridExcelConverter.ConverterOptions.None
            ' ConverterOptions.None passes no extra converter flags, so only the properties set on
            ' gc above shape the output.
            gc.GroupingGridToExcel(gridGroupingControl1, dlg.FileName, options)
            gc.Dispose()
            ' The file is opened through Process with the file name as target, which starts
            ' whatever program is associated with that extension.
            If MessageBox.Show("Desea abrir el archivo de excel?", "Exportando a Excel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Dim proc As New Process
                proc.StartInfo.FileName = dlg.FileName
                proc.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Supplies the text and colour of preview rows during export; marking Handled keeps the
    ''' converter from writing its own content for those rows.
    ''' </summary>
    Private Sub converter_QueryExportPreviewRowInfo(ByVal sender As Object, ByVal e As Syncfusion.GroupingGridExcelConverter.GroupingGridExportPreviewRowQueryInfoEventArgs)

        Dim eleG As Syncfusion.Grouping.Element
        If e.Element.Kind = DisplayElementKind.GroupPreview Then

            eleG = e.Element

            ' Group previews show the parent group's name and category, for example "Preview notes
            ' for Group (Familia: Bebidas)" for a group under Familia.
            e.Style.CellValue = "Preview notes for Group (" + eleG.ParentGroup.Name + ": " + eleG.ParentGroup.Category.ToString() + ")"

            e.Style.BackColor = System.Drawing.Color.MistyRose


            e.Handled = True

        End If


        If e.Element.Kind = DisplayElementKind.RecordPreview Then

            Dim eleT As Syncfusion.Grouping.Element = e.Element
            ' Record previews use the first field descriptor of the table, both its name and that
            ' record's value for it.
            e.Style.CellValue = "Preview notes for Record (" & eleT.ParentTableDescriptor.Fields(0).Name & ": " & eleT.ParentRecord.GetValue(eleT.ParentTableDescriptor.Fields(0).Name) & ")"
            e.Style.BackColor = System.Drawing.Color.MistyRose

            e.Handled = True

        End If

    End Sub

    Private Sub menuItemExpandAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemExpandAll.Click
        gridGroupingControl1.Table.ExpandAllRecords()
    End Sub

    ''' <summary>
    ''' Records are collapsed before groups, so reopening a group later shows its records folded.
    ''' </summary>
    Private Sub menuItemCollapseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemCollapseAll.Click
        gridGroupingControl1.Table.CollapseAllRecords()
        gridGroupingControl1.Table.CollapseAllGroups()

    End Sub

    Private Sub menuItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints the visible grid table in landscape after the user confirms the print dialog;
    ''' cancelling prints nothing.
    ''' </summary>
    Private Sub menuItemPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemPrint.Click
        Dim gridPrintDoc As New Syncfusion.Windows.Forms.Grid.GridPrintDocument(Me.gridGroupingControl1.TableControl)
        Dim printDlg As New PrintDialog()
        printDlg.Document = gridPrintDoc
        ' Set before the dialog opens, so the dialog starts with landscape already chosen.
        gridPrintDoc.DefaultPageSettings.Landscape = True
        If printDlg.ShowDialog() = DialogResult.OK Then

            gridPrintDoc.Print()

        End If
    End Sub

    ''' <summary>
    ''' Shows a landscape preview of the same grid table without printing.
    ''' </summary>
    Private Sub menuItemPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemPrintPreview.Click
        Dim gridPrintDoc As New Syncfusion.Windows.Forms.Grid.GridPrintDocument(Me.gridGroupingControl1.TableControl, True)

        Dim printPreviewDlg As New PrintPreviewDialog()

        printPreviewDlg.Document = gridPrintDoc

        gridPrintDoc.DefaultPageSettings.Landscape = True
        printPreviewDlg.ShowDialog()

    End Sub

    ''' <summary>
    ''' Exports the grid table to a PDF with drawn header and footer, then opens the saved file.
    ''' </summary>
    Private Sub MenuItem3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim pdfConvertor As New GridPDFConverter

        pdfConvertor.ShowHeader = True

        pdfConvertor.ShowFooter = True

        ' The per-side margins of 1 are replaced when Margins.All is set to 25 a few lines down,
        ' so every side ends at 25.
        pdfConvertor.Margins.Left = 1
        pdfConvertor.Margins.Right = 1
        pdfConvertor.Margins.Top = 1
        pdfConvertor.Margins.Bottom = 1


        AddHandler pdfConvertor.DrawPDFHeader, AddressOf pdfConvertor_DrawPDFHeader

        AddHandler pdfConvertor.DrawPDFFooter, AddressOf pdfConvertor_DrawPDFFooter

        pdfConvertor.Margins.All = 25

        Dim dlg As New SaveFileDialog()
        dlg.Filter = "PDF Files|*.pdf"
        dlg.Title = "Save a PDF File"

        ' Cancelling the dialog skips both the export and the opening of the file.
        If dlg.ShowDialog() = DialogResult.OK Then

            Dim FileName As String = dlg.FileName
            pdfConvertor.ExportToPdf(FileName, gridGroupingControl1.TableControl)
            System.Diagnostics.Process.Start(FileName)

        End If
    End Sub

    ''' <summary>
    ''' Draws each page's footer: a centred notice and a "Page n of m" counter.
    ''' </summary>
    Private Sub pdfConvertor_DrawPDFFooter(ByVal sender As System.Object, ByVal e As PDFHeaderFooterEventArgs)

        Dim template As PdfPageTemplateElement = e.HeaderFooterTemplate

        'Create the home page footer.
        Dim footerFont As PdfFont = New PdfStandardFont(PdfFontFamily.Helvetica, 8)

        'Create the solidbrush to draw a footer.
        Dim solidBrush As PdfBrush = New PdfSolidBrush(System.Drawing.Color.Gray)

        Dim pen As PdfPen = New PdfPen(Color.DarkBlue, 3.0F)

        ' The 8-point font above is replaced before any drawing, so all footer text uses 6-point
        ' bold Helvetica.
        footerFont = New PdfStandardFont(PdfFontFamily.Helvetica, 6, PdfFontStyle.Bold)

        Dim format1 As PdfStringFormat = New PdfStringFormat()
        format1.Alignment = PdfTextAlignment.Center
        format1.LineAlignment = PdfVerticalAlignment.Middle

        ' The rectangle starts 40 points above the template bottom and is as tall as the template,
        ' so the centred notice sits in the lower area of the footer.
        template.Graphics.DrawString("@Copyright RenneLor 2013", footerFont, _
            solidBrush, New RectangleF(0, template.Height - 40, template.Width, _
            template.Height), format1)

        format1 = New PdfStringFormat()
        format1.Alignment = PdfTextAlignment.Right
        format1.LineAlignment = PdfVerticalAlignment.Bottom

        ' Create the page number field
        Dim pageNumber As PdfPageNumberField = New PdfPageNumberField(footerFont, _
            solidBrush)

        ' Create page count field.
        Dim pageCount As PdfPageCountField = New PdfPageCountField(footerFont, _
            solidBrush)

        ' Add the fields in composite field
        Dim compositeField As PdfCompositeField = New PdfCompositeField(footerFont, _
            solidBrush, "Page {0} of {1}", pageNumber, pageCount)
        ' The page number and page count fields fill the format, so page 2 of 5 prints as "Page 2
        ' of 5" at x 470, 10 points above the bottom.
        compositeField.Bounds = template.Bounds

        ' Draw the composite field in footer
        compositeField.Draw(template.Graphics, New PointF(470, _
            template.Height - 10))

    End Sub 'pdfConvertor_DrawPDFFooter

    ''' <summary>
    ''' Draws each page's header: a logo at the top right, a centred title, a small report caption
    ''' at the bottom left and horizontal rules.
    ''' </summary>
    Private Sub pdfConvertor_DrawPDFHeader(ByVal sender As System.Object, ByVal e As PDFHeaderFooterEventArgs)

        Dim template As PdfPageTemplateElement = e.HeaderFooterTemplate

        Dim templateFont As PdfFont = New PdfStandardFont(PdfFontFamily.Helvetica, 24)
        Dim headerFont As Double = templateFont.Height * 2

        'Colour for the header.
        Dim RenneLorColor As System.Drawing.Color = System.Drawing.Color.FromArgb(44, 71, 120)

        ' The logo is drawn 60 by 35 points and placed 20 points in from the right edge, so on a
        ' 500-point-wide template its left side is at 500 - 60 - 20 = 420.
        Dim imageSize As SizeF = New SizeF(60, 35)


        ' Add header note.

        ' Load Image
        Dim imageLocation As PointF = New PointF((e.HeaderFooterTemplate.Width - imageSize.Width - 20), 5)

        Dim image As PdfImage = New PdfBitmap(My.Resources.Welravio)

        ' Draw image
        template.Graphics.DrawImage(image, imageLocation, imageSize)


        'Create the solid brush with color.
        Dim solidBrush As PdfBrush = New PdfSolidBrush(RenneLorColor)

        'Create the pen to draw the line

        Dim pen As PdfPen = New PdfPen(Color.DarkBlue, 3.0F)

        ' The 24-point font above is only used for the unused height value; the title is drawn in
        ' 16-point bold, centred both ways.
        templateFont = New PdfStandardFont(PdfFontFamily.Helvetica, 16, PdfFontStyle.Bold)

        Dim format1 As PdfStringFormat = New PdfStringFormat()

        format1.Alignment = PdfTextAlignment.Center
        format1.LineAlignment = PdfVerticalAlignment.Middle

        'Draw the text in top pdf
        template.Graphics.DrawString("Rennelor SRL", templateFont, solidBrush, _
            New RectangleF(0, 0, template.Width, template.Height), format1)


        solidBrush = New PdfSolidBrush(System.Drawing.Color.Gray)

        templateFont = New PdfStandardFont(PdfFontFamily.Helvetica, 6, PdfFontStyle.Bold)

        format1 = New PdfStringFormat()
        format1.Alignment = PdfTextAlignment.Left
        format1.LineAlignment = PdfVerticalAlignment.Bottom

        ' The rectangle ends 8 points above the template bottom, so the caption sits just above
        ' the bottom rules.
        template.Graphics.DrawString("Reporte de Cobros", templateFont, solidBrush, _
        New RectangleF(0, 0, template.Width, template.Height - 8), format1)


        ' A thin rule at the very top, a 2-point rule 3 points down, and two 2-point rules at
        ' Height - 3 and Height frame the header.
        pen = New PdfPen(Color.DarkBlue, 0.7F)
        template.Graphics.DrawLine(pen, 0, 0, template.Width, 0)


        pen = New PdfPen(Color.DarkBlue, 2.0F)
        template.Graphics.DrawLine(pen, 0, 3, template.Width + 3, 3)


        pen = New PdfPen(Color.DarkBlue, 2.0F)
        template.Graphics.DrawLine(pen, 0, template.Height - 3, template.Width, _
            template.Height - 3)

        template.Graphics.DrawLine(pen, 0, template.Height, template.Width, template.Height)

    End Sub


    ''' <summary>
    ''' Looks for a file in the current folder and then up to nine parent folders, adding one "..\"
    ''' per pass.
    ''' </summary>
    Private Function FindImageFile(ByVal bitmapName As String) As String

        Dim strImage As String = ""

        ' The loop never stops early, so the last match wins: if "img.png" exists both here and in
        ' the parent, the result is "..\img.png"; with no match it returns an empty string.
        For i As Integer = 0 To 9

            If IO.File.Exists(bitmapName) Then

                strImage = bitmapName

            End If

            bitmapName = "..\" & bitmapName

        Next

        Return strImage

    End Function
    ''' <summary>
    ''' Toggles the column filter UI; the check mark tracks whether the filter is wired to the grid.
    ''' </summary>
    Private Sub miFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFiltro.Click

        If miFiltro.Checked = True Then
            miFiltro.Checked = False
            filter.UnWireGrid(gridGroupingControl1)
        Else
            miFiltro.Checked = True
            filter.WireGrid(gridGroupingControl1)
        End If


    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        generar()
    End Sub
    ''' <summary>
    ''' Rebuilds the report from the current pickers and options, binds it to the grid and rewires
    ''' the chart; every refresh path calls this.
    ''' </summary>
    Sub generar()
        Dim Consulta As String = ""
        Dim conDetalleComanda As String = ""
        ' Access mode uses iif and other modes use CASE to label each line as 'Cerradas' or
        ' 'Abiertas'; the same expression is repeated in the GROUP BY so the label splits the
        ' groups.
        If configuration.gMODO_ACCESS = 1 Then
            conDetalleComanda = "iif(DetalleCuenta.cerrada=" & armarBolean(1) & ",'Cerradas','Abiertas') "
        Else
            conDetalleComanda = "case when (DetalleCuenta.cerrada=" & armarBolean(1) & ") then 'Cerradas' else 'Abiertas' end"
        End If
        ' The first SELECT groups non-deleted lines in the window by family, category, product,
        ' open or closed state and stock. Quantity, paid and owed amounts are halved before
        ' summing, and Descuento is list value minus paid plus owed; for PrecioUnit 10, Cantidad
        ' 4, Pago 12 and Debe 0 it gives 10*4/2 - (6 + 0) = 14. The second SELECT adds closed,
        ' unpaid, unowed lines as 'Cortesias', and the third adds deleted lines as 'Borradas',
        ' both with 0 as Descuento. Column names come from the first SELECT, and UNION drops rows
        ' that repeat exactly across parts.
        Consulta = " select Familias.Descripcion as Familia, TiposProductos.Descripcion as Categorias, Productos.Nombre as Producto," & conDetalleComanda & " as Tipo,Productos.stock as Stock,  round(sum(DetalleCuenta.Cantidad/2),0) as Cantidad, avg(DetalleCuenta.PrecioUnit) as 'Precio Unit',   round(sum( (DetalleCuenta.Pago/2)),1) as Pagado, round(sum( (DetalleCuenta.Debe/2)),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo ," & _
 "  sum((DetalleCuenta.PrecioUnit * DetalleCuenta.Cantidad/2) - ((DetalleCuenta.Pago/2) + (DetalleCuenta.Debe/2))) as Descuento " & _
 "  from ((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)  inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) INNER JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID " & _
 " where  DetalleCuenta.Borrada=" & armarBolean(0) & " and   " & _
 " (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpDesdeDate.Value) & " " & armarSoloLaHora(Me.dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpHastaDate.Value) & " " & armarSoloLaHora(Me.dtpHastaTime.Value) & configuration.CaracterFecha & " )  " & _
 " group by Familias.Descripcion,TiposProductos.Descripcion,Productos.Nombre, " & conDetalleComanda & ",Productos.Stock " & _
     "     union  " & _
 "  select Familias.Descripcion as Familia, TiposProductos.Descripcion as Categorias,Productos.Nombre as Producto,'Cortesias',Productos.stock as Stock,   round(sum(DetalleCuenta.Cantidad/2),0)  as Cantidad, avg(DetalleCuenta.PrecioUnit) as 'Precio Unit',   round(sum( (DetalleCuenta.Pago/2)),1) as Pagado,round(sum( (DetalleCuenta.Debe/2)),1) as Debe , round(sum( DetalleCuenta.Costo),1) as Costo  ,0    from  (((DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID ) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) INNER JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID  where  DetalleCuenta.Borrada=" & armarBolean(0) & " and   (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpDesdeDate.Value) & " " & armarSoloLaHora(Me.dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpHastaDate.Value) & " " & armarSoloLaHora(Me.dtpHastaTime.Value) & configuration.CaracterFecha & " )   and DetalleCuenta.Cerrada=" & armarBolean(1) & " and Debe=0 and Pago=0 " & _
 " group by Familias.Descripcion,TiposProductos.Descripcion,Productos.Nombre,Productos.Stock   " & _
    "union   " & _
 " select Familias.Descripcion as Familia, TiposProductos.Descripcion as Categorias,Productos.Nombre as Producto,'Borradas',Productos.stock as Stock,   round(sum(DetalleCuenta.Cantidad/2),0)  as Cantidad, avg(DetalleCuenta.PrecioUnit) as 'Precio Unit',   round(sum( (DetalleCuenta.Pago/2)),1) as Pagado,round(sum( (DetalleCuenta.Debe/2)),1) as Debe , round(sum( DetalleCuenta.Costo),1) as Costo ,0    " & _
 " from  (((DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID ) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) INNER JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID  where  DetalleCuenta.Borrada=" & armarBolean(1) & " and   (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpDesdeDate.Value) & " " & armarSoloLaHora(Me.dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpHastaDate.Value) & " " & armarSoloLaHora(Me.dtpHastaTime.Value) & configuration.CaracterFecha & " ) " & _
" group by Familias.Descripcion,TiposProductos.Descripcion,Productos.Nombre,Productos.Stock "
        ' With the checkbox on, combo components from ProductosCombos are appended with " -
        ' COMBOS" added to the category and zero for every money and stock column, so they add to
        ' quantities and the chart but not to totals.
        If Me.CheckBox1.Checked = True Then
            Consulta = Consulta & _
 "  union   " & _
  " select  Familias.Descripcion as Familia,TiposProductos.Descripcion + ' - COMBOS' " & _
  " , Productos.Nombre as Producto,'Combos',0 as Stock,  round(sum(DetalleCuenta.Cantidad/2),0) as Cantidad, 0 as 'Precio Unit',   0 as Pagado,  0 as Debe, 0 as Costo ,0   " & _
  " from ((((DetalleCuenta inner join ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID) INNER JOIN Productos ON ProductosCombos.ProductoID= Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) INNER JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID  " & _
  "  where  DetalleCuenta.Borrada=" & armarBolean(0) & " and   (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpDesdeDate.Value) & " " & armarSoloLaHora(Me.dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpHastaDate.Value) & " " & armarSoloLaHora(Me.dtpHastaTime.Value) & configuration.CaracterFecha & " ) " & _
    " group by Familias.Descripcion,TiposProductos.Descripcion,Productos.Nombre "
        End If
        ' Each date bound is the picker date and picker time joined by a space and wrapped in
        ' configuration.CaracterFecha on both sides.
        Dim dt As DataTable = BD.ConsultaVer(Consulta)
        ' For one style value a label shows the summed Costo plus 8% and 2% of it; a sum of 250
        ' gives 250, 20 and 5.
        If configuration.gStyleBoliches1 = configuration.styleBolichesId.Brirero Then
            Dim mosto As Double = dt.Compute("Sum(Costo)", "1=1")
            LblResultados.Text = "Precio Produccion:" & Math.Round(mosto, 1) & vbNewLine & " 8 %:" & Math.Round(mosto * 0.08, 1) & vbNewLine & " 2 %:" & Math.Round(mosto * 0.02, 1)
        End If
        ' The table name must equal Me.Text, because form load finds the descriptor for its
        ' summary rows with GetTableDescriptor(Me.Text).
        dt.TableName = Me.Text
        gridGroupingControl1.DataSource = dt

        For Each col As GridColumnDescriptor In gridGroupingControl1.TableDescriptor.Columns
            col.AllowFilter = True
        Next

        ' Selection is turned off, so clicks do not highlight cells or rows.
        gridGroupingControl1.TableModel.Options.AllowSelection = GridSelectionFlags.None
        gridGroupingControl1.TableModel.Options.ListBoxSelectionMode = SelectionMode.None

        ' Groups and records are expanded after each rebind so the full report is visible.
        gridGroupingControl1.Table.ExpandAllGroups()
        gridGroupingControl1.Table.ExpandAllRecords()
        ' The chart gets a fixed custom palette, so series colours stay the same between
        ' refreshes.
        Me.ChartControl1.CustomPalette = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CInt(Fix(CShort(17))), CInt(Fix(CShort(158))), CInt(Fix(CShort(218)))), System.Drawing.Color.FromArgb(CInt(Fix(CShort(222))), CInt(Fix(CShort(62))), CInt(Fix(CShort(108)))), System.Drawing.Color.FromArgb(CInt(Fix(CShort(252))), CInt(Fix(CShort(218))), CInt(Fix(CShort(33)))), System.Drawing.Color.Cyan, System.Drawing.Color.BlueViolet, System.Drawing.Color.Brown, System.Drawing.Color.Chocolate, System.Drawing.Color.RoyalBlue}
        Me.ChartControl1.Palette = Syncfusion.Windows.Forms.Chart.ChartColorPalette.Custom
        Me.ChartControl1.PrimaryYAxis.Title = "Total"

        Me.ChartControl1.PrimaryYAxis.TitleColor = System.Drawing.Color.DarkBlue
        Me.ChartControl1.PrimaryYAxis.TitleFont = New Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)

        Me.ChartControl1.PrimaryXAxis.Title = "Producto- Items"

        Me.ChartControl1.PrimaryXAxis.TitleColor = System.Drawing.Color.DarkBlue
        Me.ChartControl1.PrimaryXAxis.TitleFont = New Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ChartControl1.ColumnWidthMode = ChartColumnWidthMode.Normal


        ' Removing the handler before adding it keeps a single subscription, even though generar
        ' runs on every refresh.
        RemoveHandler Me.gridGroupingControl1.TableControlQueryAllowGroupByColumn, AddressOf gridGroupingControl1_TableControlQueryAllowGroupByColumn
        AddHandler Me.gridGroupingControl1.TableControlQueryAllowGroupByColumn, AddressOf gridGroupingControl1_TableControlQueryAllowGroupByColumn

        charthelp.RealTimeUpdate = True
        charthelp.ViewType = ViewType.Chart2D
        Dim serieses As New ArrayList

        serieses.Add("Cantidad")
        ' Products are the chart categories and "Cantidad" the only series, so the chart plots
        ' quantity per product from the grid rows.
        charthelp.Wire(gridGroupingControl1, Me.ChartControl1, "Producto", serieses)
        Me.ChartControl1.Refresh()
    End Sub

    ''' <summary>
    ''' Blocks grouping by any further column while "Producto" is already among the grouped columns,
    ''' and tells the user why.
    ''' </summary>
    Private Sub gridGroupingControl1_TableControlQueryAllowGroupByColumn(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridQueryAllowGroupByColumnEventArgs)
        If (e.Reason = Syncfusion.Windows.Forms.Grid.Grouping.GridQueryAllowDragColumnReason.GroupByColumn AndAlso Me.gridGroupingControl1.TableDescriptor.GroupedColumns.Contains("Producto")) Then
            MessageBox.Show("Please remove the unbounded column after then you can group some others", "Alert")
            e.AllowGroupByColumn = False
        End If
    End Sub
    ''' <summary>
    ''' Merges cells in group caption rows so the caption covers captionCoverCols extra columns.
    ''' </summary>
    Private Sub TableModel_QueryCoveredRange(ByVal sender As Object, ByVal e As GridQueryCoveredRangeEventArgs)
        Dim table As GridTable = gridGroupingControl1.Table
        ' Rows past the display element list are left alone, since there is no element to inspect.
        If (e.RowIndex < table.DisplayElements.Count) Then
            Dim element As Element = table.DisplayElements(e.RowIndex)
            Select Case element.Kind
                Case DisplayElementKind.Caption
                    ' Only captions whose group options show caption summary cells are merged;
                    ' other captions keep one cell per column.
                    Dim gidescOption As Grouping.IGridGroupOptionsSource = TryCast(element.ParentGroup, Grouping.IGridGroupOptionsSource)
                    If (gidescOption IsNot Nothing) AndAlso gidescOption.GroupOptions.ShowCaptionSummaryCells Then

                        ' The merge starts after one column per group level plus the plus-minus
                        ' column; for a level-1 caption with plus-minus shown it starts at column
                        ' 2, or column 1 without it.
                        Dim startColIndex As Integer = element.GroupLevel + 1
                        If Not gidescOption.GroupOptions.ShowCaptionPlusMinus Then
                            startColIndex = startColIndex - 1
                        End If
                        ' Only cells inside the span answer the query; with start 2 and
                        ' captionCoverCols 2, columns 2 to 4 report the range 2 to 4 and the other
                        ' cells stay single.
                        If Not (e.ColIndex < startColIndex OrElse e.ColIndex > (startColIndex + Me.captionCoverCols)) Then
                            e.Range = GridRangeInfo.Cells(e.RowIndex, startColIndex, e.RowIndex, startColIndex + Me.captionCoverCols)
                            e.Handled = True
                        End If
                    End If
            End Select
        End If
    End Sub 'TableModel_QueryCoveredRange
    ''' <summary>
    ''' Set to 2 in form load and read by the covered-range handler on every query.
    ''' </summary>
    Dim captionCoverCols As Integer
    ''' <summary>
    ''' Prints the end-of-shift ticket for the picker dates, using the ReadOnly waiter, note and
    ''' amount fields and zeros for every other numeric argument.
    ''' </summary>
    Private Sub MenuItem6_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem6.Click
        ImprimiendoComandas.printTicketfinalTurno(Me.dtpDesdeDate.Value, Me.dtpHastaDate.Value, _mesero, _obs, _montoIni, _montoFin, 0, 0, 0, 0, 0, 0, 0, 0, False, gConCantidadPersonas, True, 0, My.Computer.Name)


    End Sub

    ''' <summary>
    ''' Reloads the report and then removes Costo, Stock and Descuento from the visible columns;
    ''' generar runs first so the removal acts on the fresh binding.
    ''' </summary>
    Private Sub butIrish_Click(sender As System.Object, e As System.EventArgs) Handles butIrish.Click
        generar()
        gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Costo")
        gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Stock")
        gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Descuento")
    End Sub
    ''' <summary>
    ''' Turns a week number and year back into the Monday of that week.
    ''' </summary>
    Function GetWeekStartDate(ByVal weekNumber As Integer, ByVal year As Integer) As DateTime
        Dim firstDayOfYear As DateTime = New DateTime(year, 1, 1)
        ' Moves weekNumber - 1 weeks forward from January 1, so week 1 starts from January 1
        ' itself.
        Dim firstDayOfFirstWeek As DateTime = DateAdd(DateInterval.WeekOfYear, weekNumber - 1, firstDayOfYear)
        ' Moves back DayOfWeek - 1 days: a Wednesday (3) goes back 2 days to Monday, while a
        ' Sunday (0) goes forward one day to the next Monday.
        Return DateAdd(DateInterval.Day, -firstDayOfFirstWeek.DayOfWeek + 1, firstDayOfFirstWeek)
    End Function

    ''' <summary>
    ''' Fills a copy of the GestionVentas.xls template with weekly sales per product through Excel
    ''' automation, starting at row 6 of the "datos" sheet.
    ''' </summary>
    Private Sub MenuItem8_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem8.Click
        Try


            Dim dlg As New SaveFileDialog
            dlg.Filter = "Files(*.XLS)|*.XLS"
            dlg.AddExtension = True
            dlg.DefaultExt = ".XLS"

            If (dlg.ShowDialog = DialogResult.OK AndAlso dlg.CheckPathExists) Then


                ' The template is looked up relative to the working directory and copied over the
                ' chosen file, overwriting it, so the sheet is written into the copy and the
                ' template is untouched.
                IO.File.Copy("GestionVentas.xls", dlg.FileName, True)
                'armar la consulta

                Dim dtVentas As DataTable = ControlConsumoLib.BD.ConsultaVer(" datepart(ww,  DetalleCuenta.Hora)  as fechaMes, YEAR( DetalleCuenta.Hora) as fechaAnho, " & _
                  " Productos.Codigo as ProdCod, " & _
                " sum(DetalleCuenta.Cantidad/2) as Cantidad,TiposProductos.Descripcion as Categoria, Productos.Nombre AS 'Producto',   avg(DetalleCuenta.PrecioUnit) as Precio,  " & _
               " sum((DetalleCuenta.Pago/2))as pago, sum((DetalleCuenta.Debe/2)) as debe, sum(DetalleCuenta.Costo)as costo", "((Productos inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) INNER JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID)  INNER JOIN DetalleCuenta ON Productos.ID = DetalleCuenta.ProductoID ", _
               "borrada=0 and DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & "", "", _
                " datepart(ww,  DetalleCuenta.Hora)   , YEAR( DetalleCuenta.Hora) ,Productos.Codigo ,TiposProductos.Descripcion, Productos.Nombre")

                ' The branch name from the configuration is written into column 6 of every row.
                Dim objconf As New ctlConfiguraciones
                Dim sucursal As String = objconf.devolverSucursal
                Dim oXL As Microsoft.Office.Interop.Excel.Application
                oXL = New Microsoft.Office.Interop.Excel.ApplicationClass

                'Get a new workbook.
                Dim oWB As Microsoft.Office.Interop.Excel.Workbook
                ' The copied file is opened, not a new workbook, so the template's other sheets
                ' and formulas stay in place.
                oWB = oXL.Workbooks.Open(dlg.FileName)
                Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet = oWB.Worksheets("datos")
                Dim stArray As String()

                ' Data starts at row 6 and the template reaches row 8024, which is why larger
                ' results raise the warning below.
                Dim IRowIndex As Integer = 6

                ' The warning does not stop the export; every row is still written.
                If dtVentas.Rows.Count > 8024 Then
                    MsgBox("Tienen que cambiar el origen de datos, hay mas records")
                End If
                For i = 0 To dtVentas.Rows.Count - 1
                    ' The form title shows progress as a percentage; at row 50 of 200 it shows 25.
                    Me.Text = Math.Round(i / dtVentas.Rows.Count * 100, 1)

                    Me.Refresh()
                    oSheet.Cells(IRowIndex, 1).value = dtVentas.Rows(i)("ProdCod")
                    oSheet.Cells(IRowIndex, 2).value = dtVentas.Rows(i)("Producto")
                    oSheet.Cells(IRowIndex, 3).value = dtVentas.Rows(i)("Cantidad")
                    oSheet.Cells(IRowIndex, 4).value = dtVentas.Rows(i)("Costo")
                    ' The query aliases are lower case (pago, debe, costo), and these lookups
                    ' still work because DataTable column names are matched without regard to case
                    ' when there is no clash.
                    oSheet.Cells(IRowIndex, 5).value = dtVentas.Rows(i)("Pago") + dtVentas.Rows(i)("Debe")
                    oSheet.Cells(IRowIndex, 6).value = sucursal
                    ' The database week number and year give the week's Monday in column 7, and
                    ' the Sunday six days later goes in column 8.
                    Dim fecha As DateTime = GetWeekStartDate(dtVentas.Rows(i)("fechaMes"), dtVentas.Rows(i)("fechaAnho"))
                    oSheet.Cells(IRowIndex, 7).value = fecha 'Calcular Primer dia de la semana  (Semana- calendario)

                    oSheet.Cells(IRowIndex, 8).value = fecha.AddDays(6)
                    ' The category is split on "-": "Bebidas-Frias" gives "Bebidas" in column 9
                    ' and "Frias" in column 10, text after a second hyphen is dropped, and with no
                    ' hyphen column 10 is left empty.
                    stArray = dtVentas.Rows(i)("Categoria").ToString().Split("-")
                    oSheet.Cells(IRowIndex, 9).value = stArray(0)
                    If stArray.Count > 1 Then
                        oSheet.Cells(IRowIndex, 10).value = stArray(1)

                    Else
                        oSheet.Cells(IRowIndex, 10).value = ""

                    End If

                    ' Column 11 is 0.87 times paid plus owed, minus cost; with paid plus owed 100
                    ' and cost 50 it is 87 - 50 = 37. Column 12 is round(87 / 50 - 1, 3) = 0.74.
                    oSheet.Cells(IRowIndex, 11).value = ((dtVentas.Rows(i)("Pago") + dtVentas.Rows(i)("Debe")) * 0.87) - dtVentas.Rows(i)("Costo")

                    oSheet.Cells(IRowIndex, 12).value = Math.Round(((dtVentas.Rows(i)("Pago") + dtVentas.Rows(i)("Debe")) * 0.87 / dtVentas.Rows(i)("Costo") - 1), 3)

                    ' Column 13 divides column 11 by quantity, so 37 over 10 units gives 3.7 per
                    ' unit.
                    oSheet.Cells(IRowIndex, 13).value = oSheet.Cells(IRowIndex, 11).value / dtVentas.Rows(i)("Cantidad")
                    oSheet.Cells(IRowIndex, 14).value = dtVentas.Rows(i)("Precio")
                    oSheet.Cells(IRowIndex, 15).value = fecha.Month
                    IRowIndex = IRowIndex + 1
                Next
                ' Template rows below the last one written are cleared through column O; with 100
                ' data rows, rows 6 to 105 hold data and A106:O8024 is cleared.
                If IRowIndex < 8024 Then
                    oSheet.Range("A" & IRowIndex & ":O8024").Clear()


                End If

                ' The workbook is saved, closed without a second prompt and released, and then
                ' Excel is told to quit and released, so no Excel process is left running.
                If oWB IsNot Nothing Then
                    oWB.Save()
                    oWB.Close(False)
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(oWB)
                    oWB = Nothing
                    oXL.Quit()
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(oXL)
                    oXL = Nothing

                End If

                MsgBox("Listo")

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


End Class
