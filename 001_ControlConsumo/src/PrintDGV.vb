' Prints a grid through PrintDocument. The two public entry points build the header lines and an
' optional footer. Imprimir stores these with the grid in shared fields, resets filaActual to 0
' and starts printing. ImprimirPagina then runs once per page, redrawing the header and column
' titles and resuming at filaActual. Because that state is shared, one print is built at a time.
Imports System.Drawing.Printing

' Prints the visible columns of a grid on the default printer, under a title, the date and,
' for a transfer, its warehouses, person in charge, note and total.
Public Class PrintDGV

    Private Shared dgv As DataGridView
    Private Shared encabezado As List(Of String)
    Private Shared pie As String
    Private Shared filaActual As Integer

    Public Shared Sub Print_DataGridView(grilla As DataGridView, titulo As String, fecha As Date)
        Imprimir(grilla, New List(Of String) From {titulo, "Fecha: " & fecha.ToString("dd/MM/yyyy HH:mm")}, "")
    End Sub

    Public Shared Sub Print_DataGridViewTraspasos(grilla As DataGridView, titulo As String, fecha As Date, almacen As String, observacion As String, almacen2 As String, mesero As String, total As Single)
        ' The total prints with group separators and two decimals, so 1234.5 becomes 1,234.50 in a
        ' culture using those separators.
        Imprimir(grilla, New List(Of String) From {titulo, "Fecha: " & fecha.ToString("dd/MM/yyyy HH:mm"), "De: " & almacen & "    A: " & almacen2, "Responsable: " & mesero, "Observacion: " & observacion}, "Total: " & total.ToString("#,##0.00"))
    End Sub

    Private Shared Sub Imprimir(grilla As DataGridView, lineas As List(Of String), lineaPie As String)
        dgv = grilla
        encabezado = lineas
        pie = lineaPie
        filaActual = 0
        Using doc As New PrintDocument
            AddHandler doc.PrintPage, AddressOf ImprimirPagina
            Try
                doc.Print()
            Catch ex As Exception
                MsgBox("No es posible imprimir." & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            End Try
        End Using
    End Sub

    Private Shared Sub ImprimirPagina(sender As Object, e As PrintPageEventArgs)
        Dim fuente As New Font("Arial", 8)
        Dim negrita As New Font("Arial", 8, FontStyle.Bold)
        Dim area = e.MarginBounds
        Dim y As Single = area.Top
        Dim alto As Single = fuente.GetHeight(e.Graphics) + 2
        Dim columnas = dgv.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList
        ' Max with 1 avoids dividing by zero when no column is visible.
        Dim anchoTotal As Single = Math.Max(1, columnas.Sum(Function(c) c.Width))
        ' For example, visible widths of 100, 200 and 100 on a 650-unit margin give a scale of
        ' 1.625, so the columns print 162.5, 325 and 162.5 wide.
        Dim escala As Single = area.Width / anchoTotal

        For Each linea In encabezado
            e.Graphics.DrawString(linea, negrita, Brushes.Black, area.Left, y)
            y += alto
        Next
        y += alto
        Dim x As Single = area.Left
        For Each c In columnas
            e.Graphics.DrawString(c.HeaderText, negrita, Brushes.Black, New RectangleF(x, y, c.Width * escala, alto))
            x += c.Width * escala
        Next
        y += alto
        e.Graphics.DrawLine(Pens.Black, area.Left, y, area.Right, y)

        Do While filaActual < dgv.Rows.Count
            ' When a row doesn't fit, another page is requested. filaActual is not advanced, so
            ' that row starts the next page.
            If y + alto > area.Bottom Then
                e.HasMorePages = True
                Exit Sub
            End If
            Dim fila = dgv.Rows(filaActual)
            ' The grid's blank new-row line is skipped but still counted past.
            If Not fila.IsNewRow Then
                x = area.Left
                For Each c In columnas
                    e.Graphics.DrawString(fila.Cells(c.Index).FormattedValue?.ToString, fuente, Brushes.Black, New RectangleF(x, y, c.Width * escala, alto))
                    x += c.Width * escala
                Next
                y += alto
            End If
            filaActual += 1
        Loop
        ' The footer goes one line below the last row, only on the final page.
        If pie <> "" Then e.Graphics.DrawString(pie, negrita, Brushes.Black, area.Left, y + alto)
        e.HasMorePages = False
    End Sub
End Class
