' Accounts (Visitas): opening one for a table or an order, and what the forms ask about it.
Public Class ctlVisitas
    ''' <summary>
    ''' Holds the loaded visit. Methods with no visitaID argument act on its _ID, so load a visit
    ''' first with SetID, Save or one of the ToLoad/ToReturn lookups.
    ''' </summary>
    Private ReadOnly clsVis As New clsVisitas

    Public Function GetID() As Integer
        Return clsVis._ID
    End Function
    Public Sub SetID(ByVal ID As Integer)
        clsVis._ID = ID
        ' Only a positive ID reloads from the database; 0 changes the ID but leaves the other
        ' fields as they were.
        If ID > 0 Then clsVis.llenarclase()
    End Sub
    Public Function GetParaLlevarID() As Integer
        Return clsVis._ParaLlevarID
    End Function
    Public Sub setParaLlevarID(id As Integer)
        clsVis._ParaLlevarID = id
    End Sub
    Public Function GetPersonaSinMesaID() As Integer
        Return clsVis._PersonaSinMesaID
    End Function
    Public Function GetMesasAdicionales() As Integer
        Return clsVis._MesaAdicionalID
    End Function
    Public Function GetFecha() As Date
        Return clsVis._Fecha
    End Function
    Public Function GetTipoEnvioId() As Integer
        Return clsVis._TipoEnvioID
    End Function
    Public Sub setTipoEnvio(tipoEnvioID As Integer)
        clsVis._TipoEnvioID = tipoEnvioID
        ' Before the visit is saved (ID 0), the value stays only in memory, where GetTipoEnvioId
        ' and TipoEnvioesPeYa read it.
        If clsVis._ID > 0 Then clsVis.ModificarTipoEnvio()
    End Sub
    Public Function DevolverMeseroID() As Integer
        Return clsVis._MeseroID
    End Function
    Public Function DevolverObservacion() As String
        Return clsVis._Observacion
    End Function
    Public Function estaenMesa() As Boolean
        Return clsVis._EnMesa
    End Function

    ' Opens a new account: on a table, for a person waiting, a take-away order or an extra table.
    Public Sub Save(fecha As Date, mesaID As Integer, personaSinMesaID As Integer, paraLlevarID As Integer, mesaAdicionalID As Integer, observacion As String, meseroID As Integer)
        ' An instance that already holds a visit never opens a second one; the call returns
        ' without doing anything.
        If clsVis._ID > 0 Then Exit Sub
        clsVis._Fecha = fecha
        clsVis._MesaID = mesaID
        clsVis._PersonaSinMesaID = personaSinMesaID
        clsVis._ParaLlevarID = paraLlevarID
        clsVis._MesaAdicionalID = mesaAdicionalID
        clsVis._Observacion = observacion
        clsVis._MeseroID = meseroID
        clsVis._EnMesa = True
        clsVis.Insertar()
    End Sub

    ' Loads the visit and gives its table, its client and the client's name.
    Public Sub llenarclase(Optional ByRef mesaID As Integer = 0, Optional ByRef clienteID As Integer = 0, Optional ByRef cliente As String = "")
        clsVis.llenarclase()
        mesaID = clsVis._MesaID
        clienteID = clsVis._ClienteID
        ' Cleared first, so a visit with no client, or a client ID with no row, gives an empty
        ' name.
        cliente = ""
        If clienteID > 0 Then
            Dim dt As DataTable = BD.ConsultaVer("SELECT Nombre, Apellidos FROM Clientes WHERE ID=@p0", Prm(clienteID))
            ' Missing parts become empty and Trim drops the spare space: Nombre "Ana" with a null
            ' Apellidos gives "Ana".
            If dt.Rows.Count > 0 Then cliente = (VariableGeneral.NZ(dt.Rows(0)("Nombre"), "") & " " & VariableGeneral.NZ(dt.Rows(0)("Apellidos"), "")).Trim
        End If
    End Sub

    ' True (the default) keeps the account open on its table, False closes it.
    Public Function Ocupar1(Optional enMesa As Boolean = True) As Boolean
        clsVis._EnMesa = enMesa
        ' Memory is set before the update, so it changes even when the update finds no row; the
        ' result tells whether the row was written.
        Return Actualizar("EnMesa", Bit(enMesa))
    End Function

    Private Function Actualizar(campo As String, valor As Object) As Boolean
        ' campo goes into the SQL text as it is, so it must be a column of Visitas; only the value
        ' is a parameter. True only when the call returns 1, the row of the loaded ID.
        Return BD.ConsultWithOutAlerts("UPDATE Visitas SET " & campo & "=@p0 WHERE ID=@p1", Prm(valor, clsVis._ID)) = 1
    End Function

    ' The client who answers for the account (its debt is his).
    Public Sub responsabilizar(clienteID As Integer)
        clsVis._ClienteID = VariableGeneral.NZ(clienteID, 0)
        Actualizar("ClienteID", clsVis._ClienteID)
    End Sub
    Public Sub ModificarObservacion(observacion As String)
        clsVis._Observacion = observacion
        Actualizar("Observacion", observacion)
    End Sub
    Public Sub ModificarIdentificador(identificador As String)
        ' ModificarIdentificador and DescuentoEnFactura write only to the database; clsVis keeps
        ' its old values.
        Actualizar("Identificador", identificador)
    End Sub
    Public Sub DescuentoEnFactura(monto As Double)
        Actualizar("Descuento", monto)
    End Sub
    Public Sub cambiarMesa(mesaID As Integer)
        clsVis._MesaID = mesaID
        Actualizar("MesaID", mesaID)
    End Sub
    Public Sub UpdateFechaVisita()
        clsVis._Fecha = Now
        Actualizar("Fecha", Now)
    End Sub
    Public Sub UpdateImprimioCuenta(visitaID As Integer, meseroID As Integer)
        ' These two act on the visitaID they are given, not on the loaded visit.
        BD.ConsultWithOutAlerts("UPDATE Visitas SET ImprimioCuenta=1, ImprimioCuentaMeseroID=@p0 WHERE ID=@p1", Prm(meseroID, visitaID))
    End Sub
    Public Sub UpdateImprimioFactura(visitaID As Integer, meseroID As Integer)
        BD.ConsultWithOutAlerts("UPDATE Visitas SET ImprimioFactura=1 WHERE ID=@p0", Prm(visitaID))
    End Sub

    Private Function Valor(campo As String, visitaID As Integer, siNo As Object) As Object
        ' Reads one column of any visit. siNo comes back both when the visit doesn't exist and
        ' when the column is null, so a caller can't tell the two apart.
        Dim dt As DataTable = BD.ConsultaVer("SELECT " & campo & " FROM Visitas WHERE ID=@p0", Prm(visitaID))
        If dt.Rows.Count = 0 Then Return siNo
        Return VariableGeneral.NZ(dt.Rows(0)(0), siNo)
    End Function
    Public Function DevolverclienteID(visitaID As Integer) As Integer
        Return Valor("ClienteID", visitaID, 0)
    End Function
    Public Function BuscarParaLlevarID(visitaID As Integer) As Integer
        Return Valor("ParaLlevarID", visitaID, 0)
    End Function
    Public Function DevolverImprimioCuenta(visitaID As Integer) As Boolean
        ' A null or missing value becomes 0, so it counts as not printed.
        Return Valor("ImprimioCuenta", visitaID, 0) = 1
    End Function
    Public Function DevolverPCVenta(visitaID As Integer) As String
        Return Valor("PC", visitaID, "")
    End Function
    Public Function DevolverQuienImprimioCuenta(visitaID As Integer) As String
        ' The inner join gives no row, and so "", when no waiter is recorded as having printed the
        ' bill.
        Dim dt As DataTable = BD.ConsultaVer("SELECT Meseros.Nombre FROM Visitas INNER JOIN Meseros ON Meseros.MeseroID = Visitas.ImprimioCuentaMeseroID WHERE Visitas.ID=@p0", Prm(visitaID))
        Return If(dt.Rows.Count > 0, VariableGeneral.NZ(dt.Rows(0)(0), ""), "")
    End Function
    Public Function getCodigoCliente() As String
        ' Uses the client of the loaded visit, not a parameter; a visit with no client gives "".
        Dim dt As DataTable = BD.ConsultaVer("SELECT Codigo FROM Clientes WHERE ID=@p0", Prm(clsVis._ClienteID))
        Return If(dt.Rows.Count > 0, VariableGeneral.NZ(dt.Rows(0)(0), "").ToString, "")
    End Function

    Public Function DevolverTipoEnvio(visitaID As Integer) As String
        ' A missing visit gives type 0, which looks up TipoEnvios row 0.
        Return DevolverTipoEnvioxTipoID(Valor("TipoEnvioID", visitaID, 0))
    End Function
    Public Function DevolverTipoEnvioxTipoID(tipoEnvioID As Integer) As String
        Dim dt As DataTable = BD.ConsultaVer("SELECT Nombre FROM TipoEnvios WHERE TipoEnvioID=@p0", Prm(tipoEnvioID))
        Return If(dt.Rows.Count > 0, VariableGeneral.NZ(dt.Rows(0)(0), ""), "")
    End Function
    Public Function TipoEnvioesMesa(tipoEnvioID As Integer) As Boolean
        ' Type 0 counts as a table. Otherwise the name must contain MESA in any case, so "Mesa
        ' terraza" is true, and an unknown type, whose name is "", is false.
        Return tipoEnvioID = 0 OrElse DevolverTipoEnvioxTipoID(tipoEnvioID).ToUpper.Contains("MESA")
    End Function
    Public Function TipoEnvioesPeYa() As Boolean
        ' Exact match after upper-casing: "Pedidos Ya" is true and "PedidosYa" is false. Reads the
        ' type held in memory.
        Return DevolverTipoEnvioxTipoID(clsVis._TipoEnvioID).ToUpper = "PEDIDOS YA"
    End Function

    ' The open account of a table (by its ID or its code).
    Public Function ToLoadLastVisitaActivaByMesaID(mesaID As Integer) As Boolean
        Return CargarUltimaActiva("Visitas.MesaID=@p0", mesaID)
    End Function
    Public Function ToReturnLastVisitaActivaByMesaCodigo1(codigo As String) As Boolean
        Return CargarUltimaActiva("Visitas.MesaID IN (SELECT ID FROM Mesas WHERE Codigo=@p0)", codigo)
    End Function
    Private Function CargarUltimaActiva(condicion As String, valor As Object) As Boolean
        ' max() always gives one row, holding null when no open visit matches, so Rows(0) exists
        ' even then. With several open accounts on one table, the highest ID, the newest, is
        ' loaded.
        Dim dt As DataTable = BD.ConsultaVer("SELECT max(Visitas.ID) FROM Visitas WHERE Visitas.EnMesa=1 AND " & condicion, Prm(valor))
        clsVis._ID = VariableGeneral.NZ(dt.Rows(0)(0), 0)
        ' On no match only _MesaID is reset; the other fields keep the previous visit's values.
        If clsVis._ID > 0 Then clsVis.llenarclase() Else clsVis._MesaID = 0
        Return clsVis._ID > 0
    End Function

    ' The open account of a table opened since the start of the business day (0 if none).
    Public Function yaAbrioHoy(mesaID As Integer) As Integer
        ' Gives the open account of the table only if its date falls in the current business day;
        ' an older account left open gives 0.
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT max(ID) FROM Visitas WHERE MesaID=@p0 AND EnMesa=1 AND Fecha >= @p1", Prm(mesaID, InicioDia())).Rows(0)(0), 0)
    End Function

    Private Shared Function InicioDia() As Date
        ' The business day starts at _horaCierreTurno. With 4: at 02:30 it began at 04:00
        ' yesterday, and at 10:00 it began at 04:00 today.
        Return If(Now.Hour < VariableGeneral._horaCierreTurno, Today.AddDays(-1), Today).AddHours(VariableGeneral._horaCierreTurno)
    End Function

    ' No sale yet in this business day.
    Public Function esNuevoDia() As Boolean
        Return BD.ConsultaVer("SELECT count(*) FROM Visitas WHERE Fecha >= @p0", Prm(InicioDia())).Rows(0)(0) = 0
    End Function
    ' False when there are sales dated after the system clock.
    Public Function VerificarFecha() As Boolean
        ' One hour of clock difference is tolerated: a visit 30 minutes ahead of Now passes, and
        ' one 2 hours ahead makes the result False.
        Return BD.ConsultaVer("SELECT count(*) FROM Visitas WHERE Fecha > @p0", Prm(Now.AddHours(1))).Rows(0)(0) = 0
    End Function

    ' Next account number of the day (numbers are kept in Observacion).
    Public Function DevolverObservacionNroCuenta(fecha As Date) As Integer
        ' Uses the calendar day of fecha, midnight to midnight, not the business day of InicioDia.
        Dim dt As DataTable = BD.ConsultaVer("SELECT Observacion FROM Visitas WHERE Fecha >= @p0 AND Fecha < @p1", Prm(fecha.Date, fecha.Date.AddDays(1)))
        Dim mayor As Integer = 0
        For Each r As DataRow In dt.Rows
            Dim n As Integer
            ' Only positive whole numbers count, and text is skipped. Observaciones "3", "7" and
            ' "mesa" give 8; no rows give 1.
            If Integer.TryParse(VariableGeneral.NZ(r(0), "").ToString, n) AndAlso n > mayor Then mayor = n
        Next
        Return mayor + 1
    End Function

    ' Phone written at the end of the Identificador of today's order with that number.
    Public Function getIdentificadorCelularXnroTurno(nroOrden As Object) As String
        ' Takes the newest visit first, among those of the business day with a line of that order
        ' number; a null number searches order 0.
        Dim dt As DataTable = BD.ConsultaVer("SELECT Visitas.Identificador FROM Visitas INNER JOIN DetalleCuenta ON DetalleCuenta.VisitaID = Visitas.ID WHERE DetalleCuenta.Orden=@p0 AND Visitas.Fecha >= @p1 ORDER BY Visitas.ID DESC",
                                             Prm(CInt(VariableGeneral.NZ(nroOrden, 0)), InicioDia()))
        If dt.Rows.Count = 0 Then Return ""
        ' Splits on spaces and bars and keeps the last piece: "Ana|12345" gives "12345", and a
        ' value ending in a space gives "".
        Dim partes() As String = VariableGeneral.NZ(dt.Rows(0)(0), "").ToString.Split(" "c, "|"c)
        Return partes(partes.Length - 1)
    End Function

    ' Moves this account's items to the destination account and closes this one.
    Public Sub juntarCuentas(visitaDestinoID As Integer)
        ' Moves every line, including deleted ones (Borrada), before closing this account; the
        ' destination is not checked.
        BD.ConsultWithOutAlerts("UPDATE DetalleCuenta SET VisitaID=@p0 WHERE VisitaID=@p1", Prm(visitaDestinoID, clsVis._ID))
        Ocupar1(False)
    End Sub

    Public Sub Delete()
        ' Removes the row only when no DetalleCuenta line, deleted or not, points to it; clsVis
        ' keeps the ID either way.
        BD.ConsultaEliminar("Visitas", "ID=" & clsVis._ID & " AND NOT EXISTS (SELECT 1 FROM DetalleCuenta WHERE DetalleCuenta.VisitaID = Visitas.ID)")
    End Sub

    ' Open accounts as text ("" when none).
    Public Function NroCuentasAbiertas() As String
        Dim n As Integer = BD.ConsultaVer("SELECT count(*) FROM Visitas WHERE EnMesa=1").Rows(0)(0)
        ' A count of 0 is returned as "", so callers must check for "" before reading it as a
        ' number.
        Return If(n = 0, "", n.ToString)
    End Function
    Public Function hayCuentasAbiertas(ByRef hayLlevar As Boolean) As Boolean
        Dim dt As DataTable = BD.ConsultaVer("SELECT count(*), sum(CASE WHEN ParaLlevarID > 0 THEN 1 ELSE 0 END) FROM Visitas WHERE EnMesa=1")
        ' sum() is null when no account is open, hence NZ; count() is always a number.
        hayLlevar = VariableGeneral.NZ(dt.Rows(0)(1), 0) > 0
        Return dt.Rows(0)(0) > 0
    End Function

    Public Function ClienteTieneVisitaHoy(clienteID As Integer, productoID As Integer) As Boolean
        ' "Today" here is the calendar day from midnight, unlike the business day used by
        ' yaAbrioHoy; only lines not deleted count.
        Return BD.ConsultaVer("SELECT count(*) FROM Visitas INNER JOIN DetalleCuenta ON DetalleCuenta.VisitaID = Visitas.ID WHERE Visitas.ClienteID=@p0 AND DetalleCuenta.ProductoID=@p1 AND DetalleCuenta.Borrada=0 AND Visitas.Fecha >= @p2",
                              Prm(clienteID, productoID, Today)).Rows(0)(0) > 0
    End Function
    Public Function ClienteTieneVisitaHoyPensionados(clienteID As Integer) As Boolean
        Return BD.ConsultaVer("SELECT count(*) FROM Visitas WHERE ClienteID=@p0 AND Fecha >= @p1", Prm(clienteID, Today)).Rows(0)(0) > 0
    End Function

    ' Accounts between two dates with their totals; pedidos = only take-away orders.
    Public Function ToReturnVisitas(desde As Date, hasta As Date, pedidos As Boolean) As DataTable
        ' The Borrada filter is in the join, so accounts with no live lines still appear, with
        ' null totals. Adding one day to hasta makes the last day whole: desde and hasta on the
        ' same day cover 00:00 to the next 00:00.
        Return BD.ConsultaVer("SELECT Visitas.ID, Visitas.Fecha, COALESCE(Mesas.Nombre, ParaLlevar.Nombre, '') AS Mesa, sum(DetalleCuenta.Pago) AS Pagado, sum(DetalleCuenta.Debe) AS Debe FROM ((Visitas LEFT JOIN Mesas ON Mesas.ID = Visitas.MesaID) LEFT JOIN ParaLlevar ON ParaLlevar.ParaLlevarID = Visitas.ParaLlevarID) LEFT JOIN DetalleCuenta ON DetalleCuenta.VisitaID = Visitas.ID AND DetalleCuenta.Borrada=0 WHERE Visitas.Fecha BETWEEN @p0 AND @p1" & If(pedidos, " AND Visitas.ParaLlevarID > 0", "") & " GROUP BY Visitas.ID, Visitas.Fecha, Mesas.Nombre, ParaLlevar.Nombre ORDER BY Visitas.ID DESC",
                              Prm(desde.Date, hasta.Date.AddDays(1)))
    End Function
    ' The same accounts, one row per item.
    Public Function ToReturnVisitasCompletas(desde As Date, hasta As Date, pedidos As Boolean) As DataTable
        ' Inner joins here drop accounts with no live lines and give one row per line.
        Return BD.ConsultaVer("SELECT Visitas.ID, Visitas.Fecha, COALESCE(Mesas.Nombre, ParaLlevar.Nombre, '') AS Mesa, Productos.Nombre AS Producto, DetalleCuenta.Cantidad, DetalleCuenta.PrecioUnit, DetalleCuenta.Pago, DetalleCuenta.Debe FROM (((Visitas LEFT JOIN Mesas ON Mesas.ID = Visitas.MesaID) LEFT JOIN ParaLlevar ON ParaLlevar.ParaLlevarID = Visitas.ParaLlevarID) INNER JOIN DetalleCuenta ON DetalleCuenta.VisitaID = Visitas.ID) INNER JOIN Productos ON Productos.ID = DetalleCuenta.ProductoID WHERE DetalleCuenta.Borrada=0 AND Visitas.Fecha BETWEEN @p0 AND @p1" & If(pedidos, " AND Visitas.ParaLlevarID > 0", "") & " ORDER BY Visitas.ID DESC",
                              Prm(desde.Date, hasta.Date.AddDays(1)))
    End Function
    Public Function ToReturnVisitasXcliente(clienteID As Integer) As DataTable
        ' Covers all dates, newest first, and only accounts with at least one live line.
        Return BD.ConsultaVer("SELECT Visitas.ID, Visitas.Fecha, sum(DetalleCuenta.Pago) AS Pagado, sum(DetalleCuenta.Debe) AS Debe FROM Visitas INNER JOIN DetalleCuenta ON DetalleCuenta.VisitaID = Visitas.ID WHERE DetalleCuenta.Borrada=0 AND Visitas.ClienteID=@p0 GROUP BY Visitas.ID, Visitas.Fecha ORDER BY Visitas.Fecha DESC",
                              Prm(clienteID))
    End Function

    ' Header of a sale for the SacNet export.
    Public Sub CabecerSacNet(visitaID As Integer, sucursal As Integer, facturaID As Integer, ByRef vistoBueno As String, ByRef fideligold As String, ByRef idVendedor As Integer,
                             ByRef fechaVenta As Date, ByRef caja As String, ByRef idCuenta As Integer, ByRef idAreaUnidadNegocio As Integer, ByRef concepto As String,
                             ByRef comvalor As String, ByRef total As Double)
        ' A visit with no live line yields no row, and the method then leaves every ByRef output
        ' as the caller passed it. CuentaID is the highest among the lines' payments.
        Dim dt As DataTable = BD.ConsultaVer("SELECT Visitas.Fecha, Visitas.MeseroID, Visitas.PC, max(Pagos.CuentaID) AS CuentaID, sum(DetalleCuenta.Pago) AS Total FROM (Visitas INNER JOIN DetalleCuenta ON DetalleCuenta.VisitaID = Visitas.ID) LEFT JOIN Pagos ON Pagos.DetalleCuentaID = DetalleCuenta.ID WHERE DetalleCuenta.Borrada=0 AND Visitas.ID=@p0 GROUP BY Visitas.Fecha, Visitas.MeseroID, Visitas.PC",
                                             Prm(visitaID))
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        vistoBueno = "S"
        fideligold = ""
        idVendedor = VariableGeneral.NZ(r("MeseroID"), 0)
        fechaVenta = r("Fecha")
        caja = VariableGeneral.NZ(r("PC"), "")
        idCuenta = VariableGeneral.NZ(r("CuentaID"), 0)
        idAreaUnidadNegocio = sucursal
        ' With invoice 12 the concept is "Factura 12"; with no invoice, visit 34 gives "Venta 34".
        concepto = If(facturaID > 0, "Factura " & facturaID, "Venta " & visitaID)
        comvalor = "0"
        total = VariableGeneral.NZ(r("Total"), 0)
    End Sub
End Class
