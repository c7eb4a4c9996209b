''' <summary>
''' Manages user types and their per-form access flags around one clsTiposUsuarios, whose ID (set by
''' setTipoUsuarioID) is the selected type that the access methods copy into clsAcc.
''' GuardarTipoUsuario updates when that ID is above zero and otherwise inserts. mostrarTodosAccesos
''' copies every form into the typed table, using False for all flags when the joined flags are
''' null. guardarAccesos deletes an existing row whose flags all become False, otherwise updates it,
''' and inserts a new row only when some flag is True. eliminarTipoUsuario returns False while users
''' still have the type; otherwise it deletes the access rows for every listed form, then the type.
''' </summary>
Public Class ctlTiposUsuarios
    Dim clsTipUsu As New clsTiposUsuarios
    Dim clsAcc As New clsAccesos
    Public Sub setTipoUsuarioID(ByVal id As Integer)
        clsTipUsu._TipoUsuarioID = id
    End Sub
    Public Function getTipoUsuarioID() As Integer
        Return clsTipUsu._TipoUsuarioID
    End Function
    Public Sub mostrarTodosTiposUsuarios(ByRef dtsTipUsu As dtsTiposUsuarios.TiposUsuariosDataTable)
        Dim dt As New DataTable
        dt = clsTipUsu.devolverTiposUsuarios
        dtsTipUsu.Clear()
        For i = 0 To dt.Rows.Count - 1
            Dim row As dtsTiposUsuarios.TiposUsuariosRow = dtsTipUsu.NewTiposUsuariosRow
            row.TipoUsuarioID = dt.Rows(i).Item(0)
            row.Descripcion = dt.Rows(i).Item(1)
            dtsTipUsu.AddTiposUsuariosRow(row)
        Next
    End Sub
    Public Sub GuardarTipoUsuario(ByVal desc As String)
        clsTipUsu._Descripcion = desc
        If clsTipUsu._TipoUsuarioID > 0 Then
            clsTipUsu.Modificar()
        Else
            clsTipUsu.Insertar()
        End If
    End Sub
    Public Function devolverTiposUsuarios() As DataTable
        Return clsTipUsu.devolverTiposUsuarios
    End Function
    Public Sub mostrarTodosAccesos(ByRef dtsAc As dtsAccesos.dtAccesosDataTable)
        clsAcc._TipoUsuarioID = clsTipUsu._TipoUsuarioID
        Dim dt As New DataTable
        dt = clsAcc.devolverAccesos
        dtsAc.Clear()

        For i = 0 To dt.Rows.Count - 1
            Dim row As dtsAccesos.dtAccesosRow = dtsAc.NewdtAccesosRow

            row.FormularioID = dt.Rows(i).Item(0)
            row.Categoria = dt.Rows(i).Item(7)
            row.NombreForm = dt.Rows(i).Item(1)

            Try
                If IsDBNull(dt.Rows(i).Item(2)) Then
                    row.Alta = False
                    row.Modi = False
                    row.List = False
                    row.Del = False
                    row.Con = False
                Else
                    row.Alta = dt.Rows(i).Item(2)
                    row.Modi = dt.Rows(i).Item(3)
                    row.List = dt.Rows(i).Item(4)
                    row.Del = dt.Rows(i).Item(5)
                    row.Con = dt.Rows(i).Item(6)
                End If
            Catch ex As Exception
                row.Alta = False
                row.Modi = False
                row.List = False
                row.Del = False
                row.Con = False
            End Try

            dtsAc.AdddtAccesosRow(row)

        Next

    End Sub
    Public Function eliminarTipoUsuario() As Boolean
        Dim dtsAc As New dtsAccesos.dtAccesosDataTable
        Dim row As dtsAccesos.dtAccesosRow
        Dim i As Integer = 0

        If clsTipUsu.enUso <> 0 Then
            Return False
        End If

        mostrarTodosAccesos(dtsAc)
        clsAcc._TipoUsuarioID = clsTipUsu._TipoUsuarioID
        While i < dtsAc.Rows.Count
            row = dtsAc.NewdtAccesosRow
            row = dtsAc.Rows(i)

            clsAcc._FormularioID = row.FormularioID
            If i < dtsAc.Rows.Count Then
                clsAcc._FormularioID = row.FormularioID
                clsAcc._TipoUsuarioID = clsTipUsu._TipoUsuarioID
                clsAcc.Eliminar()
                i += 1
            End If
        End While
        Return clsTipUsu.Eliminar
    End Function
    Public Sub guardarAccesos(ByVal FormularioID As Integer, ByVal alta As Boolean, ByVal modi As Boolean, ByVal list As Boolean, ByVal del As Boolean, ByVal con As Boolean)
        clsAcc._TipoUsuarioID = clsTipUsu._TipoUsuarioID
        clsAcc._FormularioID = FormularioID
        clsAcc._Alta = alta
        clsAcc._Modi = modi
        clsAcc._Con = con
        clsAcc._Del = del
        clsAcc._Lista = list
        If clsAcc.Existe = True Then
            If alta = False And con = False And del = False And list = False And modi = False Then
                clsAcc.Eliminar()
            Else
                clsAcc.Modificar()
            End If
        Else
            If alta = False And con = False And del = False And list = False And modi = False Then

            Else
                clsAcc.Insertar()
            End If
        End If

    End Sub
End Class
