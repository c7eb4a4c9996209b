''' <summary>Reasons a waiter gives when an order line is taken back.</summary>
Public Class ctlTiposErrores
    ''' <summary>
    ''' 0 means GuardarTiposErrores inserts; any other value is the row that saving updates and
    ''' EliminarTiposErrores deletes.
    ''' </summary>
    Private TipoErrorID As Integer

    Public Sub SetTipoErrorID(id As Integer)
        TipoErrorID = id
    End Sub
    Public Function GetTipoErrorID() As Integer
        Return TipoErrorID
    End Function
    Public Sub GuardarTiposErrores(descripcion As String, activo As Boolean)
        ' Activo is stored as 1 or 0; @id is bound on insert too, where the value list leaves it
        ' unused.
        Dim p = Parametros("@d", descripcion, "@a", If(activo, 1, 0), "@id", TipoErrorID)
        If TipoErrorID = 0 Then
            BD.ConsultaInsertar3("@d,@a", "TiposErrores(Descripcion,Activo)", TipoErrorID, "", p)
        Else
            BD.ConsultWithOutAlerts("UPDATE TiposErrores SET Descripcion=@d,Activo=@a WHERE TipoErrorID=@id", p)
        End If
    End Sub
    Public Sub EliminarTiposErrores()
        BD.ConsultaEliminar("TiposErrores", "TipoErrorID=" & TipoErrorID)
    End Sub
    Public Function DevolverTiposErrores() As DataTable
        Return BD.ConsultaVer("TipoErrorID,Descripcion,Activo", "TiposErrores", "", "Descripcion")
    End Function
End Class
