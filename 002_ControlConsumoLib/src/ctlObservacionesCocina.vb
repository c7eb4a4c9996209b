''' <summary>The ready-made kitchen notes a waiter picks for an order line.</summary>
Public Class ctlObservacionesCocina
    ''' <summary>
    ''' Zero makes the next GuardarObservacion insert a new note; any other value makes it update
    ''' that row.
    ''' </summary>
    Private ObservacionCocinaID As Integer

    Public Sub SetObservacionCocinaID(id As Integer)
        ObservacionCocinaID = id
    End Sub
    Public Sub GuardarObservacion(orden As Double, descripcion As String)
        ' One parameter set serves both branches: the insert uses @o and @d, the update also @id.
        Dim p = Parametros("@o", orden, "@d", descripcion, "@id", ObservacionCocinaID)
        If ObservacionCocinaID = 0 Then
            BD.ConsultaInsertar3("@o,@d", "ObservacionesCocina(Orden,Descripcion)", ObservacionCocinaID, "", p)
        Else
            BD.ConsultWithOutAlerts("UPDATE ObservacionesCocina SET Orden=@o,Descripcion=@d WHERE ObservacionCocinaID=@id", p)
        End If
    End Sub
    Public Sub EliminarObservacion()
        BD.ConsultaEliminar("ObservacionesCocina", "ObservacionCocinaID=" & ObservacionCocinaID)
    End Sub
    Public Function devolverObservaciones() As DataTable
        ' Notes come back sorted by the saved Orden value, which sets their listed order.
        Return BD.ConsultaVer("ObservacionCocinaID,Orden,Descripcion", "ObservacionesCocina", "", "Orden")
    End Function
End Class
