' Orders of the delivery platforms (DeliveryApp) turned into accounts of this place.
Public Class ctlDetalleCuentaIntermediaria
    ' Opens a take-away account with the order's items (products by code); visitaID gets the
    ' account, mensaje what went wrong.
    Public Function MeterEnLaCuentaDeliveryPlataforma(nroOrden As Object, meseroID As Integer, ByRef mensaje As String, ByRef visitaID As Integer, plataforma As Integer, nombrePlataforma As String) As Boolean
        ' The order is looked up by its ORDER_NO text. When no row matches, the order number is
        ' appended to mensaje and nothing is created.
        Dim pedido As DataTable = BD.ConsultaVer("SELECT * FROM DeliveryApp WHERE ORDER_NO=@p0", Prm(nroOrden.ToString))
        If pedido.Rows.Count = 0 Then
            mensaje &= "No existe el pedido " & nroOrden.ToString & vbCrLf
            Return False
        End If
        Dim p As DataRow = pedido.Rows(0)
        ' An order whose VISITA_ID is already above 0 is not opened twice. The existing account is
        ' returned in visitaID and the call counts as success, so repeating the call for one order
        ' is harmless.
        If VariableGeneral.NZ(p("VISITA_ID"), 0) > 0 Then
            visitaID = p("VISITA_ID")
            Return True
        End If
        ' Each line is matched to a product whose Codigo or CodigoPY equals the order's SKU.
        ' Because of the LEFT JOIN, a line with no matching product still comes back, with a null
        ' ID.
        Dim items As DataTable = BD.ConsultaVer("SELECT DeliveryApp_Detalle.QUANTITY, DeliveryApp_Detalle.ORDER_PRICE, DeliveryApp_Detalle.ORDER_NOTE, DeliveryApp_Detalle.ORDER_SKU, Productos.ID FROM DeliveryApp_Detalle LEFT JOIN Productos ON (Productos.Codigo = DeliveryApp_Detalle.ORDER_SKU OR Productos.CodigoPY = DeliveryApp_Detalle.ORDER_SKU) WHERE DeliveryApp_Detalle.DeliveryAppID=@p0",
                                                Prm(p("DeliveryID")))
        ' Every line is checked before anything is written. One unknown SKU stops the whole order
        ' and leaves no take-away record or visit behind.
        For Each r As DataRow In items.Rows
            If IsDBNull(r("ID")) Then
                mensaje &= "No existe el producto " & VariableGeneral.NZ(r("ORDER_SKU"), "").ToString & vbCrLf
                Return False
            End If
        Next
        Dim llevar As New ctlParaLLevar
        ' The take-away record is built from the order's delivery fields. For DELIVERY_NAME the
        ' platform name plus the order number is the alternative value passed. It must be saved
        ' first because the visit below needs its ID.
        llevar.GuardarParaLlevar(VariableGeneral.NZ(p("DELIVERY_NAME"), nombrePlataforma & " " & nroOrden.ToString), VariableGeneral.NZ(p("BILL_NAME"), ""), VariableGeneral.NZ(p("NIT"), "").ToString,
                                 Now, VariableGeneral.NZ(p("DELIVERY_PHONE"), "").ToString, VariableGeneral.NZ(p("DELIVERY_ADDRESS_1"), ""), 0, VariableGeneral.NZ(p("DELIVERY_NOTES"), ""),
                                 p("LATY_NUM"), p("LONX_NUM"), nombrePlataforma, VariableGeneral.NZ(p("ORDER_EMAIL"), ""))
        Dim vis As New ctlVisitas
        ' The visit is tied to the take-away ID just saved and labelled with the platform name and
        ' order number, for example a platform name followed by "1234".
        vis.Save(Now, 0, 0, llevar.GetParaLlevarID, 0, nombrePlataforma & " " & nroOrden.ToString, meseroID)
        ' GetID is read only after Save, so visitaID holds the new visit.
        visitaID = vis.GetID
        For Each r As DataRow In items.Rows
            Dim det As New ctlDetalleCuenta
            Dim cantidad As Double = VariableGeneral.NZ(r("QUANTITY"), 1)
            Dim precio As Double = VariableGeneral.NZ(r("ORDER_PRICE"), 0)
            ' The line amount is quantity times price: 2 units at 15.5 give 31.
            det.Save1(cantidad, Now, visitaID, r("ID"), precio, 0, cantidad * precio, False, meseroID, False, "", False, 1, meseroID, VariableGeneral.NZ(r("ORDER_NOTE"), ""), 0, False, 0, 0, 0, 1, True, 0, 0)
        Next
        ' Storing the visit on the order makes a later call for the same order return early at the
        ' VISITA_ID check.
        BD.ConsultWithOutAlerts("UPDATE DeliveryApp SET VISITA_ID=@p0 WHERE DeliveryID=@p1", Prm(visitaID, p("DeliveryID")))
        Return True
    End Function
    ' Prints the open bill of a table's visit, under the waiter given (0 when several served it).
    Public Sub ImprimirCuenta(visitaID As Integer, mesaID As Integer, meseroID As Integer)
        Dim mesa As New ctlMesas
        mesa.SetID(mesaID)
        mesa.loadMesaPorID()
        Dim mesero As New ctlMeseros
        mesero.SetMeseroID(meseroID)
        Dim det As New ctlDetalleCuenta
        ' The table name and waiter name are loaded before printing. The bill lines are the
        ' amounts still owed on the visit.
        ImprimiendoComandas.printCuentaTotalAndroid(det.ToReturnDeudaFaltanteFromVisitaParaAndroid(visitaID, True), mesa.GetNombre, mesero.devolverNombre, True, 0, False, visitaID, 0, mesaID, "", Now)
    End Sub
    ' Issues a computerised invoice of the active key for a visit and prints it; on failure the
    ' number is given back and mensaje tells why.
    Public Function SaveFacturaFisicaFSV(nit As String, nombre As String, monto As Double, ice As Double, visitaID As Integer, impresora As String, dtDetalle As DataTable, ByRef mensaje As String, descuento As Double, montoGiftCard As Double, meseroID As Integer) As Boolean
        Dim codFac As New ctlCodigosFacturas
        Dim fechaHasta As Date, llave As String = "", autorizacion As Long, miNIT As String = "", fechaLimite As String = "", conLeyenda As Boolean
        ' The active key supplies the authorization, the key, this business's own tax number and
        ' the deadline text. Without an active key no number is taken.
        If Not codFac.DevolverCodigoActivo(fechaHasta, llave, autorizacion, miNIT, fechaLimite, conLeyenda) Then
            mensaje = "No hay llave activa"
            Return False
        End If
        ' The next invoice number comes from the active code record. Zero or a negative number
        ' means none could be assigned.
        Dim nro As Long = codFac.obtenerSgteNroFactura
        If nro <= 0 Then
            mensaje = "No consiguio asignar nro de factura"
            Return False
        End If
        Dim fecha As Date = Now
        ' Only the control code uses this whole amount. Halves round away from zero (12.5 becomes
        ' 13, 12.49 becomes 12), and an amount of 0 or less becomes 0. The invoice itself stores
        ' the unrounded monto.
        Dim montoEntero As Double = If(monto <= 0, 0, Math.Round(monto, MidpointRounding.AwayFromZero))
        ' The control code is built from the authorization, invoice number, customer NIT, date in
        ' yyyyMMdd form, whole amount and key, all as text.
        Dim codigo As String = New CodigoControl().generar1(autorizacion.ToString, nro.ToString, nit, fecha.ToString("yyyyMMdd"), montoEntero.ToString, llave)
        Dim fac As New ctlFacturas
        If Not fac.InsertarFactura(nit, nombre, fecha, nro, False, monto, ice, visitaID, codFac.GetCodigoID, codigo, 0, descuento, False, montoGiftCard, "", "", "", 0, 1, 0, 0, 0) Then
            ' When the insert fails, the counter is set back to nro - 1 so the same number is
            ' handed out on the next try.
            codFac.ModificarNroFactura1(nro - 1)
            mensaje = "No se guardo la factura " & nro
            Return False
        End If
        ' Printing happens only after the invoice row is stored, which keeps unsaved numbers off
        ' paper.
        ImprimiendoComandas.printFacturaNewFormat(CInt(nro), miNIT, nombre, nit, autorizacion.ToString, 0, visitaID, 0, "Bs.", monto, ice, codigo, fechaLimite, fecha, False, impresora, dtDetalle, False, -1, False, "", 0, meseroID, "", False, 0, "", 0, 0)
        Return True
    End Function
End Class
