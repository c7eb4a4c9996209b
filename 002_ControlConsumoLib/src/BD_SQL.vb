Imports Npgsql

''' <summary>
''' Data access on one database: the local one (the configuration's connection) or, after setSQLs,
''' another branch's. BD runs every query of the program through an instance of this class.
''' The SQL is written for SQL Server; SqlServer.Reescritura carries what PostgreSQL does not take as written.
''' </summary>
Public Class BD_SQL
    Private cadena As String = ""

    ' Points the instance at another database; SQL Server keywords (Data Source, Initial Catalog) are accepted.
    Public Sub setSQLs(conexion As String)
        Dim origen As New Data.Common.DbConnectionStringBuilder With {.ConnectionString = conexion}
        Dim destino As New NpgsqlConnectionStringBuilder
        For Each clave As String In origen.Keys
            Select Case clave.ToLower
                Case "data source", "server", "addr", "address"
                    destino.Host = origen(clave).ToString.Split(","c, "\"c)(0)
                Case "initial catalog"
                    destino.Database = origen(clave)
                Case Else
                    If destino.ContainsKey(clave) Then destino(clave) = origen(clave)
            End Select
        Next
        cadena = destino.ConnectionString
        nombresEscritos = Nothing
    End Sub

    Public Function getSQLs() As String
        If cadena <> "" Then Return cadena
        Return New NpgsqlConnectionStringBuilder With {.Host = ConfigRennelor.configuration.db_instance,
            .Database = ConfigRennelor.configuration.db_file, .Username = ConfigRennelor.configuration.db_user,
            .Password = ConfigRennelor.configuration.db_file_password}.ConnectionString
    End Function

    Public Function testConectar(Optional ByRef err As String = "") As Boolean
        Try
            Using cn As New NpgsqlConnection(getSQLs())
                cn.Open()
            End Using
            Return True
        Catch ex As Exception
            err = ex.Message
            Return False
        End Try
    End Function

    Private Function Comando(cn As NpgsqlConnection, sql As String, parametros As Dictionary(Of String, Object)) As NpgsqlCommand
        Dim cmd As New NpgsqlCommand(SqlServer.Reescritura.Reescribir(sql), cn)
        If parametros IsNot Nothing Then
            For Each p In parametros
                cmd.Parameters.AddWithValue(p.Key.TrimStart("@"c), If(p.Value, DBNull.Value))
            Next
        End If
        Return cmd
    End Function

    ' Runs a query; errors are thrown to the caller.
    Private Function Leer(sql As String, Optional parametros As Dictionary(Of String, Object) = Nothing) As DataTable
        Dim dt As New DataTable
        Using cn As New NpgsqlConnection(getSQLs())
            cn.Open()
            Using da As New NpgsqlDataAdapter(Comando(cn, sql, parametros))
                da.Fill(dt)
            End Using
        End Using
        NombresComoEnSql(dt, sql)
        Return dt
    End Function

    ' Runs a statement and returns the rows it touched; with conId, nuevoId gets the id the insert generated (0 if none).
    Private Function Ejecutar(sql As String, Optional parametros As Dictionary(Of String, Object) = Nothing, Optional conId As Boolean = False, Optional ByRef nuevoId As Integer = 0) As Integer
        Using cn As New NpgsqlConnection(getSQLs())
            cn.Open()
            Dim filas As Integer = Comando(cn, sql, parametros).ExecuteNonQuery()
            nuevoId = 0
            If conId Then
                Try
                    nuevoId = CInt(New NpgsqlCommand("select lastval()", cn).ExecuteScalar())
                Catch ex As PostgresException
                End Try
            End If
            Return filas
        End Using
    End Function

    ' PostgreSQL folds unquoted names to lower case: the columns take back the spelling the SQL gives
    ' them, else the one of the schema (table NombresColumnas).
    Private Sub NombresComoEnSql(dt As DataTable, sql As String)
        For Each c As DataColumn In dt.Columns
            Dim m = Text.RegularExpressions.Regex.Match(sql, "(?<![\w@])" & Text.RegularExpressions.Regex.Escape(c.ColumnName) & "(?!\w)", Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim nombre As String = Nothing
            If m.Success Then
                nombre = m.Value
            ElseIf c.ColumnName = c.ColumnName.ToLower Then
                Escritos().TryGetValue(c.ColumnName, nombre)
            End If
            If nombre IsNot Nothing AndAlso (Not dt.Columns.Contains(nombre) OrElse dt.Columns(nombre) Is c) Then c.ColumnName = nombre
        Next
    End Sub

    Private nombresEscritos As Dictionary(Of String, String)

    Private Function Escritos() As Dictionary(Of String, String)
        If nombresEscritos Is Nothing Then
            Dim d As New Dictionary(Of String, String)
            Try
                Using cn As New NpgsqlConnection(getSQLs())
                    cn.Open()
                    Using lector = New NpgsqlCommand("SELECT Nombre FROM NombresColumnas", cn).ExecuteReader()
                        While lector.Read()
                            d(lector.GetString(0).ToLower) = lector.GetString(0)
                        End While
                    End Using
                End Using
            Catch ex As Exception
            End Try
            nombresEscritos = d
        End If
        Return nombresEscritos
    End Function

    ' The error of a query, shown to the user; with no window open (tests) it goes to the error output.
    Private Shared Sub Avisar(mensaje As String)
        If Application.OpenForms.Count > 0 Then MsgBox(mensaje, MsgBoxStyle.Critical) Else Console.Error.WriteLine(mensaje)
    End Sub

    ' parametros: values for the @name placeholders of sql (as Npgsql takes them), for new code.
    Public Function ConsultaVer(sql As String, Optional parametros As Dictionary(Of String, Object) = Nothing) As DataTable
        Try
            Return Leer(sql, parametros)
        Catch ex As Exception
            Avisar(ex.Message & vbCrLf & sql)
            Return New DataTable
        End Try
    End Function

    Public Function ConsultaVer(campos As String, tabla As String, Optional where As String = "", Optional orderBy As String = "", Optional groupBy As String = "") As DataTable
        Return ConsultaVer(ArmarSelect(campos, tabla, where, orderBy, groupBy))
    End Function

    Public Shared Function ArmarSelect(campos As String, tabla As String, where As String, orderBy As String, groupBy As String) As String
        Dim sql As String = "SELECT " & campos & " FROM " & tabla
        If where.Trim <> "" Then sql &= " WHERE " & where
        If groupBy.Trim <> "" Then sql &= " GROUP BY " & groupBy
        If orderBy.Trim <> "" Then sql &= " ORDER BY " & orderBy
        Return sql
    End Function

    Public Function ConsultaModificar(tabla As String, valores As String, Optional where As String = "") As Integer
        Dim sql As String = "UPDATE " & tabla & " SET " & valores
        If where.Trim <> "" Then sql &= " WHERE " & where
        Return Math.Max(ConsultaEjecutar(sql), 0)
    End Function

    ' 0 when the delete fails (the row is in use), else 1.
    Public Function ConsultaEliminar(tabla As String, where As String) As Integer
        Return If(ConsultaEjecutar("DELETE FROM " & tabla & " WHERE " & where) < 0, 0, 1)
    End Function

    ' The rows touched, -1 when the statement fails.
    Private Function ConsultaEjecutar(sql As String) As Integer
        Try
            Return Ejecutar(sql)
        Catch ex As Exception
            Avisar(ex.Message & vbCrLf & sql)
            Return -1
        End Try
    End Function

    Public Function ConsultaVerSinAlertas(campos As String, tabla As String, where As String, ByRef err As String) As DataTable
        Try
            Return Leer(ArmarSelect(campos, tabla, where, "", ""))
        Catch ex As Exception
            err = ex.Message
            Return Nothing
        End Try
    End Function

    ' Fills table nombreTabla of ds (a typed DataSet of a report), its values converted to the table's types.
    Public Sub ConsultaVerDataset(ds As DataSet, sql As String, nombreTabla As String)
        Dim dt As DataTable = ConsultaVer(sql)
        If Not ds.Tables.Contains(nombreTabla) Then dt.TableName = nombreTabla : ds.Tables.Add(dt) : Return
        Dim destino As DataTable = ds.Tables(nombreTabla)
        Try
            For Each fila As DataRow In dt.Rows
                Dim nueva As DataRow = destino.NewRow()
                For Each c As DataColumn In dt.Columns
                    If destino.Columns.Contains(c.ColumnName) AndAlso Not IsDBNull(fila(c)) Then nueva(c.ColumnName) = Convert.ChangeType(fila(c), destino.Columns(c.ColumnName).DataType)
                Next
                destino.Rows.Add(nueva)
            Next
        Catch ex As Exception
            Avisar(ex.Message & vbCrLf & sql)
        End Try
    End Sub

    Public Sub ConsultaInsertar(valores As String, tabla As String)
        ConsultaEjecutar("INSERT INTO " & tabla & " VALUES (" & valores & ")")
    End Sub

    ' tabla carries its column list: "T(c1,c2)". nuevoId gets the generated id; 1 = saved, 0 = failed (err holds why).
    Public Function ConsultaInsertar3(valores As String, tabla As String, ByRef nuevoId As Integer, ByRef err As String, Optional parametros As Dictionary(Of String, Object) = Nothing) As Integer
        Dim sql As String = "INSERT INTO " & tabla & " VALUES (" & valores & ")"
        Try
            Ejecutar(sql, parametros, True, nuevoId)
            Return 1
        Catch ex As Exception
            err = ex.Message
            Avisar(ex.Message & vbCrLf & sql)
            Return 0
        End Try
    End Function

    Public Function ConsultWithOutAlerts(sql As String, Optional parametros As Dictionary(Of String, Object) = Nothing) As Integer
        Try
            Ejecutar(sql, parametros)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
End Class
