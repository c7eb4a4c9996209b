' Payments (Pagos): each one pays part of an account item on a cash account (Cuentas) from a PC.
Public Class clsPagos
    Public _PagoID As Integer
    Public _DetalleCuentaID As Integer
    Public _Fecha As Date = Now
    Public _MaquinaPago As String = My.Computer.Name
    Public _MontoBs As Double
    Public _cuentaID As Integer
    Public _nroTarjeta As String = ""
    Public _Descuento As Double
    Public _transaccionId As Integer

    ' Records the payment in group agruparPagoID; returns its PagoID (0 when it failed).
    Public Function Insertar(agruparPagoID As Integer, meseroID As Integer) As Integer
        _PagoID = 0
        BD.ConsultaInsertar3("@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9", "Pagos(DetalleCuentaID,Fecha,MaquinaPago,MontoBs,CuentaID,NroTarjeta,Descuento,TransaccionID,AgruparPagoID,MeseroID)", _PagoID, "",
                             Prm(_DetalleCuentaID, _Fecha, _MaquinaPago, _MontoBs, _cuentaID, If(_nroTarjeta, ""), _Descuento, _transaccionId, agruparPagoID, meseroID))
        Return _PagoID
    End Function

    ' A new payment group number (all the payments of one collection share it).
    Public Function getMaxAgruparPagoID() As Integer
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT max(AgruparPagoID) FROM Pagos").Rows(0)(0), 0) + 1
    End Function

    ' Removes the payments of the item _DetalleCuentaID, leaving it in the log.
    Public Sub EliminarXDetalleCuentaID1(motivo As String, personalID As Integer)
        Dim monto As Double = VariableGeneral.NZ(BD.ConsultaVer("SELECT sum(MontoBs) FROM Pagos WHERE DetalleCuentaID=@p0", Prm(_DetalleCuentaID)).Rows(0)(0), 0)
        BD.ConsultWithOutAlerts("DELETE FROM Pagos WHERE DetalleCuentaID=@p0", Prm(_DetalleCuentaID))
        Dim l As New clsLogg
        l.Insertar("Borrar Pago", motivo & ": item " & _DetalleCuentaID & " - " & monto, personalID)
    End Sub

    ' Moves the payments of an account to cash account _cuentaID (and card _nroTarjeta).
    Public Sub ModificarCuentaPago(visitaID As Object)
        BD.ConsultWithOutAlerts("UPDATE Pagos SET CuentaID=@p0, NroTarjeta=@p1 WHERE DetalleCuentaID IN (SELECT ID FROM DetalleCuenta WHERE VisitaID=@p2)",
                                Prm(_cuentaID, If(_nroTarjeta, ""), CInt(visitaID)))
    End Sub

    ' Sums of what PC _MaquinaPago (a LIKE pattern) collected between two dates.
    Public Function DevolverEntreFechasPorMaquinaPorcuentaID1(desde As Date, hasta As Date, cuentaID As Integer) As Double
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT sum(MontoBs) FROM Pagos WHERE MaquinaPago LIKE @p0 AND CuentaID=@p1 AND Fecha BETWEEN @p2 AND @p3",
                                                 Prm(_MaquinaPago, cuentaID, desde, hasta)).Rows(0)(0), 0)
    End Function
    ' On the other cash accounts (ID > 4, in bolivianos); cuentas gets their names.
    Public Function DevolverEntreFechasPorMaquinaPorcuentaMayor4(desde As Date, hasta As Date, ByRef cuentas As String) As Double
        Dim dt As DataTable = DevolverEntreFechasPorMaquinaPorOtrasCuentasAnticipo(desde, hasta, False)
        cuentas = String.Join(", ", dt.AsEnumerable().Select(Function(r) r(0).ToString))
        Return dt.AsEnumerable().Sum(Function(r) CDbl(r(1)))
    End Function
    Public Function DevolverEntreFechasPorMaquinaPorOtrasCuenta(desde As Date, hasta As Date) As Double
        Return DevolverEntreFechasPorMaquinaPorcuentaMayor4(desde, hasta, "")
    End Function
    ' Per other cash account: name and amount (conAnticipos adds the advances collected on them).
    Public Function DevolverEntreFechasPorMaquinaPorOtrasCuentasAnticipo(desde As Date, hasta As Date, conAnticipos As Boolean) As DataTable
        Dim sql As String = "SELECT Cuentas.Nombre, sum(Pagos.MontoBs) AS Monto FROM Pagos INNER JOIN Cuentas ON Cuentas.CuentaID = Pagos.CuentaID WHERE Pagos.CuentaID > 4 AND Cuentas.Moneda = 0 AND Pagos.MaquinaPago LIKE @p0 AND Pagos.Fecha BETWEEN @p1 AND @p2 GROUP BY Cuentas.Nombre"
        If conAnticipos Then sql = "SELECT Nombre, sum(Monto) AS Monto FROM (" & sql & " UNION ALL SELECT Cuentas.Nombre, sum(Anticipos.Monto) FROM Anticipos INNER JOIN Cuentas ON Cuentas.CuentaID = Anticipos.CuentaID WHERE Anticipos.CuentaID > 4 AND Cuentas.Moneda = 0 AND Anticipos.PC LIKE @p0 AND Anticipos.Fecha BETWEEN @p1 AND @p2 GROUP BY Cuentas.Nombre) AS t GROUP BY Nombre"
        Return BD.ConsultaVer(sql, Prm(_MaquinaPago, desde, hasta))
    End Function

    ' Name of the cash account an account was paid with ("" when unpaid).
    Public Function devolverCuentaPorVisitaId(visitaID As Integer) As String
        Dim dt As DataTable = BD.ConsultaVer("SELECT Cuentas.Nombre FROM (Pagos INNER JOIN DetalleCuenta ON DetalleCuenta.ID = Pagos.DetalleCuentaID) INNER JOIN Cuentas ON Cuentas.CuentaID = Pagos.CuentaID WHERE DetalleCuenta.VisitaID=@p0 ORDER BY Pagos.MontoBs DESC", Prm(visitaID))
        Return If(dt.Rows.Count > 0, VariableGeneral.NZ(dt.Rows(0)(0), ""), "")
    End Function
    ' Code of the client (student) who answers for the account.
    Public Function DevolverCodigoAlumno(visitaID As Integer) As String
        Dim dt As DataTable = BD.ConsultaVer("SELECT Clientes.Codigo FROM Visitas INNER JOIN Clientes ON Clientes.ID = Visitas.ClienteID WHERE Visitas.ID=@p0", Prm(visitaID))
        Return If(dt.Rows.Count > 0, VariableGeneral.NZ(dt.Rows(0)(0), "").ToString, "")
    End Function
    Public Function DevolverMaquinas() As DataTable
        Return BD.ConsultaVer("SELECT DISTINCT MaquinaPago AS ID, MaquinaPago FROM Pagos WHERE MaquinaPago IS NOT NULL ORDER BY MaquinaPago")
    End Function
End Class
