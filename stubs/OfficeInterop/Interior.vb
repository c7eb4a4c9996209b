' Stand-in for Microsoft Office Excel automation (Microsoft.Office.Interop.Excel), written through ClosedXML:
' the fill of a block, by Excel's palette index.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Interior

        Private ReadOnly _rango As IXLRange

        Friend Sub New(rango As IXLRange)
            _rango = rango
        End Sub

        Public WriteOnly Property ColorIndex As Object
            Set(indice As Object)
                _rango.Style.Fill.BackgroundColor = XLColor.FromIndex(CInt(indice))
            End Set
        End Property
    End Class

End Namespace
