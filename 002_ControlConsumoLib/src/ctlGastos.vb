' Expenses (Gastos) and the payments of purchases, and what the cash of this PC paid out.
Public Class ctlGastos
    ''' <summary>
    ''' One clsGastos instance holds the current expense. The ID getter and setter, LlenarClase,
    ''' GuardarGasto and EliminarGasto all use its fields, so set the ID before loading or deleting.
    ''' </summary>
    Private ReadOnly clsGas As New clsGastos

    Public Function GetGastoID() As Integer
        Return clsGas._GastoID
    End Function
    Public Sub SetGastoID(id As Integer)
        clsGas._GastoID = id
    End Sub
    ''' <summary>
    ''' Loads the row for the ID held by the instance into its fields, then returns the instance
    ''' this controller keeps.
    ''' </summary>
    Public Function LlenarClase() As clsGastos
        clsGas.llenarclase()
        Return clsGas
    End Function

    ''' <summary>
    ''' The ID is not changed here, so Guardar receives whatever ID the instance already holds. The
    ''' four Object IDs go through NZ with 0 as the default, so an empty combo value is stored as 0.
    ''' </summary>
    Public Sub GuardarGasto(fechaSalida As Date, fechaProgramada As Date, salidaCh As Boolean, programadaCh As Boolean, monto As Double, recibiFactura As Boolean, observacion As String,
                            tipoGastoID As Object, compraID As Integer, personalID As Object, tipoGasto As String, cuentaID As Object, proveedorID As Object)
        clsGas._FechaSalida = fechaSalida
        clsGas._FechaProgramada = fechaProgramada
        clsGas._FechaSalidaCh = salidaCh
        clsGas._FechaProgramadaCh = programadaCh
        clsGas._Monto = monto
        clsGas._RecibiFactura = recibiFactura
        clsGas._Observacion = observacion
        clsGas._TipoGastoID = VariableGeneral.NZ(tipoGastoID, 0)
        clsGas._CompraID = compraID
        clsGas._PersonalID = VariableGeneral.NZ(personalID, 0)
        clsGas._CuentaID = VariableGeneral.NZ(cuentaID, 0)
        clsGas._ProveedorID = VariableGeneral.NZ(proveedorID, 0)
        clsGas.Guardar()
    End Sub

    Public Sub EliminarGasto()
        ' ConsultaEliminar returning 0 is read as the expense still being referenced. The user
        ' gets a message and nothing is thrown.
        If BD.ConsultaEliminar("Gastos", "GastoID = " & clsGas._GastoID) = 0 Then MsgBox("no se puede eliminar el gasto, se encuentra en uso")
    End Sub

    ''' <summary>
    ''' The LEFT JOINs keep expenses that have no type, account or purchase; those columns come back
    ''' null. NroComprobante is filled only for purchase payments.
    ''' </summary>
    Private Const Lista As String = "SELECT Gastos.GastoID, Gastos.FechaSalida, Gastos.FechaProgramada, TiposGastos.Descripcion AS TiposGastos, Gastos.Monto, Cuentas.Nombre AS Cuenta, Gastos.Observacion, compras.NroComprobante FROM ((Gastos LEFT JOIN TiposGastos ON TiposGastos.TipoGastoID = Gastos.TipoGastoID) LEFT JOIN Cuentas ON Cuentas.CuentaID = Gastos.CuentaID) LEFT JOIN compras ON compras.CompraID = Gastos.compraID"
    Public Function DevolverGastosFecha(desde As Date, hasta As Date) As DataTable
        ' COALESCE filters a paid expense by its pay date and an unpaid one by its scheduled date.
        ' The end moves to midnight after hasta, so the whole last day counts. For example, hasta
        ' 5 Mar 15:00 becomes 6 Mar 00:00.
        Return BD.ConsultaVer(Lista & " WHERE COALESCE(Gastos.FechaSalida, Gastos.FechaProgramada) BETWEEN @p0 AND @p1 ORDER BY Gastos.GastoID DESC", Prm(desde.Date, hasta.Date.AddDays(1)))
    End Function
    ' Scheduled and not yet paid.
    Public Function DevolverGastosPendientes() As DataTable
        Return BD.ConsultaVer(Lista & " WHERE Gastos.FechaSalida IS NULL AND Gastos.FechaProgramada IS NOT NULL ORDER BY Gastos.FechaProgramada")
    End Function
    Public Function HayGastosdProgramadosHoy() As Boolean
        ' The half-open range covers exactly the current day. count(*) always returns one row, so
        ' Rows(0) exists.
        Return BD.ConsultaVer("SELECT count(*) FROM Gastos WHERE FechaSalida IS NULL AND FechaProgramada >= @p0 AND FechaProgramada < @p1", Prm(Today, Today.AddDays(1))).Rows(0)(0) > 0
    End Function
    ' Paid and/or scheduled between the dates, of one type or all, expenses and/or purchase payments.
    Public Function devolverGastosSalidaProgramada(desde As Date, hasta As Date, desdeProg As Date, hastaProg As Date, conProgramados As Boolean, tipoGastoID As Object,
                                                   conGastos As Boolean, conCompras As Boolean) As DataTable
        ' The parentheses keep the OR together, so the AND clauses added below apply to both date
        ' ranges. For example: (FechaSalida BETWEEN @p0 AND @p1 OR FechaProgramada BETWEEN @p2 AND
        ' @p3).
        Dim where As String = "(Gastos.FechaSalida BETWEEN @p0 AND @p1" & If(conProgramados, " OR Gastos.FechaProgramada BETWEEN @p2 AND @p3", "") & ")"
        ' A type of 0 or null means all types.
        If CInt(VariableGeneral.NZ(tipoGastoID, 0)) > 0 Then where &= " AND Gastos.TipoGastoID=@p4"
        ' conGastos False keeps only purchase payments and conCompras False keeps only plain
        ' expenses. With both False the two conditions contradict each other and no rows return.
        If Not conGastos Then where &= " AND COALESCE(Gastos.compraID,0) > 0"
        If Not conCompras Then where &= " AND COALESCE(Gastos.compraID,0) = 0"
        ' All five parameters are always passed, even when @p2 to @p4 are absent from the text.
        ' Dates are used with their time of day, so the end must cover the last day wanted.
        Return BD.ConsultaVer(Lista & " WHERE " & where & " ORDER BY Gastos.GastoID", Prm(desde, hasta, desdeProg, hastaProg, CInt(VariableGeneral.NZ(tipoGastoID, 0))))
    End Function
    Public Function devolverPagosXcompraID(compraID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT Gastos.GastoID, Gastos.FechaSalida, Gastos.FechaProgramada, Gastos.Monto, Cuentas.Nombre AS Cuenta, Gastos.Observacion FROM Gastos LEFT JOIN Cuentas ON Cuentas.CuentaID = Gastos.CuentaID WHERE Gastos.compraID=@p0 ORDER BY Gastos.GastoID",
                              Prm(compraID))
    End Function

    ' Paid out by this PC's cash between two dates, in bolivianos (account 1) and dollars (account 2).
    Public Function devolverMontoEntreFechasPorMaquinaBs(desde As Date, hasta As Date) As Double
        Return MontoCaja(desde, hasta, 1)
    End Function
    Public Function devolverMontoEntreFechasPorMaquinaDolares(desde As Date, hasta As Date) As Double
        Return MontoCaja(desde, hasta, 2)
    End Function
    Private Function MontoCaja(desde As Date, hasta As Date, cuentaID As Integer) As Double
        ' Rows are matched by this computer's name in the PC column. Scheduled, unpaid expenses
        ' drop out because their FechaSalida is null. A sum over no rows is null, and NZ turns it
        ' into 0.
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT sum(Monto) FROM Gastos WHERE PC=@p0 AND CuentaID=@p1 AND FechaSalida BETWEEN @p2 AND @p3", Prm(My.Computer.Name, cuentaID, desde, hasta)).Rows(0)(0), 0)
    End Function

    ' Does a payment at that time fall in this PC's open shift?
    Public Function GastoPerteneceAlTurno(fecha As Date) As Boolean
        ' Only the start is compared. The result is True when this PC has a shift with no FechaFin
        ' that began at or before fecha.
        Return BD.ConsultaVer("SELECT count(*) FROM Turnos WHERE PC=@p0 AND FechaFin IS NULL AND FechaIni <= @p1", Prm(My.Computer.Name, fecha)).Rows(0)(0) > 0
    End Function
End Class
