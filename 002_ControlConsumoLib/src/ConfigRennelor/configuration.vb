Namespace Global.ConfigRennelor

    ''' <summary>
    ''' The program's configuration: the database connection and the switches that shape the
    ''' program for each kind of business. Both parts read it.
    ''' </summary>
    Public Module configuration
        ' Database server (host), database name, user and password of the connection.
        Public db_instance As String = "127.0.0.1"
        Public db_file As String = "controlconsumo"
        Public db_user As String = "postgres"
        Public db_file_password As String = "postgres"
        ' 0 = database server, 1 = Access file.
        Public gMODO_ACCESS As Integer = 0
        ' Quote that wraps a date in SQL text.
        Public CaracterFecha As String = "'"
    End Module
End Namespace
