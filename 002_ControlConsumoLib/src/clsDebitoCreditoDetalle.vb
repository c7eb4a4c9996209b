' One item returned in a debit or credit note (DebitoCreditoDetalle).
Public Class clsDebitoCreditoDetalle
    Public _DebitoCreditoID As Integer
    Public _DetalleCuentaID As Integer
    Public _Cantidad As Double
    Public _SubTotal As Double
    Public _Descuento As Double

    Public Sub Insertar()
        ' Copies the item's ID, ProductoID and PrecioUnit from its DetalleCuenta row. If
        ' _DetalleCuentaID matches no row, nothing is inserted.
        BD.ConsultWithOutAlerts("INSERT INTO DebitoCreditoDetalle(DebitoCreditoID,DetalleCuentaID,ProductoID,Cantidad,Precio,SubTotal,Descuento) SELECT @p0, ID, ProductoID, @p1, PrecioUnit, @p2, @p3 FROM DetalleCuenta WHERE ID=@p4",
                                Prm(_DebitoCreditoID, _Cantidad, _SubTotal, _Descuento, _DetalleCuentaID))
    End Sub
End Class
