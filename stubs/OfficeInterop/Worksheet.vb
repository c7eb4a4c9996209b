' Stand-in for Microsoft Office Excel automation (Microsoft.Office.Interop.Excel), written through ClosedXML:
' a sheet.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Worksheet

        Private ReadOnly _hoja As IXLWorksheet

        Friend Sub New(hoja As IXLWorksheet)
            _hoja = hoja
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(_hoja.Range(1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber))
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return Cells
            End Get
        End Property

        ''' <summary>A cell or block by its A1 address, e.g. "C7" or "C7:E7".</summary>
        Public ReadOnly Property Range(Cell1 As String) As Range
            Get
                Return New Range(_hoja.Range(If(Cell1.Contains(":"), Cell1, Cell1 & ":" & Cell1)))
            End Get
        End Property
    End Class

End Namespace
