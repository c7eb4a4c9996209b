' Stand-in for Syncfusion's grid helpers (Syncfusion.GridHelperClasses): column filters, printing with a
' header, PDF export (through PDFsharp) and the grid-to-chart helper.
Imports PdfSharp.Drawing
Imports Syncfusion.Grouping
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Grid.Grouping

Namespace Syncfusion.GridHelperClasses

    ''' <summary>Lets the user filter a grid by the values of a column (a click on the column header).</summary>
    Public Class GridExcelFilter
        ''' <summary>
        ''' These four settings are stored but never read in this stub, so wiring only turns on the
        ''' grid's Filtrable flag. Syncfusion's GridExcelFilter uses them to shape the filter
        ''' drop-down it adds to each column header.
        ''' </summary>
        Public Property AllowResize As Boolean
        Public Property AllowFilterByColor As Boolean
        Public Property EnableDateFilter As Boolean
        Public Property EnableNumberFilter As Boolean

        Public Sub WireGrid(grid As GridGroupingControl)
            grid.Filtrable = True
        End Sub

        Public Sub UnWireGrid(grid As GridGroupingControl)
            grid.Filtrable = False
        End Sub

        Public Sub ClearFilters(grid As GridGroupingControl)
            grid.TableDescriptor.Filtros.Clear()
            grid.Dibujar()
        End Sub
    End Class

    Public Class GridOffice2007Filter
        Inherits GridExcelFilter
    End Class

    Public Class GridPrintHeaderFooterTemplateArgs
        Inherits EventArgs
        Public Property Graphics As System.Drawing.Graphics
        Public Property DrawRectangle As Rectangle
        Public Property PageNumber As Integer
        Public Property PageCount As Integer
    End Class

    ''' <summary>Prints the grid with a header drawn by the DrawGridPrintHeader handler.</summary>
    Public Class GridPrintDocumentAdv
        Inherits GridPrintDocument

        Public Delegate Sub DrawGridHeaderFooterEventHandler(sender As Object, e As GridPrintHeaderFooterTemplateArgs)
        Public Event DrawGridPrintHeader As DrawGridHeaderFooterEventHandler

        Public Sub New(grilla As DataGridView)
            MyBase.New(grilla)
        End Sub

        Protected Overrides Sub DibujarCabecera(g As System.Drawing.Graphics, area As Rectangle)
            RaiseEvent DrawGridPrintHeader(Me, New GridPrintHeaderFooterTemplateArgs With {.Graphics = g, .DrawRectangle = area, .PageNumber = Pagina, .PageCount = Paginas})
        End Sub
    End Class

    Public Class PDFHeaderFooterEventArgs
        Inherits EventArgs
        Public Property HeaderFooterTemplate As Syncfusion.Pdf.PdfPageTemplateElement
    End Class

    Public Class PdfMargins
        Public Property Left As Single
        Public Property Right As Single
        Public Property Top As Single
        Public Property Bottom As Single

        Public WriteOnly Property All As Single
            Set(value As Single)
                Left = value
                Right = value
                Top = value
                Bottom = value
            End Set
        End Property
    End Class

    ''' <summary>Writes the rows a grid shows to a PDF file, with the header and footer its handlers draw.</summary>
    Public Class GridPDFConverter
        Public Delegate Sub DrawPDFHeaderFooterEventHandler(sender As Object, e As PDFHeaderFooterEventArgs)
        Public Event DrawPDFHeader As DrawPDFHeaderFooterEventHandler
        Public Event DrawPDFFooter As DrawPDFHeaderFooterEventHandler

        Public Property ShowHeader As Boolean
        Public Property ShowFooter As Boolean
        Public ReadOnly Property Margins As New PdfMargins

        Private Const AltoCabecera As Single = 70
        Private Const AltoPie As Single = 50

        Public Sub ExportToPdf(fileName As String, grid As GridControlBase)
            Syncfusion.Pdf.Graphics.ResolvedorFuentes.Registrar()
            Dim ancho As Single = 595, alto As Single = 842
            Dim util = ancho - Margins.Left - Margins.Right
            Dim cab As New Syncfusion.Pdf.PdfPageTemplateElement(util, AltoCabecera)
            Dim pie As New Syncfusion.Pdf.PdfPageTemplateElement(util, AltoPie)
            If ShowHeader Then RaiseEvent DrawPDFHeader(Me, New PDFHeaderFooterEventArgs With {.HeaderFooterTemplate = cab})
            If ShowFooter Then RaiseEvent DrawPDFFooter(Me, New PDFHeaderFooterEventArgs With {.HeaderFooterTemplate = pie})

            Dim columnas = grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
            Dim escala = util / Math.Max(1, columnas.Sum(Function(c) c.Width))
            ' Every cell is written as its formatted text, in black 8-point Helvetica, with only a
            ' light grey rule under each row. The grid's cell colors, fonts and borders are not
            ' carried over here, whereas Syncfusion's converter exports the cell styles.
            Dim fuente As New XFont("Helvetica", 8, XFontStyleEx.Regular)
            Dim negrita As New XFont("Helvetica", 8, XFontStyleEx.Bold)
            Dim altoFila = fuente.GetHeight() + 4
            Dim arriba = Margins.Top + If(ShowHeader, AltoCabecera, 0)
            Dim abajo = alto - Margins.Bottom - If(ShowFooter, AltoPie, 0)
            Dim porPagina = Math.Max(1, CInt(Math.Floor((abajo - arriba) / altoFila)) - 1)
            Dim paginas = Math.Max(1, CInt(Math.Ceiling(grid.Rows.Count / porPagina)))

            Using doc As New PdfSharp.Pdf.PdfDocument
                For p = 1 To paginas
                    Dim page = doc.AddPage()
                    page.Width = XUnit.FromPoint(ancho)
                    page.Height = XUnit.FromPoint(alto)
                    Using g = XGraphics.FromPdfPage(page)
                        If ShowHeader Then Estampar(g, cab, Margins.Left, Margins.Top, p, paginas)
                        If ShowFooter Then Estampar(g, pie, Margins.Left, abajo, p, paginas)
                        Dim y = arriba
                        Dim x As Double = Margins.Left
                        For Each c In columnas
                            g.DrawString(c.HeaderText, negrita, XBrushes.Black, New XRect(x, y, c.Width * escala, altoFila), XStringFormats.CenterLeft)
                            x += c.Width * escala
                        Next
                        y += altoFila
                        For i = (p - 1) * porPagina To Math.Min(grid.Rows.Count, p * porPagina) - 1
                            x = Margins.Left
                            For Each c In columnas
                                Dim texto = Convert.ToString(grid.Rows(i).Cells(c.Index).FormattedValue)
                                g.DrawString(texto, fuente, XBrushes.Black, New XRect(x, y, c.Width * escala, altoFila), XStringFormats.CenterLeft)
                                x += c.Width * escala
                            Next
                            g.DrawLine(XPens.LightGray, Margins.Left, y + altoFila, Margins.Left + util, y + altoFila)
                            y += altoFila
                        Next
                    End Using
                Next
                doc.Save(fileName)
            End Using
        End Sub

        Private Shared Sub Estampar(g As XGraphics, t As Syncfusion.Pdf.PdfPageTemplateElement, x As Double, y As Double, pagina As Integer, paginas As Integer)
            Dim estado = g.Save()
            g.TranslateTransform(x, y)
            For Each d In t.Graphics.Dibujos
                d(g, pagina, paginas)
            Next
            g.Restore(estado)
        End Sub
    End Class

    ''' <summary>Fills a chart from a grid: one point per value of the category column, summing each series column.</summary>
    Public Class GroupingChartHelper
        Public Property RealTimeUpdate As Boolean
        Public Property ViewType As ViewType

        Private grid As GridGroupingControl
        Private chart As Syncfusion.Windows.Forms.Chart.ChartControl
        Private categoria As String
        Private series As IList

        Public Sub Wire(grid As GridGroupingControl, chart As Syncfusion.Windows.Forms.Chart.ChartControl, categoria As String, series As IList)
            Me.grid = grid
            Me.chart = chart
            Me.categoria = categoria
            Me.series = series
            If RealTimeUpdate Then AddHandler grid.Dibujado, Sub() Llenar()
            Llenar()
        End Sub

        Private Sub Llenar()
            chart.Series.Clear()
            Dim records = grid.Table.FilteredRecords.Cast(Of Record).ToList()
            Dim tipo = If(ViewType = ViewType.Bar, Syncfusion.Windows.Forms.Chart.ChartSeriesType.Bar,
                       If(ViewType = ViewType.DotLine, Syncfusion.Windows.Forms.Chart.ChartSeriesType.Line, Syncfusion.Windows.Forms.Chart.ChartSeriesType.Column))
            For Each nombre As String In series
                Dim s As New Syncfusion.Windows.Forms.Chart.ChartSeries(nombre, tipo)
                For Each parte In records.GroupBy(Function(r) Convert.ToString(r.GetValue(categoria)))
                    Dim total = parte.Sum(Function(r) If(IsNumeric(r.GetValue(nombre)), CDbl(r.GetValue(nombre)), 0))
                    s.Points.Add(parte.Key, total)
                Next
                chart.Series.Add(s)
            Next
        End Sub
    End Class

End Namespace
