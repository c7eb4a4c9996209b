' Stand-in for Microsoft Office Excel automation (Microsoft.Office.Interop.Excel), written through ClosedXML:
' the borders of a block: all of them, or one edge by index.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Borders

        Private ReadOnly _rango As IXLRange

        Friend Sub New(rango As IXLRange)
            _rango = rango
        End Sub

        Default Public ReadOnly Property Item(Index As XlBordersIndex) As Border
            Get
                Return New Border(_rango, Index)
            End Get
        End Property

        Public WriteOnly Property LineStyle As Object
            Set(estilo As Object)
                _rango.Style.Border.OutsideBorder = Border.Estilo(estilo)
                _rango.Style.Border.InsideBorder = Border.Estilo(estilo)
            End Set
        End Property
    End Class

End Namespace
