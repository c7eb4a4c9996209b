' Stand-in for iText 7 (PDF layout), handing on to PDFsharp:
' a move to the next tab stop in a paragraph.
Namespace iText.Layout.Element

    Public Class Tab
    End Class

End Namespace
