''' <summary>The menu sections of the delivery platform (SKU, name, order).</summary>
Public Class ctlTiposProductosPY
    Private TipoProductoPYid As Integer

    Public Sub SetTipoProductoPYid(id As Integer)
        TipoProductoPYid = id
    End Sub
    Public Sub GuardarTiposProductosPY(sku As String, nombre As String, orden As Integer)
        ' @id is bound even on insert, where the value list does not use it; TipoProductoPYid 0
        ' selects the insert.
        Dim p = Parametros("@s", sku, "@n", nombre, "@o", orden, "@id", TipoProductoPYid)
        If TipoProductoPYid = 0 Then
            BD.ConsultaInsertar3("@s,@n,@o", "TiposProductosPY(SKU,Nombre,Orden)", TipoProductoPYid, "", p)
        Else
            BD.ConsultWithOutAlerts("UPDATE TiposProductosPY SET SKU=@s,Nombre=@n,Orden=@o WHERE TipoProductoPYid=@id", p)
        End If
    End Sub
    Public Sub EliminarTiposProductosPY()
        ' The ID is concatenated into the condition, so set it with SetTipoProductoPYid first.
        BD.ConsultaEliminar("TiposProductosPY", "TipoProductoPYid=" & TipoProductoPYid)
    End Sub
    Public Function devolverTiposProductosPY() As DataTable
        ' Rows come back sorted by Orden rather than by name or SKU.
        Return BD.ConsultaVer("TipoProductoPYid,SKU,Nombre,Orden", "TiposProductosPY", "", "Orden")
    End Function
End Class
