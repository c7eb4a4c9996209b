' Kinds of expenses (TiposGastos), grouped in a category (Tipo) and a family.
Public Class ctlTiposGastos
    Private TipoGastoID As Integer

    Public Sub SetTipoGastoID(id As Integer)
        TipoGastoID = id
    End Sub

    Public Function devolverTiposGastos() As DataTable
        Return BD.ConsultaVer("SELECT TipoGastoID, Descripcion, Tipo, Familia, Activo FROM TiposGastos ORDER BY Descripcion")
    End Function
    Public Function devolverTiposGastosPorDescripcion() As DataTable
        ' A NULL Activo counts as active through COALESCE.
        Return BD.ConsultaVer("SELECT TipoGastoID, Descripcion FROM TiposGastos WHERE COALESCE(Activo,1)=1 ORDER BY Descripcion")
    End Function
    Public Function devolverTiposGastosPorDescripcionFiltrado(tipo As String) As DataTable
        Return BD.ConsultaVer("SELECT TipoGastoID, Descripcion FROM TiposGastos WHERE COALESCE(Activo,1)=1 AND (Tipo=@p0 OR @p0='Todos' OR @p0='') ORDER BY Descripcion", Prm(tipo))
    End Function
    Public Function devolverSubTipos() As DataTable
        ' Each distinct category comes back as both ID and text, with NULL and empty values left
        ' out; devolverFamilia and devolverCategoriaPorFamilia follow the same shape.
        Return BD.ConsultaVer("SELECT DISTINCT Tipo AS ID, Tipo FROM TiposGastos WHERE COALESCE(Tipo,'') <> '' ORDER BY Tipo")
    End Function
    Public Function devolverFamilia() As DataTable
        Return BD.ConsultaVer("SELECT DISTINCT Familia AS ID, Familia FROM TiposGastos WHERE COALESCE(Familia,'') <> '' ORDER BY Familia")
    End Function
    Public Function devolverCategoriaPorFamilia(familia As String) As DataTable
        Return BD.ConsultaVer("SELECT DISTINCT Tipo AS ID, Tipo FROM TiposGastos WHERE Familia=@p0 AND COALESCE(Tipo,'') <> '' ORDER BY Tipo", Prm(familia))
    End Function

    Public Sub GuardarTipoGasto(descripcion As String, tipo As String, activo As Boolean, familia As String)
        ' Values bind by position, @p0 to @p4 in this order, so both statements below depend on
        ' it: descripcion, tipo, activo, familia, then the ID, which only the update uses.
        Dim valores = Prm(descripcion, tipo, Bit(activo), familia, TipoGastoID)
        If TipoGastoID = 0 Then
            BD.ConsultaInsertar3("@p0,@p1,@p2,@p3", "TiposGastos(Descripcion,Tipo,Activo,Familia)", TipoGastoID, "", valores)
        Else
            BD.ConsultWithOutAlerts("UPDATE TiposGastos SET Descripcion=@p0, Tipo=@p1, Activo=@p2, Familia=@p3 WHERE TipoGastoID=@p4", valores)
        End If
    End Sub
    Public Sub EliminarTipoGasto()
        ' A zero result is taken to mean the type is still referenced, and the user gets a Spanish
        ' message.
        If BD.ConsultaEliminar("TiposGastos", "TipoGastoID = " & TipoGastoID) = 0 Then MsgBox("no se puede eliminar el tipo de gasto, se encuentra en uso")
    End Sub
End Class
