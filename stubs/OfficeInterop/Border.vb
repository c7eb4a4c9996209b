' Stand-in for Microsoft Office Excel automation (Microsoft.Office.Interop.Excel), written through ClosedXML:
' one edge of a block.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    ''' <summary>
    ''' Only the four outer edges act here, and any style but xlContinuous clears the edge, unlike
    ''' Excel, which draws it.
    ''' </summary>
    Public Class Border

        Private ReadOnly _rango As IXLRange
        Private ReadOnly _borde As XlBordersIndex

        Friend Sub New(rango As IXLRange, borde As XlBordersIndex)
            _rango = rango
            _borde = borde
        End Sub

        Public WriteOnly Property LineStyle As Object
            Set(valor As Object)
                Dim linea = Estilo(valor)
                Select Case _borde
                    Case XlBordersIndex.xlEdgeLeft : _rango.Style.Border.LeftBorder = linea
                    Case XlBordersIndex.xlEdgeTop : _rango.Style.Border.TopBorder = linea
                    Case XlBordersIndex.xlEdgeBottom : _rango.Style.Border.BottomBorder = linea
                    Case XlBordersIndex.xlEdgeRight : _rango.Style.Border.RightBorder = linea
                End Select
            End Set
        End Property

        Friend Shared Function Estilo(estiloExcel As Object) As XLBorderStyleValues
            Return If(CInt(estiloExcel) = XlLineStyle.xlContinuous, XLBorderStyleValues.Thin, XLBorderStyleValues.None)
        End Function
    End Class

End Namespace
