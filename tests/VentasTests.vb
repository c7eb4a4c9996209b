' Tests the sales classes against the database with helpers that create unique rows. Unico adds a
' random suffix so names never clash between runs. Insertar names parameters @d0, @d1 and so on,
' and fails the test when no ID comes back. Pedir saves an unpaid order line the way the order
' forms do. Each test then follows the forms' order: open a shift or visit, add lines, pay or
' delete, and read totals, debts, payments and records back. Amounts are picked so the sums are
' easy to check, such as 2 x 12.5 + 1 x 20 = 45.
Imports ControlConsumoLib

' Sales jobs: a shift with a table's account paid in full, and a client's debt paid in part.
Public Class VentasTests
    Private Shared Function Unico(prefijo As String) As String
        ' Ten hex characters of a new GUID follow the prefix and a space, which
        ' ClienteSeBuscaPorParteDelNombre relies on.
        Return prefijo & " " & Guid.NewGuid.ToString("N").Substring(0, 10)
    End Function

    Private Shared Function Insertar(valores As String, tabla As String, ParamArray datos() As Object) As Integer
        Dim id As Integer, err As String = ""
        Dim p As New Dictionary(Of String, Object)
        For i As Integer = 0 To datos.Length - 1
            p.Add("@d" & i, datos(i))
        Next
        BD.ConsultaInsertar3(valores, tabla, id, err, p)
        Assert.True(id > 0, err)
        Return id
    End Function

    Private Shared Function NuevoProducto(precio As Double) As Integer
        Return Insertar("@d0,@d1,1,0", "Productos(Nombre,Precio,Habilitado,borrado)", Unico("Plato"), precio)
    End Function

    ' An item as the order forms save it: unpaid, owed, on the account of visitaID.
    Private Shared Function Pedir(visitaID As Integer, productoID As Integer, cantidad As Double, precio As Double, clienteID As Integer) As Integer
        Dim ctlDet As New ctlDetalleCuenta
        ' The ID is reset to 0 before Save1, and the new line's ID is read back through GetID.
        ctlDet.SetID(0)
        ' The owed amount is cantidad * precio, so 2 x 12.5 = 25.
        ctlDet.Save1(cantidad, Now, visitaID, productoID, precio, 0, cantidad * precio, False, 1, False, "", False, 1, 1, "", clienteID, False, 0, 1, 0, 1, False, 0, 0)
        Assert.True(ctlDet.GetID > 0)
        Return ctlDet.GetID
    End Function

    Private Shared Function SumaDebe(dt As DataTable) As Double
        ' CDbl throws if any Debe is DBNull.
        Return dt.AsEnumerable().Sum(Function(r) CDbl(r("Debe")))
    End Function

    <Fact>
    Public Sub TurnoConCuentaDeMesaPagadaSeCierraConSusTotales()
        Dim turno As New clsTurnos
        ' Closes any shift left open, so Iniciar starts a fresh one that this test's close
        ' accounts for.
        If turno.getInfoTurnoActual() Then turno.Finalizar1(Now, "", 0, 0)
        Dim hayProgramados As Boolean
        ' Starts with 100 Bs and 5 dollars, one second in the past, so payments made now fall
        ' after fechaIni.
        turno.Iniciar(1, Now.AddSeconds(-1), 100, 5, True, hayProgramados)
        Dim abierto As New clsTurnos
        Dim fechaIni As Date, montoBs, montoDol As Double, personal As Integer
        Assert.True(abierto.getInfoTurnoActual(fechaIni, montoBs, montoDol, personal))
        Assert.Equal(turno.TurnoID, abierto.TurnoID)
        Assert.Equal(100.0, montoBs)

        ' The table's account with two products, 2 x 12.5 and 1 x 20.
        Dim mesaID As Integer = Insertar("@d0,@d0", "Mesas(Nombre,Codigo)", Unico("M"))
        Dim ctlVis As New ctlVisitas
        ctlVis.SetID(0)
        ctlVis.Save(Now, mesaID, 0, 0, 0, "", 1)
        Pedir(ctlVis.GetID, NuevoProducto(12.5), 2, 12.5, 0)
        Pedir(ctlVis.GetID, NuevoProducto(20), 1, 20, 0)
        Dim otra As New ctlVisitas
        ' Finds the table's active visit, which must be the one just saved.
        otra.ToLoadLastVisitaActivaByMesaID(mesaID)
        Assert.Equal(ctlVis.GetID, otra.GetID)
        Dim ctlDet As New ctlDetalleCuenta
        Assert.Equal(45.0, SumaDebe(ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)))

        ' Paid in full in cash at this till, and the table is freed.
        Dim caja As String = Unico("Caja")
        ' The full 45 is paid on account 1 at the unique till, so only this test's payments are
        ' counted later.
        Assert.True(ctlDet.PagoTotalCuentaVisita2(ctlVis.GetID, 45, 1, 0, 0, 1, False, caja, 0))
        ' Freeing the table leaves no unpaid lines and no active visit; GetID then reads 0.
        Assert.True(ctlVis.Ocupar1(False))
        Assert.Equal(0, ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID).Rows.Count)
        otra.ToLoadLastVisitaActivaByMesaID(mesaID)
        Assert.Equal(0, otra.GetID)

        ' The close counts what the till collected on cash since the shift opened.
        Dim pagos As New clsPagos With {._MaquinaPago = caja}
        ' The 45 appears on account 1 and nothing on account 3.
        Dim cobrado As Double = pagos.DevolverEntreFechasPorMaquinaPorcuentaID1(fechaIni, Now, 1)
        Assert.Equal(45.0, cobrado)
        Assert.Equal(0.0, pagos.DevolverEntreFechasPorMaquinaPorcuentaID1(fechaIni, Now, 3))
        ' Closes with 100 + 45 = 145 Bs, which getultimaInfo later returns as finBs.
        Assert.True(abierto.Finalizar1(Now, "cierre", montoBs + cobrado, montoDol))
        Assert.False(New clsTurnos().getInfoTurnoActual())
        Dim ini, fin As Date, mesero As String = "", resumido As String = ""
        Dim iniBs, iniDol, finDol, actualDol As Double
        abierto.returnFechasXturno(ini, fin, mesero, resumido, iniBs, iniDol, finDol, actualDol)
        Assert.Equal(100.0, iniBs)
        Assert.Equal(5.0, finDol)
        Dim ultimo As New clsTurnos
        Dim cierre As Date, finBs, quedanDol As Double, quien As Integer
        Assert.True(ultimo.getultimaInfo(cierre, finBs, quedanDol, quien))
        Assert.Equal(turno.TurnoID, ultimo.TurnoID)
        Assert.Equal(145.0, finBs)
    End Sub

    <Fact>
    Public Sub DeudaDeClienteSePagaEnParte()
        Dim ctlCli As New ctlClientes
        ctlCli.Save(Unico("Ana"), "Rios", "7000000", False, "", "", "", "", Today, 0, 0, 0, False, True, "", "", 1000, "", 1)
        Dim clienteID As Integer = ctlCli.GetID
        Assert.True(clienteID > 0)

        ' A take-away sale left on the client's account.
        Dim ctlVis As New ctlVisitas
        ctlVis.Save(Now, 0, 0, 1, 0, "", 1)
        ' The visit is tied to the client, and Pedir also receives clienteID, so the 30 shows as
        ' the client's debt.
        ctlVis.responsabilizar(clienteID)
        Pedir(ctlVis.GetID, NuevoProducto(30), 1, 30, clienteID)
        Dim ctlDet As New ctlDetalleCuenta
        Assert.True(ctlDet.ClienteTieneDeuda(clienteID))
        Assert.Equal(30.0, ctlCli.ToReturnDeudaCliente(clienteID))

        ' The partial payment form: 10 of the 30 on the card account.
        Dim dt As DataTable = ctlDet.ToReturnDetalleCuentaFromClienteWithChangeDeuda(clienteID)
        Assert.Equal(1, dt.Rows.Count)
        Dim fila As DataRow = dt.Rows(0)
        Dim pagos As New clsPagos
        ' The group ID is read before the payment exists and passed to Insertar.
        Dim agrupar As Integer = pagos.getMaxAgruparPagoID()
        Dim dPago As New ctlDetalleCuenta
        dPago.SetID(fila("ID"))
        ' The new paid and owed amounts are passed in. With HabiaPagado 0 and Debe 30 they become
        ' 10 and 20.
        dPago.PagoParcialCuenta(CDbl(fila("HabiaPagado")) + 10, CDbl(fila("Debe")) - 10, False, "")
        ' Account 3 with a card number; ToReturnPagoCuentas later reports this account and the 10.
        Dim pagomio As New clsPagos With {._DetalleCuentaID = fila("ID"), ._Fecha = Now, ._MaquinaPago = Unico("Caja"), ._MontoBs = 10, ._cuentaID = 3, ._nroTarjeta = "1234" & "00000000" & "5678"}
        Assert.True(pagomio.Insertar(agrupar, 1) > 0)

        Assert.Equal(20.0, ctlDet.ToReturnTotalDeudaCliente(clienteID))
        Dim cuentas As DataTable = ctlDet.DevolverCuentaCliente(clienteID)
        Assert.Equal(ctlVis.GetID, CInt(cuentas.Rows(0)("Cuenta")))
        Assert.Equal(20.0, CDbl(cuentas.Rows(0)("Debe")))
        Dim porCuenta As DataTable = ctlDet.ToReturnPagoCuentas(ctlVis.GetID)
        Assert.Equal(3, CInt(porCuenta.Rows(0)("CuentaID")))
        Assert.Equal(10.0, CDbl(porCuenta.Rows(0)("Monto")))
        ' Reloading the row shows the partial payment stored: HabiaPagado is 10.
        Dim sigue As DataRow = ctlDet.ToReturnDetalleCuentaFromClienteWithChangeDeuda(clienteID).Rows(0)
        Assert.Equal(10.0, CDbl(sigue("HabiaPagado")))
    End Sub
    ' Customers (job 32): the search window finds a customer by part of the name in any letter case,
    ' as the SQL Server collation did.
    <Fact>
    Public Sub ClienteSeBuscaPorParteDelNombre()
        Dim nombre As String = Unico("Beatriz")
        Dim ctlCli As New ctlClientes
        ctlCli.Save(nombre, "Vaca", "7000001", False, "", "", "", "", Today, 0, 0, 0, False, True, "", "", 0, "", 1)
        ' "Beatriz " is eight characters, so Substring(9) keeps the last nine characters of the
        ' suffix. Upper-casing it and sending "vaca" for "Vaca" means the search must match part
        ' of the name and ignore case.
        Dim hallados As DataTable = ctlCli.BuscarClientes("", nombre.Substring(9).ToUpper, "vaca", "")
        ' Single also fails if the search returns more than one row.
        Assert.Equal(ctlCli.GetID, CInt(hallados.Rows.Cast(Of DataRow).Single()("ID")))
    End Sub

    ' The exchange rate (job 31): the rate in use is the last one saved.
    <Fact>
    Public Sub TipoDeCambioEsElUltimoGuardado()
        Dim tc As New clsTipoCambio
        tc.guardar(6.96)
        tc.guardar(7.05)
        ' The later of two saved rates wins.
        Assert.Equal(7.05, tc.returnTipoCambio)
    End Sub

    <Fact>
    Public Sub ItemBorradoDejaDeDeberseYQuedaRegistrado()
        Dim ctlVis As New ctlVisitas
        ctlVis.Save(Now, 0, 0, 1, 0, "", 1)
        Dim queda As Integer = Pedir(ctlVis.GetID, NuevoProducto(8), 1, 8, 0)
        Dim borrar As Integer = Pedir(ctlVis.GetID, NuevoProducto(15), 2, 15, 0)

        ' The order form's delete: the item (its ID set) with why.
        Dim ctlDet As New ctlDetalleCuenta
        ctlDet.SetID(borrar)
        ' Deletes both units of the 15 item with a reason. Borrados then records 2 x 15 = 30.
        ctlDet.Eliminar1(2, 0, "Cliente cambio de pedido", True)

        Dim faltante As DataTable = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
        Assert.Equal(1, faltante.Rows.Count)
        Assert.Equal(queda, CInt(faltante.Rows(0)("ID")))
        ' Only the kept 8 item counts in the visit total.
        Assert.Equal(8.0, ctlDet.ReturnMontoTotalVisita(ctlVis.GetID))
        Dim borrado As DataTable = BD.ConsultaVer("SELECT Cantidad, Monto, Motivo FROM Borrados WHERE DetalleCuentaID=" & borrar)
        Assert.Equal(30.0, CDbl(borrado.Rows(0)("Monto")))
        Assert.Equal("Cliente cambio de pedido", borrado.Rows(0)("Motivo"))
    End Sub
End Class
