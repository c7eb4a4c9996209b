' Exports a DataTable to an Excel workbook file at a given path through Excel interop. The input
' rows are first copied by column position into a fresh table with five fixed headings. That
' table's headings then fill sheet row 1 and its rows fill the sheet from row 2, before the
' workbook is saved over any existing file and closed. Any failure is shown in a message box
' rather than raised.
Imports ConfigRennelor.Configuracion
Imports System.Data.SqlClient
Imports System.Text.Encoding
Imports System.IO.Ports
Imports Newtonsoft.Json
Imports System.Drawing.Printing
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Security
Imports ThoughtWorks.QRCode.Codec
Imports System.Windows.Forms
Imports CloudinaryDotNet
Imports CloudinaryDotNet.Actions
Imports Microsoft.Win32
Partial Public Module ImprimiendoComandas
    Public Sub FormatoExceldorreLia(ByVal dat As DataTable, ByVal dir As String)
        Try

            Dim dst As New DataSet
            dst.Tables.Add()
            dst.Tables(0).Columns.Add("CanalVenta")
            dst.Tables(0).Columns.Add("Cantidad")
            dst.Tables(0).Columns.Add("Producto")
            dst.Tables(0).Columns.Add("PrecioUnit")
            dst.Tables(0).Columns.Add("Total")


            ' Values are copied by position, so an input column past the fifth raises an error
            ' that the handler below catches, and fewer input columns leave the later headings
            ' empty.
            For i As Integer = 0 To dat.Rows.Count - 1
                Dim d As DataRow = dst.Tables(0).NewRow
                For z As Integer = 0 To dat.Columns.Count - 1
                    d(z) = dat.Rows(i)(z)
                Next
                dst.Tables(0).Rows.Add(d)
            Next

            Dim oExcel As New Microsoft.Office.Interop.Excel.ApplicationClass

            Dim oBook As Microsoft.Office.Interop.Excel.Workbook
            Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet




            oBook = oExcel.Workbooks.Add

            oSheet = oBook.ActiveSheet

            Dim dt As DataTable = dst.Tables(0)
            Dim dc As DataColumn
            Dim dr As DataRow
            Dim colIndex As Integer = 0
            Dim rowIndex As Integer = 0
            For Each dc In dt.Columns
                colIndex = colIndex + 1
                oExcel.Cells(1, colIndex) = dc.ColumnName
            Next

            ' Data starts one row below the headings, so the first DataTable row (rowIndex 1)
            ' lands in sheet row 2.
            For Each dr In dt.Rows
                rowIndex = rowIndex + 1
                colIndex = 0
                For Each dc In dt.Columns
                    colIndex = colIndex + 1
                    oExcel.Cells(rowIndex + 1, colIndex) = dr(dc.ColumnName)
                Next
            Next
            oSheet.Columns.AutoFit()


            Dim path As String = dir
            Dim existe As Boolean = False
            ' Any existing file is removed first so that SaveAs writes to a path with no file
            ' already there.
            If System.IO.File.Exists(path) Then
                System.IO.File.Delete(path)
            End If


            oBook.SaveAs(path)

            oBook.Close()

        Catch ex As Exception
            MsgBox("Exportando a excel. " + ex.Message)
        End Try
    End Sub
End Module
