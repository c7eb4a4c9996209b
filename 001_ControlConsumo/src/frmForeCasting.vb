Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Threading
Imports ControlConsumoLib
Imports ControlConsumoLib.BD
Imports ControlConsumoLib.VariableGeneral
Imports Microsoft.VisualBasic.FileIO

Public Class frmForeCasting
    Public Value As String
    Private ReadOnly fileScript As String = My.Application.Info.DirectoryPath & "\Forecast.py"
    Private Sub ForeCasting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Seteando la fecha
        My.Application.ChangeCulture("es-BO")
        My.Application.ChangeUICulture("es-BO")
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-BO")
        ' Day-first dates and "." decimals apply to this thread for the rest of the form's work.
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ","
        'Seteando fechas
        Dim tablag As DataTable
        tablag = ControlConsumoLib.BD.ConsultaVer("max(diaKey)", "Visitas")
        ' If Visitas has no rows, max returns DBNull and CDate throws.
        dtpDesdeDate.Value = CDate(tablag.Rows(0)(0))
        'Revisando si existe el script o no para continuar
        If File.Exists(fileScript) Then
        Else
            MsgBox("No existe el archivo forecast.py")
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        procesar()
    End Sub
    Public Sub procesar()
        ' Run the Python script and capture the output
        Dim inicio As Date = Now
        ' On any exception RunPythonScript returns an empty string, so forecast.csv is overwritten
        ' empty and the import adds no rows.
        Dim pythonOutput As String = RunPythonScript(fileScript)
        ' Relative name, resolved against the current working directory; ImportCSVToSQL reads back
        ' the same name.
        Dim rutaArchivo As String = "forecast.csv"
        ' Replace runs once over the text, so three line breaks in a row become two, not one.
        pythonOutput = pythonOutput.Replace(vbCrLf & vbCrLf, vbCrLf)
        File.WriteAllText(rutaArchivo, pythonOutput)
        ' Display the result in a form or a console application
        Console.WriteLine(pythonOutput)
        txtResults.Text = pythonOutput
        Debug.Print(pythonOutput)
        ImportCSVToSQL()
        MsgBox("Done, empezo " & inicio & " y termino " & Now)
    End Sub
    ''' <summary>
    ''' Deletes stored forecasts from the chosen date through 30 days later before reading the CSV,
    ''' so with "between" both ends count; for 01/03/2024 that clears 01/03 through 31/03, 31 days.
    ''' The deletion is not undone if the import inserts nothing.
    ''' </summary>
    Sub ImportCSVToSQL()
        'borrando lo anterior antes de meter la nueva data
        BD.ConsultaEliminar("Forecast", "fecha between " & ArmarFecha(dtpDesdeDate.Value) & " and " & ArmarFecha(dtpDesdeDate.Value.AddDays(30)))
        'Armando los parametross
        Dim rutaCSV As String = "forecast.csv"
        'Create a new DataTable to store the CSV data
        Dim csvDataTable As New DataTable
        'NOTE THIS IS SECURE IN THIS FORMAT EVEN IF YOUR IMPORTING FROM EXCEL
        'the reason being excel represents dates in different formats depending on office version and local settings
        'SAFER TO IMPORT ALL COLUMNS AS STRINGS AND CONVERT IN SQL SUCH AS SELECT CONVERT(DATETIME, CSVColumnDate) AS DateColumn or use a precision based data type in the WriteToServer function
        'DataColumn types should be kept as string if the probability that any non numeric value will appear in your spreadsheet 
        csvDataTable.Columns.Add("CSVColumnFecha")
        csvDataTable.Columns.Add("CSVColumnProductoID")
        csvDataTable.Columns.Add("CSVColumnEstimado")

        'Using the TextFieldParser to read the CSV data
        Using csvReader As New TextFieldParser(rutaCSV)
            'Set the delimiter and other options
            'Configure the TextFieldParser with the desired settings
            csvReader.TextFieldType = FieldType.Delimited
            csvReader.SetDelimiters(",") ' Change the delimiter as needed
            'Note that by default the TextFieldParser will treat double quotes as a text qualifier so you will obtain data without the quotes,
            'should be fine for most scenarios.
            'Read and skip the first line if it contains headers
            csvReader.ReadLine()
            'Read the CSV data line by line and populate the DataTable
            Dim currentRow As String()
            Do While Not csvReader.EndOfData
                currentRow = csvReader.ReadFields()
                ' Fields go into the three columns by position, so the script's column order must
                ' be fecha, producto, estimado; a row with more than three fields throws.
                csvDataTable.Rows.Add(currentRow)
            Loop
        End Using
        'Perform a bulk insert into the SQL Server table without truncating it
        Dim objBD_SQL As New BD_SQL
        Dim sqlConnectionString As String = objBD_SQL.getSQLs
        Using connection As New SqlConnection(sqlConnectionString)
            connection.Open()
            'Initialize the Bulk Copy Object
            Using bulkCopy As New SqlBulkCopy(connection)
                'Specify the destination table name
                bulkCopy.DestinationTableName = "Forecast"
                'Optionally add ColumnMappings if your table and csv have different schema 
                bulkCopy.ColumnMappings.Clear()
                ' Source names must match the DataTable columns and targets the Forecast table
                ' columns.
                bulkCopy.ColumnMappings.Add("CSVColumnFecha", "Fecha")
                bulkCopy.ColumnMappings.Add("CSVColumnProductoID", "ProductoID")
                bulkCopy.ColumnMappings.Add("CSVColumnEstimado", "Estimado")
                Try
                    'Write the DataTable to the SQL Server table
                    bulkCopy.WriteToServer(csvDataTable)
                Catch ex As Exception
                    ' Bulk copy errors are only shown, so procesar still reports "Done"
                    ' afterwards.
                    MsgBox("Error: " & ex.Message)
                End Try
            End Using
        End Using
    End Sub
    Function RunPythonScript(ByVal scriptPath As String) As String
        Try
            ' Fixed yyyy-MM-dd format, so the date sent to the script does not follow the es-BO
            ' dd/MM/yyyy setting.
            Dim start_date As String = dtpDesdeDate.Value.ToString("yyyy-MM-dd")
            Dim _PublicIP As String = "servidor.example"
            Dim db_file As String = "ControlConsumoDemo"
            Dim db_user As String = "sa"
            Dim db_file_password As String = "<password>"

            ' Remote mode connects through the public address, otherwise through the local
            ' instance.
            If ConfigRennelor.configuration.gModo_Remoto Then
                _PublicIP = ConfigRennelor.configuration._PublicIP
            Else
                _PublicIP = ConfigRennelor.configuration.db_instance
            End If

            db_file = ConfigRennelor.configuration.db_file
            db_user = ConfigRennelor.configuration.db_user
            db_file_password = ConfigRennelor.configuration.db_file_password


            'Make sure the first argument is the Python interpreter and the second argument is the script path
            Dim process As New Process()
            process.StartInfo.FileName = "C:\anaconda3\python.exe"
            ' Each value is wrapped in quotes so paths or passwords with spaces stay one argument;
            ' the script reads them by position: script, date, host, database, user, password.
            process.StartInfo.Arguments = """" & scriptPath & """ """ & start_date & """ """ & _PublicIP & """ """ & db_file & """ """ & db_user & """ """ & db_file_password & """"
            process.StartInfo.UseShellExecute = False
            process.StartInfo.RedirectStandardOutput = True
            process.StartInfo.CreateNoWindow = True
            process.Start()
            'Read the output from the Python script
            Dim pythonOutput As New StringBuilder()
            ' Reading standard output to the end before WaitForExit keeps the script from blocking
            ' on a full output pipe.
            While Not process.StandardOutput.EndOfStream
                pythonOutput.AppendLine(process.StandardOutput.ReadLine())
            End While
            'Wait for the process to exit
            process.WaitForExit()
            Return pythonOutput.ToString()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try

    End Function

    Private Sub butFindlocation_Click(sender As Object, e As EventArgs) Handles butFindlocation.Click
        Dim fdlg As FolderBrowserDialog
        fdlg = New FolderBrowserDialog()
        If fdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtPython.Text = fdlg.SelectedPath & "\"
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim formx = New frmReporteForecast()
        formx.Show()
    End Sub
End Class
