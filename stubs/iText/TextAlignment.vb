' Stand-in for iText 7 (PDF layout), handing on to PDFsharp:
' how the lines of a paragraph sit across the page.
Namespace iText.Layout.Properties

    Public Enum TextAlignment
        LEFT
        CENTER
    End Enum

End Namespace
