' The items of the accounts (DetalleCuenta): ordering, paying, debts, discounts, service charge,
' and the lists the order, payment, invoice and report forms show.
Public Class ctlDetalleCuenta
    ''' <summary>
    ''' This is the item that the single-row methods act on: PagoParcialCuenta, Eliminar1,
    ''' cambiarCantidad, restar1ytraspasar1, the traspasar methods and BorrandoTemporal. Save1
    ''' inserts only while it is 0, and expects the insert to fill it with the new row.
    ''' </summary>
    Private ID As Integer
    ''' <summary>
    ''' Save1 uses this as the item's comment when its observaciones argument is empty.
    ''' </summary>
    Private Comentarios As String = ""
    ' Discount (percent) the kiosk applies to the items it saves.
    Public _Desc As Double

    ''' <summary>
    ''' Leer uses this column list. Total is computed as Pago + Debe, so it is the item's value
    ''' after any discount, not Cantidad × PrecioUnit. Impresora is '' when the product's type has
    ''' no printer.
    ''' </summary>
    Private Const Campos As String = "DetalleCuenta.ID, DetalleCuenta.VisitaID, DetalleCuenta.ProductoID, Productos.Nombre AS Producto, DetalleCuenta.Cantidad, DetalleCuenta.PrecioUnit AS Precio, DetalleCuenta.Pago + DetalleCuenta.Debe AS Total, DetalleCuenta.Pago, DetalleCuenta.Debe, DetalleCuenta.Cerrada, COALESCE(DetalleCuenta.Comentarios, '') AS Comentarios, DetalleCuenta.Hora, DetalleCuenta.MeseroID, DetalleCuenta.Orden, COALESCE(Impresoras.Nombre, '') AS Impresora"
    ''' <summary>
    ''' The INNER JOIN drops items whose product is missing from Productos. The LEFT JOINs keep
    ''' items whose product has no type, or whose type has no printer.
    ''' </summary>
    Private Const Tablas As String = "((DetalleCuenta INNER JOIN Productos ON Productos.ID = DetalleCuenta.ProductoID) LEFT JOIN TiposProductos ON TiposProductos.TipoProductoID = Productos.TipoProductoID) LEFT JOIN Impresoras ON Impresoras.ImpresoraID = TiposProductos.ImpresoraID"
    ''' <summary>
    ''' This is the ProductoID of the service-charge item that recalcularElServicio keeps in each
    ''' account.
    ''' </summary>
    Private Const ProductoServicio As Integer = 1

    Public Function GetID() As Integer
        Return ID
    End Function
    Public Sub SetID(ByVal valor As Object)
        ' A null value becomes 0, which also readies Save1 for a new insert.
        ID = VariableGeneral.NZ(valor, 0)
    End Sub
    Public Sub SetComentarios(ByVal valor As Object)
        ' A null value becomes an empty string, so Save1 then stores an empty comment.
        Comentarios = VariableGeneral.NZ(valor, "")
    End Sub

    Private Function Leer(where As String, orden As String, ParamArray valores() As Object) As DataTable
        Return BD.ConsultaVer("SELECT " & Campos & " FROM " & Tablas & " WHERE DetalleCuenta.Borrada=0 AND " & where & If(orden = "", "", " ORDER BY " & orden), Prm(valores))
    End Function

    ' Saves one item of an account. With a payment (pago > 0) it is recorded in Pagos on cuentaID,
    ' or on the client's advance when conAnticipo; with manejarStock the product's stock goes down.
    Public Sub Save1(ByRef cantidad As Double, fecha As Date, visitaID As Integer, productoID As Integer, precioUnit As Double, pago As Double, debe As Double,
                     cerrada As Boolean, meseroID As Integer, manejarStock As Boolean, productosCombo As String, pedidoEspera As Boolean, cuentaID As Integer,
                     tomoPedidoMeseroID As Integer, observaciones As String, clienteID As Object, conAnticipo As Boolean, transaccionID As Integer, nroOrden As Integer,
                     descuento As Double, almacenID As Object, paraLlevar As Boolean, agruparPagoID As Integer, nroTarjeta As Object)
        ' Save1 only adds new items and does nothing while ID is set, so callers must call
        ' SetID(0) before each new item.
        If ID > 0 Then Exit Sub
        ' The discount is applied before the insert, so both the stored amounts and any payment
        ' are reduced. For example, _Desc 10 turns pago 50 into 45 and debe 20 into 18, rounded to
        ' 2 decimals. The descuento argument is stored as given.
        If _Desc > 0 Then
            pago = Math.Round(pago * (1 - _Desc / 100), 2)
            debe = Math.Round(debe * (1 - _Desc / 100), 2)
        End If
        ' An explicit observation overrides the one set with SetComentarios.
        Dim obs As String = If(observaciones <> "", observaciones, Comentarios)
        ' Borrada is written as a literal 0, so @p8 is MeseroID and the numbering goes on from
        ' there. PC stores this machine's name, which ToReturnDetalleCuentaFromVisitaIDparaBorrar1
        ' later filters on.
        BD.ConsultaInsertar3("@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,0,@p8,@p9,@p10,@p11,@p12,@p13,@p14",
                             "DetalleCuenta(VisitaID,ProductoID,Cantidad,Hora,PrecioUnit,Pago,Debe,Cerrada,Borrada,MeseroID,TomoPedidoMeseroID,Comentarios,PC,Orden,AlmacenID,Descuento)", ID, "",
                             Prm(visitaID, productoID, cantidad, fecha, precioUnit, pago, debe, Bit(cerrada), VariableGeneral.NZ(meseroID, 0), tomoPedidoMeseroID, obs, My.Computer.Name, nroOrden, CInt(VariableGeneral.NZ(almacenID, 0)), descuento))
        ' ID was 0 going into the insert, so if it is still 0 here no row was created, and
        ' payments, stock and combos are all skipped.
        If ID = 0 Then Exit Sub
        If CInt(VariableGeneral.NZ(clienteID, 0)) > 0 Then
            ' The client is set only when the visit has none yet; an account that already has a
            ' client keeps it.
            BD.ConsultWithOutAlerts("UPDATE Visitas SET ClienteID=@p0 WHERE ID=@p1 AND COALESCE(ClienteID,0)=0", Prm(CInt(clienteID), visitaID))
        End If
        ' A payment row is written only when pago > 0; an item that is only owed writes nothing to
        ' Pagos.
        If pago > 0 Then
            Dim p As New clsPagos With {._DetalleCuentaID = ID, ._Fecha = fecha, ._MaquinaPago = My.Computer.Name, ._MontoBs = pago, ._cuentaID = cuentaID,
                                        ._nroTarjeta = VariableGeneral.NZ(nroTarjeta, "").ToString, ._transaccionId = transaccionID}
            ' The client's advance is used first. For example, with pago 100 and 30 left in
            ' advances, 30 is recorded on account 4 (Anticipos) and 70 on cuentaID. When the
            ' advances cover all of it, p's amount drops to 0 and the guard below skips it.
            If conAnticipo AndAlso CInt(VariableGeneral.NZ(clienteID, 0)) > 0 Then
                Dim usado As Double = UsarAnticipo(CInt(clienteID), pago)
                If usado > 0 Then
                    Dim resto As New clsPagos With {._DetalleCuentaID = ID, ._Fecha = fecha, ._MaquinaPago = My.Computer.Name, ._MontoBs = usado, ._cuentaID = 4}
                    resto.Insertar(agruparPagoID, tomoPedidoMeseroID)
                    p._MontoBs = pago - usado
                End If
            End If
            If p._MontoBs > 0 Then p.Insertar(agruparPagoID, tomoPedidoMeseroID)
        End If
        If manejarStock Then
            ' COALESCE counts a null stock as 0, so selling a product with no stock recorded
            ' leaves a negative number rather than null.
            BD.ConsultWithOutAlerts("UPDATE Productos SET stock = COALESCE(stock,0) - @p0 WHERE ID=@p1", Prm(cantidad, productoID))
        End If
        If productosCombo <> "" Then
            ' productosCombo is a comma-separated list of product IDs. Parts that are not integers
            ' are skipped. Each valid part is saved against this item with quantity 1 and price 0.
            For Each parte As String In productosCombo.Split(","c)
                Dim comboID As Integer
                If Integer.TryParse(parte.Trim, comboID) Then
                    BD.ConsultWithOutAlerts("INSERT INTO ProductosCombos(DetalleCuentaID,ProductoID,Cant,PrecioUni) VALUES (@p0,@p1,1,0)", Prm(ID, comboID))
                End If
            Next
        End If
    End Sub

    ' Takes up to monto from the client's advances, oldest first, for this item; returns what it took.
    Private Function UsarAnticipo(clienteID As Integer, monto As Double) As Double
        Dim ant As New ctlAnticipos
        Dim usado As Double = 0
        ' Each pass takes the smaller of what the advance returned still has and what is still
        ' needed. For example, with monto 50 and advances of 30 and 40, it takes 30 and then 20.
        ' The loop ends only once ReducirAnticipo has lowered the balance that
        ' DevolverMontoRestante reports, or once monto is covered.
        Do While monto - usado > 0
            Dim restante As Double = 0
            Dim anticipoID As Integer = ant.DevolverMontoRestante(clienteID, restante)
            If restante <= 0 Then Exit Do
            Dim parte As Double = Math.Min(restante, monto - usado)
            ant.ReducirAnticipo(clienteID, parte)
            ' This links each part taken to the new item (ID) and to the advance it came from, so
            ' ID must already hold the new row.
            Dim ac As New clsAnticiposCuentas With {._AnticipoID = anticipoID, ._Monto = parte, ._DetalleCuentaID = ID}
            ac.Insertar()
            usado += parte
        Loop
        Return usado
    End Function

    ' Pays every item still owed in the account on one cash account (cuentaID); the account's
    ' client is set when given.
    Public Function PagoTotalCuentaVisita2(visitaID As Integer, monto As Double, cuentaID As Integer, clienteID As Object, transaccionID As Integer, meseroID As Integer,
                                           conAnticipo As Boolean, pc As String, nroTarjeta As Object) As Boolean
        ' The condition Debe <> 0 also picks up items with a negative debt, and those are paid the
        ' same way.
        Dim pendientes As DataTable = BD.ConsultaVer("SELECT ID, Debe FROM DetalleCuenta WHERE VisitaID=@p0 AND Borrada=0 AND Debe <> 0", Prm(visitaID))
        Dim pagos As New clsPagos
        ' Every payment written by this call shares one AgruparPagoID, so invoicing by payment
        ' group finds these items together.
        Dim agrupar As Integer = pagos.getMaxAgruparPagoID()
        If CInt(VariableGeneral.NZ(clienteID, 0)) > 0 Then
            ' Unlike Save1, this overwrites any client the visit already has.
            BD.ConsultWithOutAlerts("UPDATE Visitas SET ClienteID=@p0 WHERE ID=@p1", Prm(CInt(clienteID), visitaID))
        End If
        For Each r As DataRow In pendientes.Rows
            ' Each item is closed by moving its Debe into Pago. If any update or insert fails, the
            ' method returns False at once, and the items already handled stay paid.
            If BD.ConsultWithOutAlerts("UPDATE DetalleCuenta SET Pago = Pago + Debe, Debe = 0, Cerrada = 1 WHERE ID=@p0", Prm(r("ID"))) = 0 Then Return False
            ' MontoBs is the Debe read before the update, so the payment equals what the item
            ' owed.
            Dim p As New clsPagos With {._DetalleCuentaID = r("ID"), ._Fecha = Now, ._MaquinaPago = pc, ._MontoBs = r("Debe"), ._cuentaID = cuentaID,
                                        ._nroTarjeta = VariableGeneral.NZ(nroTarjeta, "").ToString, ._transaccionId = transaccionID}
            If p.Insertar(agrupar, meseroID) = 0 Then Return False
        Next
        ' Once every debt is paid, this closes all remaining non-deleted items of the visit,
        ' including those that owed nothing.
        BD.ConsultWithOutAlerts("UPDATE DetalleCuenta SET Cerrada = 1 WHERE VisitaID=@p0 AND Borrada=0", Prm(visitaID))
        Return True
    End Function

    ' Writes what an item has paid and still owes (partial payment).
    Public Sub PagoParcialCuenta(pago As Double, debe As Double, cerrada As Boolean, Optional comentarios As String = "")
        ' Pago and Debe are replaced, not added to, so the caller passes the item's totals. The
        ' item closes when asked or when debe is 0: pago 30 with debe 0 closes it even if cerrada
        ' is False.
        BD.ConsultWithOutAlerts("UPDATE DetalleCuenta SET Pago=@p0, Debe=@p1, Cerrada=@p2, Comentarios=@p3 WHERE ID=@p4",
                                Prm(pago, debe, Bit(cerrada OrElse debe = 0), comentarios, ID))
    End Sub

    ' Removes the item (ID): it is marked deleted and the removal is kept in Borrados.
    Public Sub Eliminar1(cantidad As Double, productoID As Integer, motivo As String, paraLlevar As Boolean)
        ' The price is read before the item is marked deleted. A missing item gives 0, so 0 is
        ' logged as the amount.
        Dim precio As Double = VariableGeneral.NZ(Valor1("PrecioUnit", ID), 0)
        BD.ConsultWithOutAlerts("UPDATE DetalleCuenta SET Borrada=1 WHERE ID=@p0", Prm(ID))
        Dim b As New ctlBorrados
        b.SetBorradoID(0)
        ' The logged amount is the caller's cantidad × the stored unit price: 2 × 15 gives 30.
        b.GuardarBorrados(Now, ID, cantidad * precio, cantidad, motivo)
    End Sub

    ' Changes the quantity of the item (ID) and keeps why.
    Public Sub cambiarCantidad(productoID As Integer, cantidadAnterior As Double, motivo As String, nuevaCantidad As Double, paraLlevar As Boolean)
        ' Debe is recomputed from the unit price, with @p0 used twice. For example, PrecioUnit 20,
        ' a new quantity of 3 and Pago 20 give Debe 40.
        BD.ConsultWithOutAlerts("UPDATE DetalleCuenta SET Cantidad=@p0, Debe = PrecioUnit * @p0 - Pago WHERE ID=@p1", Prm(nuevaCantidad, ID))
        ' Only reductions are logged in Borrados, at the value of the units removed: going from 5
        ' to 3 at 20 logs 2 units worth 40.
        If nuevaCantidad < cantidadAnterior Then
            Dim b As New ctlBorrados
            b.SetBorradoID(0)
            b.GuardarBorrados(Now, ID, (cantidadAnterior - nuevaCantidad) * VariableGeneral.NZ(Valor1("PrecioUnit", ID), 0), cantidadAnterior - nuevaCantidad, motivo)
        End If
    End Sub

    ' Sets the service charge item (product 1) of the account to its percentage of the rest, or
    ' removes it; agregado = the change, acumulado = the new charge.
    Public Sub recalcularElServicio(visitaID As Integer, conServicio As Boolean, ByRef agregado As Double, ByRef acumulado As Double)
        ' When the global percentage is 0 or less, 10 percent is used.
        Dim pct As Double = If(VariableGeneral.gProductoServicioPorcentaje > 0, VariableGeneral.gProductoServicioPorcentaje, 10)
        ' The base leaves out the service item itself, so the charge is never computed on itself.
        ' An account with no other items gives a null sum, which becomes 0.
        Dim base As Double = VariableGeneral.NZ(BD.ConsultaVer("SELECT sum(Pago + Debe) FROM DetalleCuenta WHERE VisitaID=@p0 AND Borrada=0 AND ProductoID<>@p1", Prm(visitaID, ProductoServicio)).Rows(0)(0), 0)
        Dim actual As DataTable = BD.ConsultaVer("SELECT ID, Pago, Debe FROM DetalleCuenta WHERE VisitaID=@p0 AND Borrada=0 AND ProductoID=@p1", Prm(visitaID, ProductoServicio))
        Dim anterior As Double = 0
        For Each r As DataRow In actual.Rows
            ' This sums every service row in case the account holds more than one.
            anterior += r("Pago") + r("Debe")
        Next
        ' For example, a base of 235.50 at 10 percent gives 23.55, and with 20 charged before,
        ' agregado is 3.55. When conServicio is False the charge is 0, and agregado is minus the
        ' previous charge.
        acumulado = If(conServicio, Math.Round(base * pct / 100, 2), 0)
        agregado = acumulado - anterior
        If actual.Rows.Count > 0 Then
            Dim pagado As Double = actual.Rows(0)("Pago")
            ' The service row is deleted only when no charge is wanted and nothing was paid on it.
            ' A paid row is kept and updated instead. Only the first row's payment is checked, and
            ' all service rows of the visit are deleted.
            If acumulado = 0 And pagado = 0 Then
                BD.ConsultWithOutAlerts("UPDATE DetalleCuenta SET Borrada=1 WHERE VisitaID=@p0 AND ProductoID=@p1", Prm(visitaID, ProductoServicio))
            Else
                ' The price holds the whole charge at quantity 1, and Debe never goes below 0.
                ' With acumulado 23.55 and 20 paid, Debe is 3.55 and the item stays open; with 25
                ' paid, Debe is 0 and the item is closed.
                BD.ConsultWithOutAlerts("UPDATE DetalleCuenta SET PrecioUnit=@p0, Debe=@p1, Cerrada=@p2 WHERE ID=@p3",
                                        Prm(acumulado, Math.Max(acumulado - pagado, 0), Bit(acumulado <= pagado), actual.Rows(0)("ID")))
            End If
        ElseIf acumulado > 0 Then
            ' The new service item has quantity 1 and is fully owed; @p3 fills both PrecioUnit and
            ' Debe.
            BD.ConsultWithOutAlerts("INSERT INTO DetalleCuenta(VisitaID,ProductoID,Cantidad,Hora,PrecioUnit,Pago,Debe,Cerrada,Borrada,PC) VALUES (@p0,@p1,1,@p2,@p3,0,@p3,0,0,@p4)",
                                    Prm(visitaID, ProductoServicio, Now, acumulado, My.Computer.Name))
        End If
    End Sub

    ' Applies a discount (percent) to what the account still owes.
    Public Sub AplicarDescuento(visitaID As Integer, porcentaje As Double)
        ' Debe is recomputed from the full price rather than the current Debe, so applying it
        ' again does not compound. For example, PrecioUnit 50, quantity 2, 10 percent and Pago 30
        ' give 90 − 30 = 60. Items with nothing owed keep their amounts and get no Descuento.
        BD.ConsultWithOutAlerts("UPDATE DetalleCuenta SET Debe = round(CAST(PrecioUnit * Cantidad * (1 - @p0 / 100.0) - Pago AS numeric), 2), Descuento = @p0 WHERE VisitaID=@p1 AND Borrada=0 AND Debe > 0",
                                Prm(porcentaje, visitaID))
    End Sub
    Public Function TieneDescuento(visitaID As Integer) As Boolean
        ' Returns true when at least one non-deleted item has a positive Descuento.
        Return BD.ConsultaVer("SELECT count(*) FROM DetalleCuenta WHERE VisitaID=@p0 AND Borrada=0 AND COALESCE(Descuento,0) > 0", Prm(visitaID)).Rows(0)(0) > 0
    End Function

    ' What the account still owes / all of it / per paid item.
    Public Function ToReturnCuentaDeudaFaltanteFromVisita(visitaID As Integer) As DataTable
        ' The condition Debe <> 0 also returns items with a negative Debe.
        Return Leer("DetalleCuenta.VisitaID=@p0 AND DetalleCuenta.Debe <> 0", "DetalleCuenta.ID", visitaID)
    End Function
    Public Function ToReturnCuentaDeudaFaltanteFromVisitaCuenta(visitaID As Integer) As DataTable
        Return ToReturnCuentaDeudaFaltanteFromVisita(visitaID)
    End Function
    Public Function ToReturnCuentaDeudaTotalFromVisita(visitaID As Integer) As DataTable
        Return Leer("DetalleCuenta.VisitaID=@p0", "DetalleCuenta.ID", visitaID)
    End Function
    Public Function ToReturnDetalleCuentaFromVisita(visitaID As Integer) As DataTable
        ' Runs the same query as ToReturnCuentaDeudaTotalFromVisita.
        Return Leer("DetalleCuenta.VisitaID=@p0", "DetalleCuenta.ID", visitaID)
    End Function
    Public Function ToReturnDeudaFaltanteFromVisitaParaAndroid(visitaID As Integer, soloDeuda As Boolean) As DataTable
        Return Leer("DetalleCuenta.VisitaID=@p0" & If(soloDeuda, " AND DetalleCuenta.Debe <> 0", ""), "DetalleCuenta.ID", visitaID)
    End Function
    Public Function ToReturnPedidoCompleto(visitaID As Integer) As DataTable
        ' Items are sorted by order round (Orden) first, then in insertion order.
        Return Leer("DetalleCuenta.VisitaID=@p0", "DetalleCuenta.Orden, DetalleCuenta.ID", visitaID)
    End Function
    Public Function DevolverPedidoTotal(visitaID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT DetalleCuenta.ProductoID, Productos.Nombre AS Producto, sum(DetalleCuenta.Cantidad) AS Cantidad, sum(DetalleCuenta.Pago) AS Pago, sum(DetalleCuenta.Debe) AS Debe FROM DetalleCuenta INNER JOIN Productos ON Productos.ID = DetalleCuenta.ProductoID WHERE DetalleCuenta.VisitaID=@p0 AND DetalleCuenta.Borrada=0 GROUP BY DetalleCuenta.ProductoID, Productos.Nombre",
                              Prm(visitaID))
    End Function
    Public Function ToReturnCovers(visitaID As Integer) As DataTable
        ' This matches 'COVER' anywhere in the product name. No ORDER BY is given.
        Return Leer("DetalleCuenta.VisitaID=@p0 AND Productos.Nombre LIKE '%COVER%'", "", visitaID)
    End Function

    ' Items of an account or of a client's debts for the partial payment form: HabiaPagado is what
    ' was paid before, Pago what is being paid now, Change1 marks edited rows.
    Private Function ParaPagar(where As String, valor As Integer) As DataTable
        ' HabiaPagado is the stored Pago. The Pago column starts at 0, as a float, so the form can
        ' enter new amounts into it. Joining Visitas is what lets the client filter work.
        Return BD.ConsultaVer("SELECT DetalleCuenta.ID, DetalleCuenta.VisitaID, DetalleCuenta.ProductoID, DetalleCuenta.Hora, Productos.Nombre AS Producto, DetalleCuenta.Cantidad, DetalleCuenta.PrecioUnit AS Precio, DetalleCuenta.Pago + DetalleCuenta.Debe AS Total, DetalleCuenta.Pago AS HabiaPagado, CAST(0 AS float) AS Pago, DetalleCuenta.Debe, DetalleCuenta.Cerrada, COALESCE(DetalleCuenta.Comentarios, '') AS Comentarios, 0 AS Change1 FROM (DetalleCuenta INNER JOIN Productos ON Productos.ID = DetalleCuenta.ProductoID) INNER JOIN Visitas ON Visitas.ID = DetalleCuenta.VisitaID WHERE DetalleCuenta.Borrada=0 AND " & where & " ORDER BY DetalleCuenta.VisitaID, DetalleCuenta.ID",
                              Prm(valor))
    End Function
    Public Function ToReturnDetalleCuentaFromVisitaID(visitaID As Integer) As DataTable
        Return ParaPagar("DetalleCuenta.VisitaID=@p0", visitaID)
    End Function
    Public Function ToReturnDetalleCuentaFromClienteWithChangeDeuda(clienteID As Integer) As DataTable
        ' This spans every visit of the client, listing only items with a positive debt.
        Return ParaPagar("Visitas.ClienteID=@p0 AND DetalleCuenta.Debe > 0", clienteID)
    End Function
    Public Function ToReturnDetalleCuentaFromVisitaIDparaBorrar1(visitaID As Integer, pc As String) As DataTable
        ' An empty pc returns items saved on any machine. pc is still passed as @p1 even when the
        ' condition does not use it.
        Return Leer("DetalleCuenta.VisitaID=@p0" & If(pc = "", "", " AND DetalleCuenta.PC=@p1"), "DetalleCuenta.ID", visitaID, pc)
    End Function
    Public Function ToReturnDetalleCuentaFromVisitaParaSepara(visitaID As Integer) As DataTable
        Return Leer("DetalleCuenta.VisitaID=@p0 AND DetalleCuenta.Debe > 0", "DetalleCuenta.ID", visitaID)
    End Function

    ' The accounts (visits) a client owes on.
    Public Function DevolverCuentaCliente(clienteID As Integer) As DataTable
        ' Only items with a positive debt count toward each visit's total, and the visits are
        ' sorted by date.
        Return BD.ConsultaVer("SELECT Visitas.ID AS Cuenta, Visitas.Fecha, sum(DetalleCuenta.Debe) AS Debe FROM Visitas INNER JOIN DetalleCuenta ON DetalleCuenta.VisitaID = Visitas.ID WHERE Visitas.ClienteID=@p0 AND DetalleCuenta.Borrada=0 AND DetalleCuenta.Debe > 0 GROUP BY Visitas.ID, Visitas.Fecha ORDER BY Visitas.Fecha",
                              Prm(clienteID))
    End Function
    Public Function ToReturnTotalDeudaCliente(clienteID As Integer) As Double
        ' Every non-deleted Debe is summed, negatives included, so credits offset debts. A client
        ' with no items gives 0.
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT sum(DetalleCuenta.Debe) FROM DetalleCuenta INNER JOIN Visitas ON Visitas.ID = DetalleCuenta.VisitaID WHERE Visitas.ClienteID=@p0 AND DetalleCuenta.Borrada=0", Prm(clienteID)).Rows(0)(0), 0)
    End Function
    Public Function ClienteTieneDeuda(clienteID As Integer) As Boolean
        Return ToReturnTotalDeudaCliente(clienteID) > 0
    End Function
    Public Function DevolverReporteDeudasClientes() As DataTable
        ' HAVING keeps only the clients whose net debt is positive.
        Return BD.ConsultaVer("SELECT Clientes.ID, Clientes.Nombre, Clientes.Apellidos, sum(DetalleCuenta.Debe) AS Deuda FROM (Clientes INNER JOIN Visitas ON Visitas.ClienteID = Clientes.ID) INNER JOIN DetalleCuenta ON DetalleCuenta.VisitaID = Visitas.ID WHERE DetalleCuenta.Borrada=0 GROUP BY Clientes.ID, Clientes.Nombre, Clientes.Apellidos HAVING sum(DetalleCuenta.Debe) > 0 ORDER BY Clientes.Nombre")
    End Function
    Public Function devolverPagosXClienteID(clienteID As Integer) As DataTable
        ' The LEFT JOIN keeps payments whose CuentaID has no row in Cuentas; their Cuenta is null.
        Return BD.ConsultaVer("SELECT Pagos.Fecha, Productos.Nombre AS Producto, Pagos.MontoBs, Cuentas.Nombre AS Cuenta FROM (((Pagos INNER JOIN DetalleCuenta ON DetalleCuenta.ID = Pagos.DetalleCuentaID) INNER JOIN Visitas ON Visitas.ID = DetalleCuenta.VisitaID) INNER JOIN Productos ON Productos.ID = DetalleCuenta.ProductoID) LEFT JOIN Cuentas ON Cuentas.CuentaID = Pagos.CuentaID WHERE Visitas.ClienteID=@p0 ORDER BY Pagos.Fecha DESC",
                              Prm(clienteID))
    End Function

    ' Payments of an account, per cash account.
    Public Function ToReturnPagoCuentas(visitaID As Integer) As DataTable
        ' The INNER JOIN leaves out payments whose CuentaID has no row in Cuentas.
        Return BD.ConsultaVer("SELECT Cuentas.CuentaID, Cuentas.Nombre AS Cuenta, sum(Pagos.MontoBs) AS Monto FROM (Pagos INNER JOIN DetalleCuenta ON DetalleCuenta.ID = Pagos.DetalleCuentaID) INNER JOIN Cuentas ON Cuentas.CuentaID = Pagos.CuentaID WHERE DetalleCuenta.VisitaID=@p0 GROUP BY Cuentas.CuentaID, Cuentas.Nombre",
                              Prm(visitaID))
    End Function
    Public Function DevolverTipoPago(visitaID As Integer) As DataTable
        Return ToReturnPagoCuentas(visitaID)
    End Function

    Public Function ReturnMontoTotalVisita(visitaID As Integer) As Double
        ' This is the account's total value, paid plus owed, with deleted items excluded.
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT sum(Pago + Debe) FROM DetalleCuenta WHERE VisitaID=@p0 AND Borrada=0", Prm(visitaID)).Rows(0)(0), 0)
    End Function
    Public Function getNroOrden(visitaID As Integer) As Integer
        ' This is the highest order round of the visit, counting deleted items too. A visit with
        ' no items gives 0.
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT max(Orden) FROM DetalleCuenta WHERE VisitaID=@p0", Prm(visitaID)).Rows(0)(0), 0)
    End Function
    Public Function DevolverObservacionesXvisitaID(visitaID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT ProductoID, Comentarios FROM DetalleCuenta WHERE VisitaID=@p0 AND Borrada=0 AND COALESCE(Comentarios,'') <> ''", Prm(visitaID))
    End Function
    Public Function ToReturnCombosVisita(visitaID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT ProductosCombos.DetalleCuentaID, ProductosCombos.ProductoID, Productos.Nombre AS Producto, ProductosCombos.Cant, ProductosCombos.PrecioUni FROM (ProductosCombos INNER JOIN DetalleCuenta ON DetalleCuenta.ID = ProductosCombos.DetalleCuentaID) INNER JOIN Productos ON Productos.ID = ProductosCombos.ProductoID WHERE DetalleCuenta.VisitaID=@p0 AND DetalleCuenta.Borrada=0",
                              Prm(visitaID))
    End Function
    Public Function getCombosYobservaciones(detalleCuentaID As Integer) As String
        Dim dt As DataTable = BD.ConsultaVer("SELECT Productos.Nombre FROM ProductosCombos INNER JOIN Productos ON Productos.ID = ProductosCombos.ProductoID WHERE ProductosCombos.DetalleCuentaID=@p0", Prm(detalleCuentaID))
        Dim obs As String = VariableGeneral.NZ(Valor1("Comentarios", detalleCuentaID), "")
        ' For example, combos "Papas" and "Soda" with the comment "sin hielo" give "Papas, Soda
        ' sin hielo". With no combos the result starts with a space: " sin hielo".
        Return String.Join(", ", dt.AsEnumerable().Select(Function(r) r(0).ToString)) & If(obs = "", "", " " & obs)
    End Function
    Private Function Valor1(campo As String, detalleID As Integer) As Object
        ' campo goes into the SQL as a column name. The result is Nothing for a missing row and
        ' DBNull for a null value, and callers handle both with NZ.
        Dim dt As DataTable = BD.ConsultaVer("SELECT " & campo & " FROM DetalleCuenta WHERE ID=@p0", Prm(detalleID))
        Return If(dt.Rows.Count > 0, dt.Rows(0)(0), Nothing)
    End Function
    Public Function HayAlgunaVentaPorProductoID(productoID As Integer) As Boolean
        ' Deleted items are counted too, so any product ever ordered returns True.
        Return BD.ConsultaVer("SELECT count(*) FROM DetalleCuenta WHERE ProductoID=@p0", Prm(productoID)).Rows(0)(0) > 0
    End Function

    ' Items for the invoice of an account (discount in Pago / Debe already applied).
    Public Function ToReturnCuentaTotalFromVisitaFacturacion(visitaID As Integer, agruparPagoID As Integer) As DataTable
        ' A positive group ID switches to only the items paid in that payment group.
        If agruparPagoID > 0 Then Return ToReturnCuentaTotalFromVisitaFacturacionPorAgruparPagoID(agruparPagoID, visitaID)
        ' Rows are grouped by product and unit price, so the same product sold at two prices gives
        ' two invoice lines.
        Return BD.ConsultaVer("SELECT DetalleCuenta.ProductoID, Productos.Nombre AS Producto, sum(DetalleCuenta.Cantidad) AS Cantidad, DetalleCuenta.PrecioUnit AS Precio, sum(DetalleCuenta.Pago) AS Pago, sum(DetalleCuenta.Debe) AS Debe FROM DetalleCuenta INNER JOIN Productos ON Productos.ID = DetalleCuenta.ProductoID WHERE DetalleCuenta.VisitaID=@p0 AND DetalleCuenta.Borrada=0 GROUP BY DetalleCuenta.ProductoID, Productos.Nombre, DetalleCuenta.PrecioUnit",
                              Prm(visitaID))
    End Function
    ' Items paid with one payment group (-1: the last group).
    Public Function ToReturnCuentaTotalFromVisitaFacturacionPorAgruparPagoID(agruparPagoID As Integer, visitaID As Integer) As DataTable
        ' A value of -1 becomes the highest AgruparPagoID across all of Pagos, not just this
        ' visit's payments.
        If agruparPagoID = -1 Then agruparPagoID = VariableGeneral.NZ(BD.ConsultaVer("SELECT max(AgruparPagoID) FROM Pagos").Rows(0)(0), 0)
        ' Pago is the sum of that group's payments and Debe is fixed at 0, so the invoice shows
        ' only what the group paid.
        Return BD.ConsultaVer("SELECT DetalleCuenta.ProductoID, Productos.Nombre AS Producto, sum(DetalleCuenta.Cantidad) AS Cantidad, DetalleCuenta.PrecioUnit AS Precio, sum(Pagos.MontoBs) AS Pago, CAST(0 AS float) AS Debe FROM (Pagos INNER JOIN DetalleCuenta ON DetalleCuenta.ID = Pagos.DetalleCuentaID) INNER JOIN Productos ON Productos.ID = DetalleCuenta.ProductoID WHERE Pagos.AgruparPagoID=@p0 GROUP BY DetalleCuenta.ProductoID, Productos.Nombre, DetalleCuenta.PrecioUnit",
                              Prm(agruparPagoID))
    End Function
    ' The invoice items of the products of one invoicing configuration and document sector.
    Public Function ToReturnCuentaTotalFromVisitaFacturacionYconfiguracion(visitaID As Integer, configuracionID As Integer, documentoSector As Integer) As DataTable
        ' Through COALESCE, a product with no type, or whose type has no configuration or sector,
        ' matches whatever configuration and sector are asked for. The sector is compared as text.
        Return BD.ConsultaVer("SELECT DetalleCuenta.ProductoID, Productos.Nombre AS Producto, sum(DetalleCuenta.Cantidad) AS Cantidad, DetalleCuenta.PrecioUnit AS Precio, sum(DetalleCuenta.Pago) AS Pago, sum(DetalleCuenta.Debe) AS Debe FROM (DetalleCuenta INNER JOIN Productos ON Productos.ID = DetalleCuenta.ProductoID) LEFT JOIN TiposProductos ON TiposProductos.TipoProductoID = Productos.TipoProductoID WHERE DetalleCuenta.VisitaID=@p0 AND DetalleCuenta.Borrada=0 AND COALESCE(TiposProductos.ConfiguracionId, @p1)=@p1 AND COALESCE(TiposProductos.DocumentoSector, @p2)=@p2 GROUP BY DetalleCuenta.ProductoID, Productos.Nombre, DetalleCuenta.PrecioUnit",
                              Prm(visitaID, configuracionID, documentoSector.ToString))
    End Function
    Public Function ReturnMontoTotalVisitaYconfiguracion(visitaID As Integer, configuracionID As Integer, documentoSector As Integer) As Double
        Dim dt As DataTable = ToReturnCuentaTotalFromVisitaFacturacionYconfiguracion(visitaID, configuracionID, documentoSector)
        ' Compute sums over the rows read above; an empty table gives null, which becomes 0.
        Return VariableGeneral.NZ(dt.Compute("Sum(Pago)+Sum(Debe)", ""), 0)
    End Function
    ' ICE (excise) of the invoice: the products carry none here.
    Public Function ReturnICEVisitaYconfiguracion1(visitaID As Integer, configuracionID As Integer, agruparPagoID As Integer, documentoSector As Integer) As Double
        Return 0
    End Function
    ' The invoicing configurations and document sectors the items of an account belong to.
    Public Function TieneDiferentesDosificacionesYsectores(visitaID As Integer) As DataTable
        ' Items with no type get the global configuration and sector '1', the same defaults the
        ' invoice queries fall back on.
        Return BD.ConsultaVer("SELECT DISTINCT COALESCE(TiposProductos.ConfiguracionId, @p1) AS ConfiguracionID, COALESCE(TiposProductos.DocumentoSector, '1') AS DocumentoSector FROM (DetalleCuenta INNER JOIN Productos ON Productos.ID = DetalleCuenta.ProductoID) LEFT JOIN TiposProductos ON TiposProductos.TipoProductoID = Productos.TipoProductoID WHERE DetalleCuenta.VisitaID=@p0 AND DetalleCuenta.Borrada=0",
                              Prm(visitaID, VariableGeneral.gConfiguracionID))
    End Function
    Public Function TieneDiferentesDosificacionesAgrupadorIDYsectores(agruparPagoID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT DISTINCT COALESCE(TiposProductos.ConfiguracionId, @p1) AS ConfiguracionID, COALESCE(TiposProductos.DocumentoSector, '1') AS DocumentoSector FROM ((Pagos INNER JOIN DetalleCuenta ON DetalleCuenta.ID = Pagos.DetalleCuentaID) INNER JOIN Productos ON Productos.ID = DetalleCuenta.ProductoID) LEFT JOIN TiposProductos ON TiposProductos.TipoProductoID = Productos.TipoProductoID WHERE Pagos.AgruparPagoID=@p0",
                              Prm(agruparPagoID, VariableGeneral.gConfiguracionID))
    End Function
    ' Items for the electronic invoice (SIN codes of each product).
    Public Function ToReturnCuentaTotalFromVisitaFacturacionXML(visitaID As Integer, esContingencia As Boolean, porAgrupador As Boolean, documentoSector As Integer) As DataTable
        ' The ICE, ManejaImei and ManejaSerie columns are constant 0s. Observacion is the largest
        ' comment among the grouped items.
        Return BD.ConsultaVer("SELECT DetalleCuenta.ProductoID, Productos.Nombre AS Producto, Productos.Codigo, Productos.CodigoSIN, Productos.ActividadSIN, Productos.unidadSIN AS Medida, COALESCE(Productos.CantidadML, 0) AS CantidadML, sum(DetalleCuenta.Cantidad) AS Cantidad, DetalleCuenta.PrecioUnit AS Precio, sum(DetalleCuenta.Pago) AS Pago, sum(DetalleCuenta.Debe) AS Debe, CAST(0 AS float) AS ICE_Fijo, CAST(0 AS float) AS ICE_porcentual, 0 AS ManejaImei, 0 AS ManejaSerie, max(COALESCE(DetalleCuenta.Comentarios, '')) AS Observacion FROM (DetalleCuenta INNER JOIN Productos ON Productos.ID = DetalleCuenta.ProductoID) LEFT JOIN TiposProductos ON TiposProductos.TipoProductoID = Productos.TipoProductoID WHERE DetalleCuenta.VisitaID=@p0 AND DetalleCuenta.Borrada=0 AND COALESCE(TiposProductos.DocumentoSector, @p1)=@p1 GROUP BY DetalleCuenta.ProductoID, Productos.Nombre, Productos.Codigo, Productos.CodigoSIN, Productos.ActividadSIN, Productos.unidadSIN, Productos.CantidadML, DetalleCuenta.PrecioUnit",
                              Prm(visitaID, documentoSector.ToString))
    End Function

    Private Shared Sub Llenar(ds As DataSet, tabla As String, dt As DataTable)
        ' The first call adds dt under the tabla name. Later calls merge their rows into it and
        ' add any new columns, so repeated calls pile up rows.
        If ds.Tables.Contains(tabla) Then ds.Tables(tabla).Merge(dt, False, MissingSchemaAction.Add) Else dt.TableName = tabla : ds.Tables.Add(dt)
    End Sub
    ' Report data sets (invoice, credit note, order and payment notes).
    Public Sub ReturnCuentaTotalFromVisitaFacturacionGrande(ds As DataSet, tabla As String, visitaID As Integer, agruparPagoID As Integer)
        Llenar(ds, tabla, ToReturnCuentaTotalFromVisitaFacturacion(visitaID, agruparPagoID))
    End Sub
    Public Sub ReturnCuentaTotalFromVisitaFacturacionGrandeElectronica(ds As DataSet, tabla As String, visitaID As Integer, documentoSector As Integer, agruparPagoID As Integer)
        ' A positive group ID gives the items paid in that group; otherwise the electronic-invoice
        ' rows for the given sector are used.
        Llenar(ds, tabla, If(agruparPagoID > 0, ToReturnCuentaTotalFromVisitaFacturacionPorAgruparPagoID(agruparPagoID, visitaID), ToReturnCuentaTotalFromVisitaFacturacionXML(visitaID, False, False, documentoSector)))
    End Sub
    Public Sub ToReturnCuentaTotalFromVisitaNotaCreditoXML(ds As DataSet, tabla As String, visitaID As Integer, debitoCreditoID As Integer)
        ' Total is computed per line as Cantidad × Precio.
        Llenar(ds, tabla, BD.ConsultaVer("SELECT DebitoCreditoDetalle.ProductoID, Productos.Nombre AS Producto, DebitoCreditoDetalle.Cantidad, DebitoCreditoDetalle.Precio, DebitoCreditoDetalle.Cantidad * DebitoCreditoDetalle.Precio AS Total FROM DebitoCreditoDetalle INNER JOIN Productos ON Productos.ID = DebitoCreditoDetalle.ProductoID WHERE DebitoCreditoDetalle.DebitoCreditoID=@p0",
                                         Prm(debitoCreditoID)))
    End Sub
    Public Sub DevolverDataSetNotaPedidos(ds As DataSet, tabla As String, visitaID As Integer)
        Llenar(ds, tabla, Leer("DetalleCuenta.VisitaID=@p0", "DetalleCuenta.ID", visitaID))
    End Sub
    Public Sub DevolverDataSetNotaEntrega(ds As DataSet, tabla As String, visitaID As Integer)
        DevolverDataSetNotaPedidos(ds, tabla, visitaID)
    End Sub
    Public Sub DevolverDataSetNotaPago(ds As DataSet, tabla As String, agruparPagoID As Integer)
        ' visitaID is passed as 0 because the group query selects rows by AgruparPagoID alone.
        Llenar(ds, tabla, ToReturnCuentaTotalFromVisitaFacturacionPorAgruparPagoID(agruparPagoID, 0))
    End Sub

    ' Karaoke hours: items sold by the hour are charged for the time used since they were ordered.
    Public Sub recalcularHoraKaraoke(visitaID As Integer)
        ' Only open items whose product name contains "HORA", in upper case, are recalculated.
        Dim dt As DataTable = BD.ConsultaVer("SELECT DetalleCuenta.ID, DetalleCuenta.Hora, DetalleCuenta.PrecioUnit, DetalleCuenta.Pago FROM DetalleCuenta INNER JOIN Productos ON Productos.ID = DetalleCuenta.ProductoID WHERE DetalleCuenta.VisitaID=@p0 AND DetalleCuenta.Borrada=0 AND DetalleCuenta.Cerrada=0 AND UPPER(Productos.Nombre) LIKE '%HORA%'",
                                             Prm(visitaID))
        For Each r As DataRow In dt.Rows
            ' Partial hours round up: 61 minutes gives 2 hours. Debe becomes hours × price − Pago,
            ' so 2 × 50 − 30 gives 70.
            Dim horas As Double = Math.Ceiling((Now - CDate(r("Hora"))).TotalMinutes / 60)
            BD.ConsultWithOutAlerts("UPDATE DetalleCuenta SET Cantidad=@p0, Debe=@p1 WHERE ID=@p2", Prm(horas, horas * r("PrecioUnit") - r("Pago"), r("ID")))
        Next
    End Sub

    ' Splitting accounts: one unit of the item (ID) goes to another account.
    Public Sub restar1ytraspasar1(visitaDestinoID As Integer)
        Dim dt As DataTable = BD.ConsultaVer("SELECT * FROM DetalleCuenta WHERE ID=@p0", Prm(ID))
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        ' A quantity of 1 or less moves the whole item instead of splitting it.
        If r("Cantidad") <= 1 Then
            traspasarAvisitaId(visitaDestinoID)
            Exit Sub
        End If
        Dim precio As Double = r("PrecioUnit")
        ' For example, quantity 3 at 20 with Debe 60 leaves the origin at 2 units owing 40. The
        ' destination gets 1 unit owing 20, unpaid, with the original Hora, waiter and order
        ' round.
        BD.ConsultWithOutAlerts("UPDATE DetalleCuenta SET Cantidad = Cantidad - 1, Debe = Debe - @p0 WHERE ID=@p1", Prm(precio, ID))
        BD.ConsultWithOutAlerts("INSERT INTO DetalleCuenta(VisitaID,ProductoID,Cantidad,Hora,PrecioUnit,Pago,Debe,Cerrada,Borrada,MeseroID,PC,Orden) VALUES (@p0,@p1,1,@p2,@p3,0,@p3,0,0,@p4,@p5,@p6)",
                                Prm(visitaDestinoID, r("ProductoID"), r("Hora"), precio, r("MeseroID"), My.Computer.Name, r("Orden")))
    End Sub
    Public Sub traspasarAvisitaId(visitaDestinoID As Integer)
        BD.ConsultWithOutAlerts("UPDATE DetalleCuenta SET VisitaID=@p0 WHERE ID=@p1", Prm(visitaDestinoID, ID))
    End Sub
    ' Moves the item with a discount (percent) applied to what it owes.
    Public Sub traspasarAvisitaId1(visitaDestinoID As Integer, descuento As Double)
        ' Only Debe is discounted and Pago is left as it is: Debe 80 at 25 percent becomes 60.
        BD.ConsultWithOutAlerts("UPDATE DetalleCuenta SET VisitaID=@p0, Debe = Debe * (1 - @p1 / 100.0) WHERE ID=@p2", Prm(visitaDestinoID, descuento, ID))
    End Sub

    ' Returned units of an item: what it owes goes down by their amount.
    Public Sub ActualizarDevolucion(detalleCuentaID As Integer, cantidad As Double, monto As Double)
        ' The caller supplies the amount; a monto larger than Debe leaves it negative.
        BD.ConsultWithOutAlerts("UPDATE DetalleCuenta SET Cantidad = Cantidad - @p0, Debe = Debe - @p1 WHERE ID=@p2", Prm(cantidad, monto, detalleCuentaID))
    End Sub

    ' Deletes the item (ID) for now, or brings it back.
    Public Sub BorrandoTemporal(borrar As Boolean)
        ' Unlike Eliminar1, this only flips the flag and writes nothing to Borrados, so it can be
        ' undone.
        BD.ConsultWithOutAlerts("UPDATE DetalleCuenta SET Borrada=@p0 WHERE ID=@p1", Prm(Bit(borrar), ID))
    End Sub

    ' 1 green, 2 yellow, 3 red: today's sales against the amount given.
    Public Function SemaforoVentas(meta As Double) As Integer
        ' This counts non-deleted items recorded since midnight today.
        Dim hoy As Double = VariableGeneral.NZ(BD.ConsultaVer("SELECT sum(Pago + Debe) FROM DetalleCuenta WHERE Borrada=0 AND Hora >= @p0", Prm(Today)).Rows(0)(0), 0)
        ' A goal of 0 or less is always green. With a goal of 1000: 1200 gives 1, 600 gives 2 and
        ' 400 gives 3.
        If meta <= 0 OrElse hoy >= meta Then Return 1
        Return If(hoy >= meta / 2, 2, 3)
    End Function

    ' Sales grouped by product between two dates (of one PC or any, e.g. pc = "" and " like ").
    Public Function DevolverReporteGrupal(desde As Date, hasta As Date, pc As String, comparador As String) As DataTable
        ' comparador is placed as the operator between PC and @p2. An empty pc becomes "%", which
        ' matches every machine only when comparador is a LIKE. BETWEEN includes both dates.
        Return BD.ConsultaVer("SELECT Productos.Nombre AS Producto, sum(DetalleCuenta.Cantidad) AS Cantidad, sum(DetalleCuenta.Pago) AS Pago, sum(DetalleCuenta.Debe) AS Debe, sum(DetalleCuenta.Pago + DetalleCuenta.Debe) AS Total FROM DetalleCuenta INNER JOIN Productos ON Productos.ID = DetalleCuenta.ProductoID WHERE DetalleCuenta.Borrada=0 AND DetalleCuenta.Hora BETWEEN @p0 AND @p1 AND DetalleCuenta.PC" & comparador & "@p2 GROUP BY Productos.Nombre ORDER BY Productos.Nombre",
                              Prm(desde, hasta, If(pc = "", "%", pc)))
    End Function
    Public Function DevolverFacturasConTarjeta(desde As Date, hasta As Date, maquina As String) As DataTable
        ' CuentaID 3 is Tarjeta. The query returns one row per invoice and card number, and an
        ' empty maquina matches every machine.
        Return BD.ConsultaVer("SELECT Facturas.NroFactura, Facturas.FechaEmision, Facturas.Monto, Pagos.NroTarjeta FROM (Facturas INNER JOIN DetalleCuenta ON DetalleCuenta.VisitaID = Facturas.VisitaID) INNER JOIN Pagos ON Pagos.DetalleCuentaID = DetalleCuenta.ID WHERE Pagos.CuentaID = 3 AND Facturas.Anulada = 0 AND Facturas.FechaEmision BETWEEN @p0 AND @p1 AND Pagos.MaquinaPago LIKE @p2 GROUP BY Facturas.NroFactura, Facturas.FechaEmision, Facturas.Monto, Pagos.NroTarjeta",
                              Prm(desde, hasta, If(String.IsNullOrEmpty(maquina), "%", maquina)))
    End Function
    ' Sales per day of a month of one family.
    Public Function DevolverVentasTotales(familiaID As Object, mes As Integer, anho As Object) As DataTable
        ' The range runs from the first day of the month up to, but not including, the first day
        ' of the next. A null familiaID becomes 0.
        Dim desde As New Date(CInt(anho), mes, 1)
        Return BD.ConsultaVer("SELECT CAST(DetalleCuenta.Hora AS date) AS Fecha, sum(DetalleCuenta.Cantidad) AS Cantidad, sum(DetalleCuenta.Pago + DetalleCuenta.Debe) AS Total FROM (DetalleCuenta INNER JOIN Productos ON Productos.ID = DetalleCuenta.ProductoID) INNER JOIN TiposProductos ON TiposProductos.TipoProductoID = Productos.TipoProductoID WHERE DetalleCuenta.Borrada=0 AND TiposProductos.FamiliaID=@p0 AND DetalleCuenta.Hora >= @p1 AND DetalleCuenta.Hora < @p2 GROUP BY CAST(DetalleCuenta.Hora AS date) ORDER BY 1",
                              Prm(CInt(VariableGeneral.NZ(familiaID, 0)), desde, desde.AddMonths(1)))
    End Function
    ' Lines of a sale for the SacNet export.
    Public Function DevolverDetalleSacNet(visitaID As Integer, facturaID As Integer) As DataTable
        ' Returns the same rows as DevolverDataSetNotaPedidos.
        Return Leer("DetalleCuenta.VisitaID=@p0", "DetalleCuenta.ID", visitaID)
    End Function

    ' Stock of the product (its recipe is another class's): down by cantidad.
    Public Sub reducirStock(ctlp As ctlProductos, devolver As Boolean, cantidad As Double, almacenID As Integer, detalleID As Integer, esCombo As Boolean, esPaquete As Boolean,
                            ByRef costo As Double, precio As Double, productoID As Integer, soloCosto As Boolean, conReceta As Boolean)
        ' costo is the unit cost × cantidad, whether stock goes up or down. A null cost gives 0.
        costo = VariableGeneral.NZ(BD.ConsultaVer("SELECT Costo FROM Productos WHERE ID=@p0", Prm(productoID)).Rows(0)(0), 0) * cantidad
        ' With soloCosto, only the cost is computed and the stock stays as it is.
        If soloCosto Then Exit Sub
        ' devolver adds the quantity back; otherwise it is subtracted, and a null stock counts as
        ' 0.
        BD.ConsultWithOutAlerts("UPDATE Productos SET stock = COALESCE(stock,0) + @p0 WHERE ID=@p1", Prm(If(devolver, cantidad, -cantidad), productoID))
    End Sub
End Class
