' Items removed from accounts (Borrados), with the amount and why.
Public Class ctlBorrados
    Private BorradoID As Integer

    Public Sub SetBorradoID(id As Integer)
        BorradoID = id
    End Sub

    Public Sub GuardarBorrados(fecha As Date, detalleCuentaID As Integer, monto As Double, cantidad As Double, motivo As String)
        ' Placeholders follow the column order, so @p5 stores the name of the machine that removed
        ' the item.
        BD.ConsultaInsertar3("@p0,@p1,@p2,@p3,@p4,@p5", "Borrados(Fecha,DetalleCuentaID,Monto,Cantidad,Motivo,PC)", BorradoID, "",
                             Prm(fecha, detalleCuentaID, monto, cantidad, motivo, My.Computer.Name))
    End Sub
End Class
