''' <summary>
''' Answers permission questions for a user type. cargarPermisos looks up the form by name through
''' clsFormularios and sets the type and that form's ID on the shared clsAccesos. It then copies the
''' first row of Verificar into the five ByRef flags; if there is no row or a value fails to
''' convert, all five come back False. The two ConPermisos functions replace clsAcc with a fresh
''' instance holding the given type and delegate to it, so later calls see that new instance.
''' </summary>
Public Class ctlPermisos
    Dim clsAcc As New clsAccesos
    Dim clsFor As New clsFormularios
    Public Sub cargarPermisos(ByVal nom As String, ByVal TipoUsua As Integer, ByRef Alta As Boolean, ByRef Modi As Boolean, ByRef Lista As Boolean, ByRef Del As Boolean, ByRef Con As Boolean)
        clsFor._Nombre = nom
        clsFor.verFormulario()
        clsAcc._TipoUsuarioID = TipoUsua
        clsAcc._FormularioID = clsFor._FormularioID

        Dim dt As New DataTable
        dt = clsAcc.Verificar
        Try
            clsAcc._Alta = dt.Rows(0).Item(0)
            clsAcc._Modi = dt.Rows(0).Item(1)
            clsAcc._Lista = dt.Rows(0).Item(2)
            clsAcc._Del = dt.Rows(0).Item(3)
            clsAcc._Con = dt.Rows(0).Item(4)
        Catch ex As Exception
            clsAcc._Alta = False
            clsAcc._Modi = False
            clsAcc._Lista = False
            clsAcc._Del = False
            clsAcc._Con = False
        End Try

        Alta = clsAcc._Alta
        Modi = clsAcc._Modi
        Del = clsAcc._Del
        Con = clsAcc._Con
        Lista = clsAcc._Lista

    End Sub
    Public Function FuncionalidadConPermisos(ByVal nombre As String, ByVal TipoUsuarioID As Integer) As Boolean
        clsAcc = New clsAccesos
        clsAcc._TipoUsuarioID = TipoUsuarioID
        Return clsAcc.FuncionalidadConPermisos(nombre)
    End Function
    Public Function FormularioConPermisos(ByVal nombre As String, ByVal TipoUsuarioID As Integer) As Boolean
        clsAcc = New clsAccesos
        clsAcc._TipoUsuarioID = TipoUsuarioID
        Return clsAcc.FormularioConPermisos(nombre)
    End Function
    Public Sub darPermisos(ByVal nombre As String, ByVal TipoUsuarioID As Integer)


    End Sub

End Class
