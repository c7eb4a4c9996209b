' Stand-in for Microsoft Office Excel automation (Microsoft.Office.Interop.Excel), written through ClosedXML:
' a cell or a block of cells.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Range

        Private ReadOnly _rango As IXLRange

        Friend Sub New(rango As IXLRange)
            _rango = rango
        End Sub

        ''' <summary>The value of the first cell; setting it fills every cell of the block.</summary>
        Public Property Value As Object
            Get
                Return _rango.FirstCell().Value
            End Get
            Set(valor As Object)
                For Each celda In _rango.Cells()
                    celda.Value = If(valor Is DBNull.Value OrElse valor Is Nothing, "", valor)
                Next
            End Set
        End Property

        ''' <summary>A cell counted from the block's first, from 1; setting it sets that cell's value.</summary>
        Default Public Property Item(RowIndex As Object, ColumnIndex As Object) As Object
            Get
                Return New Range(_rango.Cell(CInt(RowIndex), CInt(ColumnIndex)).AsRange())
            End Get
            Set(valor As Object)
                Dim celda As New Range(_rango.Cell(CInt(RowIndex), CInt(ColumnIndex)).AsRange())
                celda.Value = If(TypeOf valor Is Range, CType(valor, Range).Value, valor)
            End Set
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(_rango.Worksheet.Range(1, _rango.RangeAddress.FirstAddress.ColumnNumber, XLHelper.MaxRowNumber, _rango.RangeAddress.LastAddress.ColumnNumber))
            End Get
        End Property

        Public WriteOnly Property ColumnWidth As Double
            Set(ancho As Double)
                For Each columna In Columnas()
                    columna.Width = ancho
                Next
            End Set
        End Property

        Public WriteOnly Property NumberFormat As Object
            Set(formato As Object)
                _rango.Style.NumberFormat.Format = CStr(formato)
            End Set
        End Property

        ''' <summary>Takes the Excel value for centred (-4108); other values leave the alignment as it is.</summary>
        Public WriteOnly Property HorizontalAlignment As Object
            Set(valor As Object)
                If CInt(valor) = XlVAlign.xlVAlignCenter Then _rango.Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Center
            End Set
        End Property

        ''' <summary>Takes the Excel value for centred (-4108); other values leave the alignment as it is.</summary>
        Public WriteOnly Property VerticalAlignment As Object
            Set(valor As Object)
                If CInt(valor) = XlVAlign.xlVAlignCenter Then _rango.Style.Alignment.Vertical = XLAlignmentVerticalValues.Center
            End Set
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(_rango)
            End Get
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(_rango)
            End Get
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(_rango)
            End Get
        End Property

        Public Sub Clear()
            _rango.Clear()
        End Sub

        Public Sub Merge()
            _rango.Merge()
        End Sub

        ''' <summary>Fits the width of the block's columns that hold data to their contents.</summary>
        Public Sub AutoFit()
            For Each columna In Columnas()
                columna.AdjustToContents()
            Next
        End Sub

        Private Function Columnas() As IEnumerable(Of IXLColumn)
            Dim primera As Integer = _rango.RangeAddress.FirstAddress.ColumnNumber
            Dim ultima As Integer = _rango.RangeAddress.LastAddress.ColumnNumber
            If _rango.RangeAddress.LastAddress.RowNumber = XLHelper.MaxRowNumber Then
                Dim usada = _rango.Worksheet.LastColumnUsed()
                ultima = Math.Min(ultima, If(usada Is Nothing, primera, usada.ColumnNumber()))
            End If
            Return Enumerable.Range(primera, Math.Max(0, ultima - primera + 1)).Select(Function(n) _rango.Worksheet.Column(n))
        End Function
    End Class

End Namespace
