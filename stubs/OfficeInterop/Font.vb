' Stand-in for Microsoft Office Excel automation (Microsoft.Office.Interop.Excel), written through ClosedXML:
' the font of a block.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    ''' <summary>
    ''' These properties are write-only here, while Excel's Font also lets them be read.
    ''' </summary>
    Public Class Font

        Private ReadOnly _rango As IXLRange

        Friend Sub New(rango As IXLRange)
            _rango = rango
        End Sub

        Public WriteOnly Property Size As Object
            Set(tamano As Object)
                _rango.Style.Font.FontSize = CDbl(tamano)
            End Set
        End Property

        Public WriteOnly Property Bold As Object
            Set(negrita As Object)
                _rango.Style.Font.Bold = CBool(negrita)
            End Set
        End Property

        Public WriteOnly Property Name As Object
            Set(nombre As Object)
                _rango.Style.Font.FontName = CStr(nombre)
            End Set
        End Property
    End Class

End Namespace
