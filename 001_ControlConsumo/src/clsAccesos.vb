' Reads and writes the permission rows that link a user type to a form or feature, each row
' holding five flags. A caller first sets the type and form IDs (and, for writes, the flags)
' through the properties, then calls a query method. Every query reads those fields from the
' instance at call time, so they must be set beforehand. Queries go through ConsultaVer,
' ConsultaInsertar, ConsultaModificar and ConsultaEliminar, with the ID values placed straight
' into the SQL text. Modificar, Insertar, Eliminar and EliminarPorFormulario return 1 on success
' and 0 when any exception is raised.
Imports ControlConsumoLib.BD
Public Class clsAccesos
    Private TipoUsuarioID As Integer
    Private FormularioID As Integer
    Private Alta As Boolean
    Private Modi As Boolean
    Private Lista As Boolean
    Private Del As Boolean
    Private Con As Boolean

    Property _TipoUsuarioID() As Integer
        Get
            Return TipoUsuarioID
        End Get
        Set(ByVal value As Integer)
            TipoUsuarioID = value
        End Set
    End Property

    Property _FormularioID() As Integer
        Get
            Return FormularioID
        End Get
        Set(ByVal value As Integer)
            FormularioID = value
        End Set
    End Property

    Property _Alta() As Boolean
        Get
            Return Alta
        End Get
        Set(ByVal value As Boolean)
            Alta = value
        End Set
    End Property

    Property _Modi() As Boolean
        Get
            Return Modi
        End Get
        Set(ByVal value As Boolean)
            Modi = value
        End Set
    End Property

    Property _Lista() As Boolean
        Get
            Return Lista
        End Get
        Set(ByVal value As Boolean)
            Lista = value
        End Set
    End Property

    Property _Del() As Boolean
        Get
            Return Del
        End Get
        Set(ByVal value As Boolean)
            Del = value
        End Set
    End Property

    Property _Con() As Boolean
        Get
            Return Con
        End Get
        Set(ByVal value As Boolean)
            Con = value
        End Set
    End Property
    ''' <summary>
    ''' Lists every form with an ID above zero, left-joined to the current type's access rows, so a
    ''' form with no row for that type still appears with null flag columns. The column order is ID,
    ''' name, Alta, Modi, Lista, Del, Con, Categoria, and mostrarTodosAccesos reads them by
    ''' position, 0 to 7.
    ''' </summary>
    Public Function devolverAccesos() As DataTable

        Return ConsultaVer("Formularios.FormularioID, Formularios.Nombre, c1.Alta, c1.Modi, c1.Lista, c1.Del, c1.Con, Formularios.Categoria", _
                           "formularios left join (SELECT Formularios.FormularioID, Formularios.Nombre, Accesos.Alta, Accesos.Modi, Accesos.Lista, Accesos.Del, Accesos.Con FROM TiposUsuarios INNER JOIN Accesos ON TiposUsuarios.TipoUsuarioID = Accesos.TipoUsuarioID INNER JOIN Formularios ON Accesos.FormularioID = Formularios.FormularioID WHERE (TiposUsuarios.TipoUsuarioID = " + TipoUsuarioID.ToString + ")) as c1 on Formularios.FormularioID = c1.FormularioID", _
                           "Formularios.FormularioID > 0 ")

    End Function
    ''' <summary>
    ''' True when at least one access row exists for this type and a form of category 'Formularios'
    ''' with that name; the row's flag values are not checked. Single quotes are doubled, so abc'd
    ''' is sent as abc''d. Any failure yields False.
    ''' </summary>
    Public Function FormularioConPermisos(ByVal nombre As String) As Boolean
        Try
            Dim cant As Integer = ConsultaVer("count(*)", "Formularios INNER JOIN Accesos ON Formularios.FormularioID = Accesos.FormularioID", "Categoria='Formularios' and Formularios.Nombre = '" + Replace(nombre, "'", "''") + "' AND Accesos.TipoUsuarioID = " + TipoUsuarioID.ToString).Rows(0).Item(0)
            Return cant > 0
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same count as FormularioConPermisos, but restricted to category 'Funcionalidad'.
    ''' </summary>
    Public Function FuncionalidadConPermisos(ByVal nombre As String) As Boolean
        Try
            Dim cant As Integer = ConsultaVer("count(*)", "Formularios INNER JOIN Accesos ON Formularios.FormularioID = Accesos.FormularioID", "Categoria='Funcionalidad' and Formularios.Nombre = '" + Replace(nombre, "'", "''") + "' AND Accesos.TipoUsuarioID = " + TipoUsuarioID.ToString).Rows(0).Item(0)
            Return cant > 0
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' An empty table means no row exists, and cargarPermisos then falls back to all flags False.
    ''' </summary>
    Public Function Verificar() As DataTable
        'Devuelve los datos Alta,Modi,Lista,Del,Con para luego verificarlos
        Return ConsultaVer("Alta,Modi,Lista,Del,Con", _
                           "Accesos", _
                           "TipoUsuarioID = " & TipoUsuarioID & " and FormularioID = " & FormularioID)

    End Function
    ''' <summary>
    ''' Unlike the write methods, this has no catch, so a failing query raises instead of returning
    ''' False.
    ''' </summary>
    Public Function Existe() As Boolean
        'devuelve un boolean expresando si existe o no en la base de datos
        Return ConsultaVer("Count(*)", _
                           "Accesos", _
                           "TipoUsuarioID = " & TipoUsuarioID & " and FormularioID = " & FormularioID).Rows(0).Item(0) > 0
    End Function
    Public Function Modificar() As Integer
        Try
            ' Booleans concatenate as the text True or False, so each flag is written as a quoted
            ' 'True' or 'False'.
            ConsultaModificar("Accesos", _
                          "Alta = '" & Alta & "', Modi = '" & Modi & "',Lista = '" & Lista & "', Del = '" & Del & "', Con = '" & Con & "'", _
                          "TipoUsuarioID = " & TipoUsuarioID & " and FormularioID = " & FormularioID)
            Return 1
        Catch
            Return 0
        End Try
    End Function
    Public Function Insertar() As Integer
        Try
            ' Values are positional with no column list: type ID, form ID, then Alta, Modi, Lista,
            ' Del, Con.
            ConsultaInsertar(TipoUsuarioID.ToString + "," + FormularioID.ToString + ",'" & Alta & "','" & Modi & "','" & Lista & "','" & Del & "', '" & Con & "'", "Accesos")
            Return 1
        Catch
            Return 0
        End Try
    End Function
    Public Function Eliminar() As Integer
        Try
            ConsultaEliminar("Accesos", "TipoUsuarioID = " & TipoUsuarioID & " and FormularioID = " & FormularioID)
            Return 1
        Catch
            Return 0
        End Try
    End Function
    Public Function EliminarPorFormulario() As Integer
        Try
            ' Removes the form's rows for every user type, not just the current one.
            ConsultaEliminar("Accesos", "FormularioID = " & FormularioID)
            Return 1
        Catch
            Return 0
        End Try
    End Function
End Class
