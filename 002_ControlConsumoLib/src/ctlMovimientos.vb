' Money movements (Movimientos) of the cash accounts: shift closings, exchanges, transfers, expenses.
Public Class ctlMovimientos
    ''' <summary>
    ''' The queries hard-code CuentaID 1 for bolivianos and 2 for dollars.
    ''' </summary>
    Public Enum TipoCuenta
        Efectivo = 1
        Dolares = 2
        Tarjeta = 3
        CobrosAnticipos = 4
    End Enum

    ''' <summary>
    ''' Set by SetMovimientoID or by the insert. ModificarMovimiento updates this row.
    ''' </summary>
    Private MovimientoID As Integer

    Public Function GetMovimientoID() As Integer
        Return MovimientoID
    End Function
    Public Sub SetMovimientoID(id As Integer)
        MovimientoID = id
    End Sub

    Public Sub InsertarMovimiento(fecha As Date, monto As Double, descripcion As String, observacion As String, tipoCambio As Double, cuentaID As Integer, turnoID As Integer, gastoID As Integer)
        ' PC records this computer's name, which the per-PC sums filter on.
        BD.ConsultaInsertar3("@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8", "Movimientos(Fecha,Monto,Descripcion,Observacion,TipoCambio,CuentaID,TurnoID,GastoID,PC)", MovimientoID, "",
                             Prm(fecha, CDbl(monto), descripcion, observacion, tipoCambio, cuentaID, turnoID, gastoID, My.Computer.Name))
        ' A movement tied to a shift also gets a link row pairing MovimientoID, as it stands after
        ' the insert, with that shift.
        If turnoID > 0 Then BD.ConsultWithOutAlerts("INSERT INTO Movimientos_Turnos(MovimientoID,TurnoID) VALUES (@p0,@p1)", Prm(MovimientoID, turnoID))
    End Sub

    Public Sub ModificarMovimiento(fecha As Date, monto As Double, descripcion As String, observacion As String, cuentaID As Integer, tipoCambio As Double)
        ' TurnoID, GastoID and PC are left as they were.
        BD.ConsultWithOutAlerts("UPDATE Movimientos SET Fecha=@p0, Monto=@p1, Descripcion=@p2, Observacion=@p3, CuentaID=@p4, TipoCambio=@p5 WHERE MovimientoID=@p6",
                                Prm(fecha, monto, descripcion, observacion, cuentaID, tipoCambio, MovimientoID))
    End Sub

    ' Undoes the movements this PC made after fecha (a sale that is being redone).
    Public Sub DeshacerMovimientos(fecha As Date, visitaID As Integer)
        ' Only this PC's movements from fecha on are removed. Rows tied to a shift are kept.
        BD.ConsultWithOutAlerts("DELETE FROM Movimientos WHERE PC=@p0 AND Fecha >= @p1 AND COALESCE(TurnoID,0)=0", Prm(My.Computer.Name, fecha))
    End Sub

    Private Function Suma(where As String, ParamArray valores() As Object) As Double
        ' The where text must number its parameters @p0, @p1 and so on in the order of valores. A
        ' null sum becomes 0.
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT sum(Monto) FROM Movimientos WHERE " & where, Prm(valores)).Rows(0)(0), 0)
    End Function
    ' Dollar exchanges made at this PC: bolivianos paid out and dollars taken in.
    Public Sub DevolverCambiosEntreFechasPorPC(desde As Date, hasta As Date, ByRef ventaBolivianos As Double, ByRef compraDolares As Double)
        ' Exchanges are recognised only by the exact Descripcion 'Cambio de dolares'.
        ventaBolivianos = Suma("PC=@p0 AND Fecha BETWEEN @p1 AND @p2 AND Descripcion='Cambio de dolares' AND CuentaID=1", My.Computer.Name, desde, hasta)
        compraDolares = Suma("PC=@p0 AND Fecha BETWEEN @p1 AND @p2 AND Descripcion='Cambio de dolares' AND CuentaID=2", My.Computer.Name, desde, hasta)
    End Sub
    ' Other movements of this PC's cash (not exchanges nor shift closings), in bolivianos and dollars.
    Public Sub DevolverOtrosEntreFechasPorPC(desde As Date, hasta As Date, ByRef bolivianos As Double, ByRef dolares As Double)
        ' Exchanges, shift closings and expense payouts are excluded, leaving the remaining
        ' movements.
        bolivianos = Suma("PC=@p0 AND Fecha BETWEEN @p1 AND @p2 AND Descripcion<>'Cambio de dolares' AND COALESCE(TurnoID,0)=0 AND COALESCE(GastoID,0)=0 AND CuentaID=1", My.Computer.Name, desde, hasta)
        dolares = Suma("PC=@p0 AND Fecha BETWEEN @p1 AND @p2 AND Descripcion<>'Cambio de dolares' AND COALESCE(TurnoID,0)=0 AND COALESCE(GastoID,0)=0 AND CuentaID=2", My.Computer.Name, desde, hasta)
    End Sub
    Public Function devolverMovimientosAnticiposXCajaFecha(desde As Date, hasta As Date, cuentaID As Integer) As Double
        ' Gives the same sum; cuentaID chooses the account, e.g. 4 for advance payments.
        Return devolverMovimientosXCajaFecha(desde, hasta, cuentaID)
    End Function
    Public Function devolverMovimientosXCajaFecha(desde As Date, hasta As Date, cuentaID As Integer) As Double
        Return Suma("PC=@p0 AND Fecha BETWEEN @p1 AND @p2 AND CuentaID=@p3", My.Computer.Name, desde, hasta, cuentaID)
    End Function
    ' Balance of a cash account.
    Public Function DevolverMontoXCuentaID(cuentaID As Integer) As Double
        ' Covers every PC and every date.
        Return Suma("CuentaID=@p0", cuentaID)
    End Function
    Public Function DevolverTurnoXGastoID(gastoID As Integer) As Integer
        ' Takes the latest shift if several movements share the expense, and 0 when none does.
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT max(TurnoID) FROM Movimientos WHERE GastoID=@p0", Prm(gastoID)).Rows(0)(0), 0)
    End Function
    Public Function devolverMovimientosXFechas(desde As Date, hasta As Date) As DataTable
        ' The end moves to midnight after hasta, so the whole last day is included.
        Return BD.ConsultaVer("SELECT Movimientos.MovimientoID, Movimientos.Fecha, Cuentas.Nombre AS Cuenta, Movimientos.Monto, Movimientos.TipoCambio, Movimientos.Descripcion, Movimientos.Observacion, Movimientos.PC FROM Movimientos LEFT JOIN Cuentas ON Cuentas.CuentaID = Movimientos.CuentaID WHERE Movimientos.Fecha BETWEEN @p0 AND @p1 ORDER BY Movimientos.Fecha",
                              Prm(desde.Date, hasta.Date.AddDays(1)))
    End Function
End Class
