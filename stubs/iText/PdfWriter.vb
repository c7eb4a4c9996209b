' Stand-in for iText 7 (PDF layout), handing on to PDFsharp:
' the file a PDF is written to.
Namespace iText.Kernel.Pdf

    Public Class PdfWriter
        Public Sub New(filename As String)
            Archivo = filename
        End Sub

        Friend ReadOnly Property Archivo As String
    End Class

End Namespace
