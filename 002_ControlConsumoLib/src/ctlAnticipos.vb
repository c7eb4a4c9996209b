' Clients' advances (Anticipos): what is left of each one (Restante) is used up by their purchases.
Public Class ctlAnticipos
    Public Function devolverSaldo(clienteID As Object) As Double
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT sum(Restante) FROM Anticipos WHERE ClienteID=@p0", Prm(CInt(VariableGeneral.NZ(clienteID, 0)))).Rows(0)(0), 0)
    End Function

    ' The oldest advance of the client with something left; restante gets what is left of it.
    Public Function DevolverMontoRestante(clienteID As Integer, ByRef restante As Double) As Integer
        Dim dt As DataTable = BD.ConsultaVer("SELECT AnticipoID, Restante FROM Anticipos WHERE ClienteID=@p0 AND Restante > 0 ORDER BY Fecha, AnticipoID", Prm(clienteID))
        If dt.Rows.Count = 0 Then
            restante = 0
            Return 0
        End If
        restante = dt.Rows(0)("Restante")
        Return dt.Rows(0)("AnticipoID")
    End Function

    ' Takes monto from the oldest advance of the client that has something left.
    Public Sub ReducirAnticipo(clienteID As Integer, monto As Double)
        Dim restante As Double
        Dim id As Integer = DevolverMontoRestante(clienteID, restante)
        If id > 0 Then BD.ConsultWithOutAlerts("UPDATE Anticipos SET Restante = Restante - @p0 WHERE AnticipoID=@p1", Prm(Math.Min(monto, restante), id))
    End Sub

    ' Gives back to the advances what they paid of an item (the item is being annulled).
    Public Sub DevolverAnticipoPagado(detalleCuentaID As Integer)
        BD.ConsultWithOutAlerts("UPDATE Anticipos SET Restante = Restante + (SELECT sum(Monto) FROM AnticiposCuentas WHERE AnticiposCuentas.AnticipoID = Anticipos.AnticipoID AND AnticiposCuentas.DetalleCuentaID=@p0) WHERE AnticipoID IN (SELECT AnticipoID FROM AnticiposCuentas WHERE DetalleCuentaID=@p0)",
                                Prm(detalleCuentaID))
        BD.ConsultWithOutAlerts("DELETE FROM AnticiposCuentas WHERE DetalleCuentaID=@p0", Prm(detalleCuentaID))
    End Sub
End Class
