' Stores and edits user-type rows (an ID and a description) through the shared BD query helpers,
' using the ID and description held in the instance. Writes return 1, or the new ID for Insertar,
' on success and 0 on any exception.
Imports ControlConsumoLib.BD
Public Class clsTiposUsuarios
    Private TipoUsuarioID As Integer
    Private Descripcion As String

    Property _TipoUsuarioID() As Integer
        Get
            Return TipoUsuarioID
        End Get
        Set(ByVal value As Integer)
            TipoUsuarioID = value
        End Set
    End Property
    Property _Descripcion() As String
        Get
            Return Descripcion
        End Get
        Set(ByVal value As String)
            Descripcion = value
        End Set
    End Property

    ''' <summary>
    ''' Returns all columns; callers read column 0 as the ID and column 1 as the description.
    ''' </summary>
    Public Function devolverTiposUsuarios() As DataTable
        Return ConsultaVer("*", _
                           "TiposUsuarios", _
                           "TipoUsuarioID > 0")
    End Function
    Public Function Insertar() As Integer
        Try
            ConsultaInsertar("'" + Replace(Descripcion, "'", "''") + "'", "TiposUsuarios")
            ' Reads the new ID back by description; if two types share that description, the first
            ' returned row wins.
            TipoUsuarioID = ConsultaVer("TipoUsuarioID", "TiposUsuarios", "Descripcion = '" + Replace(Descripcion, "'", "''") + "'").Rows(0).Item(0)
            Return TipoUsuarioID
        Catch
            Return 0
        End Try
    End Function
    Public Function Eliminar() As Integer
        Try
            ConsultaEliminar("TiposUsuarios", "TipoUsuarioID = " + TipoUsuarioID.ToString)
            Return 1
        Catch
            Return 0
        End Try
    End Function
    Public Function Modificar() As Integer
        Try
            ConsultaModificar("TiposUsuarios", "Descripcion = '" + Replace(Descripcion, "'", "''") + "'", "TipoUsuarioID = " + TipoUsuarioID.ToString)
            Return 1
        Catch
            Return 0
        End Try
    End Function
    Public Function enUso() As Integer
        'SI DEVUELVE 1 -> En USO   0 -> NO
        Try
            ' Any matching user makes Rows(0) succeed and gives 1; with no users the index raises
            ' and the catch gives 0.
            Dim cantUsos As Integer = ConsultaVer("UsuarioID", "Usuarios", "TipoUsuarioID = " + TipoUsuarioID.ToString).Rows(0).Item(0)
            Return 1
        Catch
            Return 0
        End Try
    End Function
End Class
