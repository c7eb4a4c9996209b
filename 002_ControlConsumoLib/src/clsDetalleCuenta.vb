' One account item (DetalleCuenta), as the package forms change it.
Public Class clsDetalleCuenta
    Public _ID As Integer
    Public _ProductoID As Integer

    ' The item becomes another package (product).
    Public Sub CambioPaquete()
        BD.ConsultWithOutAlerts("UPDATE DetalleCuenta SET ProductoID=@p0 WHERE ID=@p1", Prm(_ProductoID, _ID))
    End Sub
End Class
