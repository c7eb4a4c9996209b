' Stand-in for Microsoft Office Excel automation (Microsoft.Office.Interop.Excel), written through ClosedXML:
' the sheets of a workbook.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Sheets

        Private ReadOnly _libro As Workbook
        Private ReadOnly _hojas As XLWorkbook

        Friend Sub New(libro As Workbook, hojas As XLWorkbook)
            _libro = libro
            _hojas = hojas
        End Sub

        ''' <summary>By position from 1 or by name.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then Return New Worksheet(_hojas.Worksheet(CStr(Index)))
                Return New Worksheet(_hojas.Worksheet(CInt(Index)))
            End Get
        End Property

        ''' <summary>A new sheet before the active one, which it becomes.</summary>
        Public Function Add() As Worksheet
            Dim numero As Integer = _hojas.Worksheets.Count + 1
            While _hojas.Worksheets.Contains("Hoja" & numero)
                numero += 1
            End While
            _hojas.Worksheets.Add("Hoja" & numero, _libro.Activa)
            Return Item(_libro.Activa)
        End Function
    End Class

End Namespace
