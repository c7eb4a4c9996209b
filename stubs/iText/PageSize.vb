' Stand-in for iText 7 (PDF layout), handing on to PDFsharp:
' a page size in points.
Namespace iText.Kernel.Geom

    Public Class PageSize
        Public Shared ReadOnly A4 As New PageSize(595, 842)

        Public Sub New(width As Single, height As Single)
            Ancho = width
            Alto = height
        End Sub

        Friend ReadOnly Property Ancho As Single
        Friend ReadOnly Property Alto As Single

        ''' <summary>The same page turned sideways.</summary>
        Public Function Rotate() As PageSize
            Return New PageSize(Alto, Ancho)
        End Function
    End Class

End Namespace
