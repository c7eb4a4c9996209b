' Stand-in for Microsoft Office Excel automation (Microsoft.Office.Interop.Excel), written through ClosedXML:
' a workbook. It is written as an .xlsx file whatever name it is saved under.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Workbook

        Private ReadOnly _libros As Workbooks
        Private ReadOnly _libro As XLWorkbook
        Private _archivo As String
        Friend Activa As Integer = 1

        Friend Sub New(libros As Workbooks, libro As XLWorkbook, archivo As String)
            _libros = libros
            _libro = libro
            _archivo = archivo
            Worksheets = New Sheets(Me, libro)
        End Sub

        Public ReadOnly Property Worksheets As Sheets

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return Worksheets(Activa)
            End Get
        End Property

        Public Sub SaveAs(Filename As String, Optional FileFormat As Object = Nothing)
            _archivo = Filename
            Save()
        End Sub

        Public Sub Save()
            Using memoria As New IO.MemoryStream
                _libro.SaveAs(memoria)
                IO.File.WriteAllBytes(_archivo, memoria.ToArray())
            End Using
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing)
            _libros.Abiertos.Remove(Me)
            _libro.Dispose()
        End Sub

        ''' <summary>Writes the workbook where it was opened or saved, or to a new temporary file, and returns that path.</summary>
        Friend Function Mostrar() As String
            If _archivo Is Nothing Then _archivo = IO.Path.Combine(IO.Path.GetTempPath(), "Libro" & Guid.NewGuid().ToString("N") & ".xlsx")
            Save()
            Return _archivo
        End Function
    End Class

End Namespace
