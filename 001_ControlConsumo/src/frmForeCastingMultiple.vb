Imports ControlConsumoLib
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Public Class frmForeCastingMultiple
    Public Value As String
    Private ReadOnly fileScript As String = My.Application.Info.DirectoryPath + "\Forecast.py"

    Private ReadOnly claAcc As New BD_ACCESS1()

    Private Sub frmForeCastingMultiple_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        My.Application.ChangeCulture("es-BO")
        My.Application.ChangeUICulture("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ","
        Dim dataLocales As DataTable = claAcc.ConsultaVerDeOtraBD("select * from Locales where activo=true", "dataForecasting.tt", "<password>")
        DataGridView1.DataSource = dataLocales
        ' Defaults to yesterday. The forecast window runs from this date to 30 days later.
        dtpDesdeDate.Value = Today.AddDays(-1)
        'para guardar files
        If Not IO.Directory.Exists("ForeCastResultados") Then
            IO.Directory.CreateDirectory("ForeCastResultados")
        End If
    End Sub

    Private Sub butProcesar_Click(sender As Object, e As EventArgs) Handles butProcesar.Click
        Dim error1 As String = ""
        Dim Local, Local1 As String
        Local1 = ""
        Dim locNoConecto As String = ""
        Dim pass, user, BDName, SQLs As String
        For i As Integer = 0 To DataGridView1.RowCount - 1
            ' Only rows flagged activo are processed. A store whose connection test fails is
            ' listed instead and skipped.
            If (CBool(DataGridView1.Rows(i).Cells("activo").Value)) Then
                Dim instancia As String = CStr(DataGridView1.Rows(i).Cells("instancia").Value)
                pass = CStr(DataGridView1.Rows(i).Cells("Pass").Value)
                user = CStr(DataGridView1.Rows(i).Cells("Usuario").Value)
                BDName = CStr(DataGridView1.Rows(i).Cells("NombreBD").Value)
                Local = CStr(DataGridView1.Rows(i).Cells("Local").Value)
                Dim BDs As New BD_SQL()
                SQLs = "packet size=4096;data source=" + instancia + ";" +
                                 "initial catalog=" + BDName + ";" +
                                 "User Id=" + user + ";" +
                                 "Password=" + pass + ";"
                BDs.setSQLs(SQLs)
                Dim msgErr As String = ""
                If (BDs.testConectar(msgErr)) Then
                    Text = Local1 + " - Corriendo " + Local
                    ' The result of procesar is not checked, so a store with no script output
                    ' still counts as processed.
                    procesar(instancia, pass, user, BDName, SQLs, Local, error1)
                    Local1 = Local
                Else
                    locNoConecto = locNoConecto + Local + ", "
                End If
            End If
        Next
        If locNoConecto.Length > 0 Then
            MsgBox("no se conecto a:" + locNoConecto)
        Else
            MsgBox("Termino")
        End If

    End Sub

    Public Function procesar(instancia As String, pwd As String, user As String, bdname As String, sqlS As String, Local As String, ByRef error1 As String) As Boolean
        Dim fechaInicioEjecucion As Date = Now

        ' Llamar a la función RunPythonScript con la fecha desde
        Dim scriptOutput As String = RunPythonScript(fileScript, instancia, pwd, user, bdname)

        ' With no script output nothing is deleted or loaded, and the store's earlier forecast
        ' stays in place.
        If scriptOutput.Length > 0 Then
            ' Nombre del archivo CSV de resultados
            Dim csvFile As String = "forecast.csv"

            ' Reemplazar los saltos de línea duplicados con uno solo
            scriptOutput = scriptOutput.Replace(vbCrLf & vbCrLf, vbCrLf)

            ' Guardar los resultados en el archivo CSV
            System.IO.File.WriteAllText(csvFile, scriptOutput)

            ' Mostrar el resultado en un TextBox
            txtResults.Text = scriptOutput

            ' Repaints so the script output shows before the database and Excel work starts.
            Me.Refresh()

            ' The import reads forecast.csv from the working directory, the same file just
            ' written. Each store overwrites it.
            ImportCSVToSQL(sqlS)
            rellenarGrillaResultado(sqlS, False, False)
            ' The product view must be exported before the grid is refilled with the group view,
            ' because both use dgvResultado.
            ExportDataGridViewToExcel(Me.dgvResultado, My.Application.Info.DirectoryPath + "\ForeCastResultados\" + Local + "_prods_forecast.xls")
            rellenarGrillaResultado(sqlS, True, False)
            If dgvResultado.RowCount > 2 Then
                ExportDataGridViewToExcel(Me.dgvResultado, My.Application.Info.DirectoryPath + "\ForeCastResultados\" + Local + "_grupos_forecast.xls")
            End If
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub rellenarGrillaResultado(ByVal sqlS As String, ByVal rbGrupos As Boolean, ByVal rbBs As Boolean)
        Try
            Dim strColumnaACambiarRecepcion As String = "Nombre"
            Dim strColumnaAPoner As String = "Estimado"
            Dim strColumnaTipoProducto As String = "TiposProductos.Descripcion as Categoria,"
            Dim strFiltro As String = ""
            ' Group mode takes precedence over rbBs. It scales by GrupoCantidad and drops the
            ' Categoria column, so the pivot groups only by Item.
            If (rbGrupos) Then
                strColumnaACambiarRecepcion = "Grupo"
                strColumnaAPoner = "Estimado * Productos.GrupoCantidad"
                strColumnaTipoProducto = ""
            Else
                If (rbBs) Then
                    strColumnaACambiarRecepcion = "Nombre"
                    strColumnaAPoner = "Estimado * Productos.Precio"
                    ' This filter sits in the LEFT JOIN condition, so forecasts for products
                    ' without a positive price are kept with an empty Item.
                    strFiltro = "Productos.Precio>0 and "
                End If
            End If
            Dim BDs As New BD_SQL()
            BDs.setSQLs(sqlS)
            Dim data0 As DataTable = BDs.ConsultaVer("SELECT *
                FROM
                (
                    SELECT " & strColumnaTipoProducto & " Productos." & strColumnaACambiarRecepcion & " as Item, Forecast.Fecha, " & strColumnaAPoner & " as Estimado
                    FROM (Forecast LEFT JOIN Productos ON " & strFiltro & " Productos.ID = Forecast.ProductoID) LEFT join TiposProductos on Productos.TipoProductoID = TiposProductos.TipoProductoID
                    where  Fecha between " + VariableGeneral.ArmarFechaSQL(dtpDesdeDate.Value) + " and " + VariableGeneral.ArmarFechaSQL(dtpDesdeDate.Value.AddDays(30)) + "
                ) AS SourceTable
                PIVOT
                (
                    SUM(Estimado)
                    FOR Fecha IN (" + CrearStringDeFechas(dtpDesdeDate.Value, dtpDesdeDate.Value.AddDays(30)) + ")
                ) AS PivotTable;
                ")
            ' Reached only when the query succeeds; on any error the grid keeps its previous
            ' contents, and the export after it writes those.
            dgvResultado.DataSource = Nothing
            ' The table name is the form caption, which butProcesar sets to the store being run.
            data0.TableName = Me.Text
            dgvResultado.DataSource = data0
        Catch ex As Exception
        End Try
    End Sub

    Public Function CrearStringDeFechas(ByVal dateTimePickerInicio As DateTime, ByVal dateTimePickerFin As DateTime) As String
        Dim fechaActual As DateTime = dateTimePickerInicio
        Dim stringBuilder As New Text.StringBuilder()

        ' Both ends are inclusive, so a range of start to start+30 yields 31 bracketed columns. If
        ' the start is after the end, the result is empty.
        While fechaActual <= dateTimePickerFin
            ' PIVOT column names must match the Fecha values exactly, so this yyyy-MM-dd format
            ' must stay in step with the dates the query returns.
            stringBuilder.Append("[" & fechaActual.ToString("yyyy-MM-dd") & "], ")
            fechaActual = fechaActual.AddDays(1)
        End While

        If stringBuilder.Length > 0 Then
            stringBuilder.Length -= 2 ' Elimina la última coma y espacio
        End If

        Return stringBuilder.ToString()
    End Function

    Public Function RunPythonScript(ByVal scriptPath As String, instancia As String, pwd As String, user As String, bdname As String) As String
        Dim output As String
        Try
            ' Obtener el valor del DateTimePicker en el formato adecuado para pasarlo al script de Python
            Dim fechaDesde As String = dtpDesdeDate.Value.ToString("yyyy-MM-dd")
            ' Valores por defecto
            Dim server As String = "SERVIDOR-DEMO"
            Dim database As String = "ControlConsumoDemo"
            Dim username As String = "sa"
            Dim password As String = "<password>"

            ' Reemplazar los valores por defecto con los proporcionados
            server = instancia
            database = bdname
            username = user
            password = pwd

            ' Crear un objeto Process para ejecutar el script de Python
            Dim myProcess As New Process()
            myProcess.StartInfo.FileName = "C:\anaconda3\python.exe" ' Ruta al ejecutable de Python
            ' The script receives its arguments in a fixed order: date, server, database, user,
            ' password. Each one is quoted so spaces and quotes survive.
            myProcess.StartInfo.Arguments = QuoteArgument(scriptPath) & " " & QuoteArgument(fechaDesde) & " " & QuoteArgument(server) & " " & QuoteArgument(database) & " " & QuoteArgument(username) & " " & QuoteArgument(password) ' Pasar 5 argumentos al script

            ' Configurar la ejecución del proceso y capturar la salida
            myProcess.StartInfo.UseShellExecute = False
            myProcess.StartInfo.RedirectStandardOutput = True
            myProcess.StartInfo.CreateNoWindow = True

            ' Iniciar el proceso
            myProcess.Start()

            ' Leer la salida del proceso línea por línea y almacenarla en un StringBuilder
            Dim outputBuilder As New System.Text.StringBuilder()
            ' Standard output is read to the end before WaitForExit; waiting first could block
            ' once the pipe buffer fills.
            While Not myProcess.StandardOutput.EndOfStream
                outputBuilder.AppendLine(myProcess.StandardOutput.ReadLine())
            End While

            ' Esperar a que el proceso termine
            myProcess.WaitForExit()

            ' Devolver la salida como una cadena
            output = outputBuilder.ToString()

        Catch ex As Exception
            ' Any failure to start or read the script yields an empty string, which makes procesar
            ' skip the import.
            output = ""
        End Try
        Return output
    End Function

    ' Encierra un argumento entre comillas escapando comillas y barras invertidas
    Private Shared Function QuoteArgument(ByVal arg As String) As String
        ' Follows the Windows command-line quoting rules: backslashes are literal unless they
        ' precede a quote. A backslash run before a quote is doubled plus one, so a\"b becomes
        ' "a\\\"b".
        If arg Is Nothing Then arg = ""
        Dim sb As New System.Text.StringBuilder("""")
        Dim backslashes As Integer = 0
        For Each ch As Char In arg
            If ch = "\"c Then
                backslashes += 1
            ElseIf ch = """"c Then
                sb.Append("\"c, backslashes * 2 + 1)
                sb.Append(ch)
                backslashes = 0
            Else
                sb.Append("\"c, backslashes)
                sb.Append(ch)
                backslashes = 0
            End If
        Next
        ' A trailing backslash run is doubled so the closing quote is not escaped. C:\dir\ becomes
        ' "C:\dir\\".
        sb.Append("\"c, backslashes * 2)
        sb.Append(""""c)
        Return sb.ToString()
    End Function

    Public Sub ImportCSVToSQL(sqlS As String)
        ' Repeats the culture setup from Load so this method uses "." as decimal separator even
        ' when it is called on its own.
        My.Application.ChangeCulture("es-BO")
        My.Application.ChangeUICulture("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ","
        Try
            ' Eliminar los registros de la tabla de destino
            Dim BDs As New BD_SQL()
            BDs.setSQLs(sqlS)
            ' Clears the same 31-day window that is loaded and pivoted later, so running a store
            ' again replaces its forecast instead of duplicating it.
            BDs.ConsultaEliminar("Forecast", "fecha between " + VariableGeneral.ArmarFechaSQL(dtpDesdeDate.Value) + " and " + VariableGeneral.ArmarFechaSQL(dtpDesdeDate.Value.AddDays(30)))

            ' Leer el archivo CSV y agregar los datos a un DataTable
            Dim csvFile As String = "forecast.csv"
            Dim dataTable As New DataTable()
            dataTable.Columns.Add("CSVColumnFecha")
            dataTable.Columns.Add("CSVColumnProductoID")
            dataTable.Columns.Add("CSVColumnEstimado")

            Using csvFileReader As New TextFieldParser(csvFile)
                csvFileReader.TextFieldType = FieldType.Delimited
                csvFileReader.SetDelimiters(",")
                'Saltamos la primera fila
                csvFileReader.ReadLine()
                While Not csvFileReader.EndOfData
                    ' Fields are taken by position as Fecha, ProductoID, Estimado. A line with
                    ' more than three fields throws and lands in the outer Catch after the delete
                    ' has already run.
                    dataTable.Rows.Add(csvFileReader.ReadFields())
                End While
            End Using

            ' Insertar los datos del DataTable en la tabla usando una conexión a SQL Server
            Using sqlConnection As New SqlClient.SqlConnection(sqlS)
                sqlConnection.Open()

                Using sqlBulkCopy As New SqlClient.SqlBulkCopy(sqlConnection)
                    sqlBulkCopy.DestinationTableName = "Forecast"

                    ' Mapear las columnas del CSV con las columnas de la tabla
                    sqlBulkCopy.ColumnMappings.Clear()
                    sqlBulkCopy.ColumnMappings.Add("CSVColumnFecha", "Fecha")
                    sqlBulkCopy.ColumnMappings.Add("CSVColumnProductoID", "ProductoID")
                    sqlBulkCopy.ColumnMappings.Add("CSVColumnEstimado", "Estimado")

                    ' Escribir los datos en la tabla
                    Try
                        sqlBulkCopy.WriteToServer(dataTable)
                    Catch ex As Exception
                        MsgBox("Error: " + ex.Message)
                    End Try
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Public Function ExportDataGridViewToExcel(ByVal dgv As DataGridView, ByVal excelFilePath As String) As Boolean
        Try
            ' Crear una nueva instancia de la aplicación de Excel
            Dim excelApp As New Microsoft.Office.Interop.Excel.Application()

            ' Crear una nueva instancia de un libro de trabajo
            Dim workbook As Microsoft.Office.Interop.Excel.Workbook = excelApp.Workbooks.Add()

            ' Obtener la hoja de cálculo activa del libro de trabajo
            Dim worksheet As Microsoft.Office.Interop.Excel.Worksheet = workbook.ActiveSheet

            ' Copiar los nombres de las columnas del DataGridView al encabezado de la hoja de cálculo
            Dim columnCount As Integer = dgv.Columns.Count
            For i As Integer = 1 To columnCount
                ' Excel cells are 1-based. Headers go in row 1 and data starts in row 2.
                worksheet.Cells(1, i) = dgv.Columns(i - 1).HeaderText
            Next

            ' Copiar los datos del DataGridView a la hoja de cálculo
            For i As Integer = 0 To dgv.Rows.Count - 1
                For j As Integer = 0 To dgv.Columns.Count - 1
                    ' A cell whose Value is Nothing throws here and the export returns False.
                    ' Empty pivot cells arrive as DBNull and become empty text.
                    worksheet.Cells(i + 2, j + 1) = dgv.Rows(i).Cells(j).Value.ToString()
                Next
            Next

            ' Guardar el libro de trabajo en el archivo especificado
            workbook.SaveAs(excelFilePath, Microsoft.Office.Interop.Excel.XlFileFormat.xlWorkbookNormal)

            ' Cerrar el libro de trabajo y liberar recursos
            workbook.Close()
            excelApp.Quit()
            ' COM references are released after Quit, from the inner object to the outer one.
            ReleaseObject(worksheet)
            ReleaseObject(workbook)
            ReleaseObject(excelApp)

            ' Devolver true si la exportación fue exitosa
            Return True
        Catch ex As Exception
            ' Se capturó un error durante la exportación
            ' Devolver false
            Return False
        End Try
    End Function

    ' Función para liberar recursos
    Private Sub ReleaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' Runs even when release fails, so that runtime wrappers still holding Excel objects
            ' are collected.
            GC.Collect()
        End Try
    End Sub

End Class
