' Stand-in for iText 7 (PDF layout), handing on to PDFsharp:
' a PDF being made, and the size of its pages.
Imports iText.Kernel.Geom

Namespace iText.Kernel.Pdf

    Public Class PdfDocument
        Public Sub New(writer As PdfWriter)
            Escritor = writer
        End Sub

        Friend ReadOnly Property Escritor As PdfWriter
        Friend Property TamanoPagina As PageSize = PageSize.A4

        Public Sub SetDefaultPageSize(pageSize As PageSize)
            TamanoPagina = pageSize
        End Sub
    End Class

End Namespace
