' Adds printing, print preview, PDF export and filtering to a report form built around a grouping
' grid. The print and preview handlers each build a landscape GridPrintDocument over the grid's
' table control and attach CustomPrintPage before handing it to a dialog. The PDF export creates a
' GridPDFConverter and wires its header and footer events to the two drawing methods below, so
' those methods run during ExportToPdf. The filter menu item toggles the grid's filter wiring and
' uses its own Checked state to record whether the filter is wired. The button delegates to
' generar with False.
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.Windows.Forms.Grid
Imports system.IO
Imports Syncfusion.GridHelperClasses
Partial Public Class frmReporteVentas
    Inherits System.Windows.Forms.Form


    Private Sub menuItemPrint_Click(sender As Object, e As EventArgs) Handles menuItemPrint.Click
        ' A new document is built on every click, so page settings and the PrintPage handler never
        ' carry over from one print to the next.
        Dim _printDocument As GridPrintDocument = New GridPrintDocument(gridGroupingControl1.TableControl)
        _printDocument.DefaultPageSettings.Landscape = True
        AddHandler _printDocument.PrintPage, AddressOf CustomPrintPage
        Dim _printDialog As PrintDialog = New PrintDialog
        _printDialog.Document = _printDocument
        If _printDialog.ShowDialog = DialogResult.OK Then
            _printDocument.Print()
        End If
    End Sub

    Private Sub menuItemPrintPreview_Click(sender As Object, e As EventArgs) Handles menuItemPrintPreview.Click
        Dim _printDocument As GridPrintDocument = New GridPrintDocument(gridGroupingControl1.TableControl)
        _printDocument.DefaultPageSettings.Landscape = True
        AddHandler _printDocument.PrintPage, AddressOf CustomPrintPage
        Dim _printPreviewDialog As PrintPreviewDialog = New PrintPreviewDialog
        _printPreviewDialog.Document = _printDocument
        ' The document is printed only when the preview dialog returns OK. Any other result
        ' discards it without printing.
        If _printPreviewDialog.ShowDialog = DialogResult.OK Then
            _printDocument.Print()
        End If
    End Sub


    Private Sub MenuItem3_Click_1(sender As Object, e As EventArgs) Handles MenuItem3.Click

        Dim pdfConvertor As GridPDFConverter = New GridPDFConverter()
        pdfConvertor.ShowHeader = True
        pdfConvertor.ShowFooter = True
        pdfConvertor.Margins.Left = 1.0F
        pdfConvertor.Margins.Right = 1.0F
        pdfConvertor.Margins.Top = 1.0F
        pdfConvertor.Margins.Bottom = 1.0F
        AddHandler pdfConvertor.DrawPDFHeader, AddressOf pdfConvertor_DrawPDFHeader
        AddHandler pdfConvertor.DrawPDFFooter, AddressOf pdfConvertor_DrawPDFFooter
        ' This assignment comes after the four 1.0 values, so the margins in effect are 25 on
        ' every side.
        pdfConvertor.Margins.All = 25.0F
        Dim _saveFileDialog As SaveFileDialog = New SaveFileDialog
        _saveFileDialog.Filter = "PDF Files|*.pdf"
        _saveFileDialog.Title = "Save a PDF File"
        If _saveFileDialog.ShowDialog = DialogResult.OK Then
            Dim fileName As String = _saveFileDialog.FileName
            ' The cast passes the table control as the base grid type that ExportToPdf takes.
            pdfConvertor.ExportToPdf(fileName, CType(gridGroupingControl1.TableControl, GridControlBase))
            ' The saved file is opened with the program the shell associates with it. When the
            ' save dialog is cancelled, nothing is exported or opened.
            System.Diagnostics.Process.Start(fileName)
        End If

    End Sub
    Private Sub pdfConvertor_DrawPDFFooter(sender As Object, e As PDFHeaderFooterEventArgs)
        Dim template As Syncfusion.Pdf.PdfPageTemplateElement = e.HeaderFooterTemplate
        Dim font As Syncfusion.Pdf.Graphics.PdfFont = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 8.0F)
        Dim brush As Syncfusion.Pdf.Graphics.PdfSolidBrush = New Syncfusion.Pdf.Graphics.PdfSolidBrush(Color.Gray)
        Dim pen As Syncfusion.Pdf.Graphics.PdfPen = New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 3.0F)
        font = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 6.0F, Syncfusion.Pdf.Graphics.PdfFontStyle.Bold)
        Dim format As Syncfusion.Pdf.Graphics.PdfStringFormat = New Syncfusion.Pdf.Graphics.PdfStringFormat()
        format.Alignment = Syncfusion.Pdf.Graphics.PdfTextAlignment.Center
        format.LineAlignment = Syncfusion.Pdf.Graphics.PdfVerticalAlignment.Middle
        ' The text rectangle starts 40 points above the template's bottom and is a full template
        ' height tall, with the text middle-aligned inside it. For a template 50 high, the
        ' rectangle spans y 10 to 60, and the text centre lands at y 35.
        template.Graphics.DrawString("@Copyright RenneLor 2013", font, brush, New RectangleF(0, template.Height - 40.0F, template.Width, template.Height), format)
        format = New Syncfusion.Pdf.Graphics.PdfStringFormat()
        format.Alignment = Syncfusion.Pdf.Graphics.PdfTextAlignment.Right
        format.LineAlignment = Syncfusion.Pdf.Graphics.PdfVerticalAlignment.Bottom
        Dim pageNumberField As Syncfusion.Pdf.PdfPageNumberField = New Syncfusion.Pdf.PdfPageNumberField(font, brush)
        Dim pageCountField As New Syncfusion.Pdf.PdfPageCountField(font, brush)
        Dim compositeField As New Syncfusion.Pdf.PdfCompositeField(font, brush, "Page {0} of {1}", New Syncfusion.Pdf.PdfAutomaticField() {pageNumberField, pageCountField})
        compositeField.Bounds = template.Bounds
        ' The composite field fills {0} with the current page number and {1} with the total page
        ' count. It is drawn from x 470, 10 points above the bottom of the template.
        compositeField.Draw(template.Graphics, New PointF(470, template.Height - 10.0F))
    End Sub

    Private Sub pdfConvertor_DrawPDFHeader(sender As Object, e As PDFHeaderFooterEventArgs)
        Dim template As Syncfusion.Pdf.PdfPageTemplateElement = e.HeaderFooterTemplate
        Dim font As Syncfusion.Pdf.Graphics.PdfFont = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 24.0F)
        Dim fontHeight As Double = font.Height * 2.0F
        'Establishes the text color
        Dim textColor As Color = Color.FromArgb(44, 71, 120)
        'Creates the size and location of the logo/image
        Dim imageSize As SizeF = New SizeF(60.0F, 35)
        ' The logo is kept 20 points in from the right edge and 5 points down from the top. For a
        ' template 500 wide and a logo 60 wide, x is 500 - 60 - 20 = 420.
        Dim imageLocation As PointF = New PointF(e.HeaderFooterTemplate.Width - imageSize.Width - 20.0F, 5.0F)
        Dim logo As Syncfusion.Pdf.Graphics.PdfImage = New Syncfusion.Pdf.Graphics.PdfBitmap(My.Resources.Welravio)
        'Draw the logo image
        template.Graphics.DrawImage(logo, imageLocation, imageSize)
        Dim brush As Syncfusion.Pdf.Graphics.PdfSolidBrush = New Syncfusion.Pdf.Graphics.PdfSolidBrush(textColor)
        Dim pen As Syncfusion.Pdf.Graphics.PdfPen = New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 3.0F)
        font = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 16.0F, Syncfusion.Pdf.Graphics.PdfFontStyle.Bold)
        'Create string format with alignment
        Dim format As Syncfusion.Pdf.Graphics.PdfStringFormat = New Syncfusion.Pdf.Graphics.PdfStringFormat()
        format.Alignment = Syncfusion.Pdf.Graphics.PdfTextAlignment.Center
        format.LineAlignment = Syncfusion.Pdf.Graphics.PdfVerticalAlignment.Middle
        'Draw the text
        template.Graphics.DrawString("Rennelor SRL", font, brush, New RectangleF(0, 0, template.Width, template.Height), format)
        brush = New Syncfusion.Pdf.Graphics.PdfSolidBrush(Color.Gray)
        font = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 6.0F, Syncfusion.Pdf.Graphics.PdfFontStyle.Bold)
        format = New Syncfusion.Pdf.Graphics.PdfStringFormat()
        format.Alignment = Syncfusion.Pdf.Graphics.PdfTextAlignment.Left
        ' The subtitle is left-aligned and bottom-aligned in a rectangle 8 points shorter than the
        ' template, so it sits 8 points above the header's bottom edge.
        format.LineAlignment = Syncfusion.Pdf.Graphics.PdfVerticalAlignment.Bottom
        'Draw the header text
        template.Graphics.DrawString("Reporte de Cobros", font, brush, New RectangleF(0, 0, template.Width, template.Height - 8.0F), format)


        'Draws the line for the PDF header    
        pen = New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 0.7F)
        template.Graphics.DrawLine(pen, 0, 0, template.Width, 0)
        pen = New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 2.0F)
        ' The thin rule at y 0 and the 2-point rule at y 3 form a double line along the top. The
        ' two 2-point rules at Height - 3 and Height form a matching double line along the bottom.
        template.Graphics.DrawLine(pen, 0, 3, template.Width + 3, 3)
        pen = New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 2.0F)
        template.Graphics.DrawLine(pen, 0, template.Height - 3, template.Width, template.Height - 3)
        template.Graphics.DrawLine(pen, 0, template.Height, template.Width, template.Height)
    End Sub

    ''' <summary>
    ''' Checks the given path and then up to nine parent-relative variants of it. The result is the
    ''' last variant that exists, or an empty string when none exists.
    ''' </summary>
    Private Function FindImageFile(ByVal bitmapName As String) As String
        Dim retValue As String = ""
        For i As Integer = 0 To 9
            If File.Exists(bitmapName) Then
                retValue = bitmapName
            End If
            ' Each pass adds one more parent step. With "a.bmp", the checks run "a.bmp",
            ' "..\a.bmp", "..\..\a.bmp" and so on up to nine prefixes. If both "a.bmp" and
            ' "..\a.bmp" exist, the later match overwrites the earlier one and "..\a.bmp" is
            ' returned.
            bitmapName = "..\" + bitmapName
        Next
        Return retValue

    End Function

    Private Sub miFiltro_Click(sender As Object, e As EventArgs) Handles miFiltro.Click
        ' The menu check mark is the only record of whether the filter is wired. Flipping it
        ' together with each wire or unwire call keeps the mark and the grid state in step, and
        ' avoids wiring the grid twice.
        If Me.miFiltro.Checked = True Then
            Me.miFiltro.Checked = False
            filter.UnWireGrid(Me.gridGroupingControl1)
        Else
            Me.miFiltro.Checked = True
            filter.WireGrid(Me.gridGroupingControl1)
        End If
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' All of the button's effect is decided inside generar, which is called here with False.
        generar(False)
    End Sub

End Class
