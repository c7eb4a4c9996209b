' Stand-in for Microsoft Office Excel automation (Microsoft.Office.Interop.Excel), written through ClosedXML:
' the spreadsheet program. "Showing" it (Visible) opens its workbooks, once the caller is done
' filling them, in the program the system opens spreadsheets with.
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application

        Private _visible As Boolean

        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>The cells of the active sheet of the last workbook opened.</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return Workbooks.Activo.ActiveSheet.Cells
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If value AndAlso Not _visible Then AddHandler System.Windows.Forms.Application.Idle, AddressOf Mostrar
                _visible = value
            End Set
        End Property

        Public Sub Quit()
            Workbooks.Close()
        End Sub

        Private Sub Mostrar(sender As Object, e As EventArgs)
            RemoveHandler System.Windows.Forms.Application.Idle, AddressOf Mostrar
            For Each libro In Workbooks.Abiertos
                Try
                    Process.Start(libro.Mostrar())
                Catch ex As ComponentModel.Win32Exception
                End Try
            Next
        End Sub
    End Class

End Namespace
