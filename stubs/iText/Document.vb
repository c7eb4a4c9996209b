' Stand-in for iText 7 (PDF layout), handing on to PDFsharp:
' lays the paragraphs out top to bottom on pages with 36-point margins, tab stops every 50 points,
' and writes the file on Close. A run that would pass the right margin starts a new line.
Imports iText.Layout.Element
Imports iText.Layout.Properties
Imports PdfSharp.Drawing

Namespace iText.Layout

    Public Class Document

        Private Const Margen As Double = 36
        Private Const Tabulador As Double = 50

        Private ReadOnly _pdf As Kernel.Pdf.PdfDocument
        Private ReadOnly _parrafos As New List(Of Paragraph)

        Shared Sub New()
            If PdfSharp.Fonts.GlobalFontSettings.FallbackFontResolver Is Nothing Then
                PdfSharp.Fonts.GlobalFontSettings.FallbackFontResolver = New PdfSharp.Snippets.Font.FailsafeFontResolver()
            End If
        End Sub

        Public Sub New(pdfDoc As Kernel.Pdf.PdfDocument)
            _pdf = pdfDoc
        End Sub

        Public Function Add(element As Paragraph) As Document
            _parrafos.Add(element)
            Return Me
        End Function

        Public Sub Close()
            Dim tamano = _pdf.TamanoPagina
            Dim anchoUtil As Double = tamano.Ancho - 2 * Margen
            Using salida As New PdfSharp.Pdf.PdfDocument
                Dim grafico As XGraphics = Nothing
                Dim y As Double = Double.MaxValue
                For Each parrafo In _parrafos
                    ' Text is set in Arial at the paragraph's size, unlike iText, whose default
                    ' font is Helvetica.
                    Dim letra As New XFont("Arial", parrafo.Tamano)
                    Dim alto As Double = parrafo.Tamano * 1.2
                    For Each linea In parrafo.Lineas()
                        If grafico Is Nothing Then grafico = NuevaPagina(salida, tamano, y)
                        For Each fila In Filas(linea, grafico, letra, anchoUtil)
                            If y + alto > tamano.Alto - Margen Then
                                grafico.Dispose()
                                grafico = NuevaPagina(salida, tamano, y)
                            End If
                            Dim corrimiento As Double = 0
                            If parrafo.Alineacion = TextAlignment.CENTER AndAlso fila.Count > 0 Then
                                Dim ultimo = fila.Last()
                                corrimiento = (anchoUtil - ultimo.Item1 - grafico.MeasureString(ultimo.Item2, letra).Width) / 2
                            End If
                            For Each trozo In fila
                                grafico.DrawString(trozo.Item2, letra, XBrushes.Black, Margen + corrimiento + trozo.Item1, y, XStringFormats.TopLeft)
                            Next
                            y += alto
                        Next
                    Next
                Next
                If grafico Is Nothing Then grafico = NuevaPagina(salida, tamano, y)
                grafico.Dispose()
                salida.Save(_pdf.Escritor.Archivo)
            End Using
        End Sub

        Private Shared Function NuevaPagina(salida As PdfSharp.Pdf.PdfDocument, tamano As Kernel.Geom.PageSize, ByRef y As Double) As XGraphics
            Dim pagina = salida.AddPage()
            pagina.Width = XUnit.FromPoint(tamano.Ancho)
            pagina.Height = XUnit.FromPoint(tamano.Alto)
            y = Margen
            Return XGraphics.FromPdfPage(pagina)
        End Function

        ''' <summary>The runs of one line placed across the page (x from the left margin), over as many rows as they need.</summary>
        Private Shared Function Filas(linea As List(Of Object), grafico As XGraphics, letra As XFont, anchoUtil As Double) As List(Of List(Of Tuple(Of Double, String)))
            Dim resultado As New List(Of List(Of Tuple(Of Double, String))) From {New List(Of Tuple(Of Double, String))}
            Dim x As Double = 0
            For Each pieza In linea
                If TypeOf pieza Is Tab Then
                    x = (Math.Floor(x / Tabulador) + 1) * Tabulador
                    Continue For
                End If
                Dim texto = CStr(pieza)
                Dim ancho As Double = grafico.MeasureString(texto, letra).Width
                ' Rows break only between runs, so a single run wider than the usable width stays
                ' whole and runs past the margin, unlike iText, which wraps text inside a run at
                ' word breaks.
                If x > 0 AndAlso x + ancho > anchoUtil Then
                    resultado.Add(New List(Of Tuple(Of Double, String)))
                    x = 0
                End If
                If texto.Length > 0 Then resultado.Last().Add(Tuple.Create(x, texto))
                x += ancho
            Next
            Return resultado
        End Function

    End Class

End Namespace
