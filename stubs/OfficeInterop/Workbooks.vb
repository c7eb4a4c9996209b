' Stand-in for Microsoft Office Excel automation (Microsoft.Office.Interop.Excel), written through ClosedXML:
' the open workbooks.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Workbooks

        Friend ReadOnly Abiertos As New List(Of Workbook)

        Friend ReadOnly Property Activo As Workbook
            Get
                Return Abiertos.Last()
            End Get
        End Property

        ''' <summary>A new workbook of one sheet.</summary>
        Public Function Add() As Workbook
            Dim libro As New XLWorkbook
            libro.Worksheets.Add("Hoja1")
            Return Abrir(New Workbook(Me, libro, Nothing))
        End Function

        Public Function Open(Filename As String) As Workbook
            Return Abrir(New Workbook(Me, New XLWorkbook(New IO.MemoryStream(IO.File.ReadAllBytes(Filename))), Filename))
        End Function

        ''' <summary>
        ''' Closes every workbook and drops unsaved changes without asking, where Excel prompts to
        ''' save them.
        ''' </summary>
        Public Sub Close()
            For Each libro In Abiertos.ToList()
                libro.Close()
            Next
        End Sub

        Private Function Abrir(libro As Workbook) As Workbook
            Abiertos.Add(libro)
            Return libro
        End Function
    End Class

End Namespace
