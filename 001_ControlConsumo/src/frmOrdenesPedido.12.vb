' Completes a sale from the order form. pagoAlContadoComidaRapida first checks the items in
' dgvPedido against the displayed amount. It then creates or reuses the visit held by ctlVis,
' allocates an order number and saves every item through ctlDet under one shared payment-group ID.
' After that it prints comandas, tickets or invoices according to the global gStyleBoliches1
' setting. For visits opened from history it instead pays the outstanding Debe of each dgvDetalle
' row. Exit Try leaves the sale but still runs the closing block, which prints other-account
' payments and occupies or closes the visit, while Exit Sub skips everything.
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports ConfigRennelor
Imports ControlConsumoLib
Imports DgvFilterPopup
Imports Syncfusion.Windows.Forms

Partial Public Class frmOrdenesPedido
    Inherits MetroForm

    ''' <summary>
    ''' Settles the current order in one pass. A validation that calls Exit Sub leaves nothing
    ''' saved. A validation that calls Exit Try still runs the closing block, which prints payments
    ''' by other accounts, marks the visit and then resets or closes the form. An exception in
    ''' either Try block is appended to error.log and shown to the user, and is not rethrown.
    ''' </summary>
    Sub pagoAlContadoComidaRapida()
        Dim CarnetConductor As String = ""
        Dim facturaOk As Boolean = False
        Try
            ' When the order is not cancelled and fast-food mode is on, a new sale (not from
            ' history and not a waiting order) starts with visit ID 0. That 0 makes the later save
            ' step create a fresh visit instead of reusing the previous one.
            If _Cancelada Then
            Else
                If gComidaRapida Then
                    If _desdeHistorico Or _pedidoEspera Then
                    Else
                        ctlVis.SetID(0)
                    End If
                End If
            End If
            ' For style 162 the observations box carries a typed order number. Anything empty or
            ' non-numeric becomes 0, and in fast-food mode a 0 makes the next number be taken from
            ' the configuration counter further down.
            If gStyleBoliches1 = 162 Then
                If txtObservaciones.Text <> "" And IsNumeric(txtObservaciones.Text) Then
                    _nroOrden = CInt(txtObservaciones.Text)
                Else
                    _nroOrden = 0
                End If
            End If
            ' For style 198 the observations are overwritten with the delivery date formatted
            ' without separator characters, so whatever was typed there is replaced.
            If gStyleBoliches1 = 198 Then
                txtObservaciones.Text = ArmarFechaSinCaracteres(dtpFechaEntrega.Value)
            End If
            ' The cash drawer is opened here, before any of the validations below, whenever the
            ' order has rows. For style 167 it opens even with an empty order.
            If dgvPedido.Rows.Count = 0 And gStyleBoliches1 <> 167 Then
            Else
                abrirCajaDinero()
            End If
            ' An empty order outside history mode has nothing to save. Exit Try skips the sale but
            ' still runs the closing block.
            If Not _desdeHistorico Then
                If dgvPedido.Rows.Count = 0 Then
                    Exit Try
                End If
            End If
            If checkFacturacionHilosopen() Then Exit Sub

            ' Users of type 3 are limited to amounts strictly below 10000. Double.Parse throws on
            ' a non-numeric amount, and the outer Catch logs and displays that.
            If _tipoUsuarioID = 3 And Double.Parse(txtMontoPedido.Text) >= 10000 Then
                MsgBox("Un cajero no puede facturar mas de Bs 10000.-")
                Exit Sub
            End If
            ' Style 116 caps the amount at 3000. It leaves with Exit Try, so the closing block
            ' still runs for the visit.
            If gStyleBoliches1 = 116 Then
                If Double.Parse(txtMontoPedido.Text) > 3000 Then
                    MsgBox("No puede facturar mas de 3000 Bs")
                    Exit Try
                End If
            End If
            ' Recomputes the order total from the grid, and only rows with a positive quantity add
            ' to it. Every row with a quantity must have round(Cantidad × Precio, 2) equal to its
            ' rounded total, otherwise the sale stops; for example 3 × 12.50 must show 37.50.
            Dim total As Double = 0
            If dgvPedido.RowCount > 0 Then
                For X As Integer = 0 To dgvPedido.RowCount - 1
                    If Not IsDBNull(dgvPedido.Rows(X).Cells("Cantidad").Value) Then
                        If dgvPedido.Rows(X).Cells("Cantidad").Value > 0 Then
                            total += NZ(dgvPedido.Rows(X).Cells("total").Value, 0)
                        End If
                        If toDecimalSIN((dgvPedido.Rows(X).Cells("Cantidad").Value * dgvPedido.Rows(X).Cells("Precio").Value), 2) <> toDecimalSIN(NZ(dgvPedido.Rows(X).Cells("total").Value, 0), 2) Then
                            MsgBox("Los montos no corresponden, verifique los items")
                            Exit Sub
                        End If
                        ' Outside waiting orders, a row that already holds a stored detail ID
                        ' means this order was saved before. It is logged with the visit ID and
                        ' the sale is skipped, so the same rows are not written twice.
                        If Not _pedidoEspera Then
                            If NZ(dgvPedido.Rows(X).Cells("ID").Value, 0) > 0 Then

                                Dim oLog As clsLogg = New clsLogg
                                oLog.Insertar("Detalle ya Registrado", "pre save 1,detalleID: " & dgvPedido.Rows(X).Cells("ID").Value & ", VisitaID" & ctlVis.GetID(), _meseroIDlogged)
                                Exit Try
                            End If
                        End If
                    End If
                Next
            End If

            ' Pending balances of earlier details (Debe) are added to the total when the row has
            ' both a positive quantity and a positive debt. The displayed amount is therefore
            ' expected to include them.
            If Not _pedidoEspera Then
                For X As Integer = 0 To dgvDetalle.RowCount - 1
                    If dgvDetalle.Rows(X).Cells("Cantidad").Value > 0 And dgvDetalle.Rows(X).Cells("Debe").Value > 0 Then
                        total += NZ(dgvDetalle.Rows(X).Cells("Debe").Value, 0)
                    End If
                Next
            End If
            ' Styles 156 and 492 skip this check. Otherwise the recomputed total and the displayed
            ' amount may differ by at most 0.1 after rounding: a total of 45.00 against 45.05
            ' passes, against 45.20 it stops.
            If gStyleBoliches1 <> 156 And gStyleBoliches1 <> 492 Then
                Dim t1 As Double = Math.Round(total, 2)
                Dim t2 As Double = Math.Round(Convert.ToDouble(txtMontoPedido.Text), 2)
                Dim diferencia As Double = 0

                If t2 > t1 Then
                    diferencia = t2 - t1
                Else
                    diferencia = t1 - t2
                End If
                If diferencia > 0.1 Then
                    MsgBox("Verificar los items, los montos no coinciden... " & total & " | " & txtMontoPedido.Text)
                    Exit Sub
                End If
            End If
            ' A total above 5000 asks for confirmation only when the large invoice format is off
            ' (gFormatoFacturaGrande = 0). Answering No abandons the sale before anything is
            ' saved.
            If total > 5000 And gFormatoFacturaGrande = 0 Then
                Dim consulta As MsgBoxResult = MsgBox("El total de la venta es de: " & total & " Bs, desea seguir?", MsgBoxStyle.YesNo, " Monto Alto ")
                If consulta = MsgBoxResult.Yes Then
                Else
                    Exit Sub
                End If
            End If
            'Pagando Con :
            If gStyleBoliches1 = 246 Or gStyleBoliches1 = 168 Or gStyleBoliches1 = 121 Or gStyleBoliches1 = 172 Or gStyleBoliches1 = 295 Or
                 gStyleBoliches1 = 212 Or gStyleBoliches1 = 213 Or gStyleBoliches1 = 270 Or gStyleBoliches1 = 458 Or gStyleBoliches1 = 221 Or gStyleBoliches1 = 80 Or gStyleBoliches1 = 252 Or gStyleBoliches1 = 214 Or gStyleBoliches1 = 199 Or gStyleBoliches1 = 217 Or _FacturaExpress Then
                ' The paying-with dialog runs only for account 1. _Cancelada is cleared first, so
                ' that a cancellation inside comidaRapidaPagandoCon can be told apart from an
                ' earlier state.
                If _pagandoConCuenta = 1 Then
                    _Cancelada = False
                    If comidaRapidaPagandoCon() = False Then
                        Exit Sub
                    End If
                End If
                If _Cancelada Then Exit Sub
            End If
            ' CDbl throws on an empty or non-numeric change box, and the outer Catch handles it.
            _Cambio = CDbl(txtCambio.Text)
            'Peluquería .- validaciones de seleccionar cliente
            If gPeluqueria Or gGimnasio Then
                ' In salon and gym mode, a package or subscription product (EsPaquete or EsFactura
                ' above zero) needs a selected client. It may be sold only one unit at a time,
                ' because each such row creates a single package record in the save loop.
                For I As Integer = 0 To dgvPedido.RowCount - 1
                    If dgvPedido.Rows(I).Cells("Cantidad").Value > 0 Then
                        ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(I).Cells("ProductoID").Value))
                        Dim EsPaquete, EsFactura As Integer
                        ctlPro.EsPaquete(EsFactura, EsPaquete)
                        If EsPaquete > 0 Or EsFactura > 0 Then
                            If cboCliente.SelectedValue = 0 Then
                                MsgBox("Seleccione un cliente por favor")
                                Exit Sub
                            End If
                            If dgvPedido.Rows(I).Cells("Cantidad").Value > 1 Then
                                MsgBox("No puede vender mas de un paquete " & dgvPedido.Rows(I).Cells("Producto").Value & " a la vez")
                                Exit Sub
                            End If
                        End If
                    End If
                Next
            Else
                ' Pension mode needs a client for package products but allows quantities above
                ' one. The save loop below multiplies the package amount by the quantity.
                If gPensiones Then
                    For I As Integer = 0 To dgvPedido.RowCount - 1
                        If dgvPedido.Rows(I).Cells("Cantidad").Value > 0 Then
                            ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(I).Cells("ProductoID").Value))
                            Dim EsPaquete, EsFactura As Integer
                            ctlPro.EsPaquete(EsFactura, EsPaquete)
                            If EsPaquete > 0 Or EsFactura > 0 Then
                                If cboCliente.SelectedValue = 0 Then
                                    MsgBox("Seleccione un cliente por favor")
                                    Exit Sub
                                End If
                            End If
                        End If
                    Next
                Else
                    ' Style 45 tidies the grid: rows with neither product ID nor quantity are
                    ' removed, while a row missing only one of them stops the sale. The loop ends
                    ' one row before the last grid row.
                    If gStyleBoliches1 = 45 Then
                        For x As Integer = 0 To dgvPedido.RowCount - 2
                            If NZ(dgvPedido.Rows(x).Cells("productoID").Value, -1) = -1 And NZ(dgvPedido.Rows(x).Cells("Cantidad").Value, -1) = -1 Then
                                dgvPedido.Rows.RemoveAt(x)
                            Else
                                If NZ(dgvPedido.Rows(x).Cells("Cantidad").Value, -1) = -1 Then
                                    MsgBox("El Producto " & dgvPedido.Rows(x).Cells("Producto").Value & " no tiene cantidad")
                                    Exit Sub
                                End If
                                If NZ(dgvPedido.Rows(x).Cells("productoID").Value, -1) = -1 Then
                                    MsgBox("seleccione correctamente el producto")
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
                End If
            End If
            'con factura?
            Dim ctlFac As ctlFacturas = New ctlFacturas
            Dim facturada As Boolean = False
            Dim continuar As Boolean = True
            Dim nroFact As Integer = 0
            ' visitatieneFactura returns the existing invoice number for the visit and fills
            ' facturada and nroFact. If an invoice exists, the user either voids it through
            ' AnularFactura1 with a note, or keeps it. Keeping it sets continuar to False, so no
            ' new physical invoice is issued further down.
            Dim tfactura As Integer = ctlFac.visitatieneFactura(ctlVis.GetID(), facturada, nroFact)
            If tfactura > 0 Then
                Dim ConFactura As MsgBoxResult = MsgBox("Esta cuenta ya tiene una factura con el nro " & tfactura & ", desea anularla y crear una nueva? (sino no se podra imprimir otra factura)", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, " con factura ")
                If ConFactura = MsgBoxResult.Yes Then
                    Dim oanuFac As clsAnularFacturas = New clsAnularFacturas
                    oanuFac.AnularFactura1(ctlFac.GetFacturaID(), True, Now(), True, ctlMesero1.GetMeseroID(), "Esta cuenta tiene una nueva factura", facturada, 2, nroFact)
                Else
                    continuar = False
                End If
            End If

            ' The selected client is made responsible for the visit here and again after the visit
            ' is saved. A visit created in the next block therefore also receives the client.
            If cboCliente.SelectedValue > 0 Then
                ctlVis.responsabilizar(cboCliente.SelectedValue)
            End If
            Dim f As Date = Now()
            Dim Telefono As String = ""
            If dgvPedido.RowCount > 0 Then
                If gComidaRapida Then
                    ' A visit ID of 0 means no visit exists yet. For styles 268, 389, 488, 500,
                    ' 172 and 501, a delivery type flagged as table service ticks the table box.
                    ' Table sales save with the chosen table, or table 1 when none is chosen.
                    ' Other sales save with table 0 and with 1 in the fourth argument.
                    If ctlVis.GetID() = 0 Then
                        If (gStyleBoliches1 = 268 Or gStyleBoliches1 = 389 Or gStyleBoliches1 = 488 Or gStyleBoliches1 = 500 Or gStyleBoliches1 = 172 Or gStyleBoliches1 = 501) And ctlVis.TipoEnvioesMesa(_TipoEnvio) Then
                            chbEnMesa.Checked = True
                        End If
                        If chbEnMesa.Checked Then
                            If ctlMesa1.GetID() > 0 Then
                                ctlVis.Save(Now(), ctlMesa1.GetID(), 0, 0, 0, txtObservaciones.Text, ctlMesero1.GetMeseroID())
                            Else
                                ctlVis.Save(Now(), 1, 0, 0, 0, txtObservaciones.Text, ctlMesero1.GetMeseroID())
                            End If
                        Else
                            ctlVis.Save(Now(), 0, 0, 1, 0, txtObservaciones.Text, ctlMesero1.GetMeseroID())
                        End If

                    Else
                        ' An existing visit gets its date refreshed, unless this is fast-food mode
                        ' with _PedidoComidaRapida1 False.
                        If gComidaRapida And _PedidoComidaRapida1 = False Then
                        Else
                            ctlVis.UpdateFechaVisita()
                        End If
                    End If
                    If cboCliente.SelectedValue > 0 Then
                        ctlVis.responsabilizar(cboCliente.SelectedValue)
                    End If
                    ' Order numbers come from a counter in the configuration: devolverNroOrden
                    ' gives the current value and GuardarNroOrden stores the next one. If the
                    ' counter holds 57, this order uses 57 and the store becomes 58. Style 50
                    ' consumes a number only when some row's printer is COCINA, compared without
                    ' case; otherwise the order number is 0.
                    If gStyleBoliches1 = 50 Then
                        Dim enviocomanda As Boolean = False
                        For x As Integer = 0 To dgvPedido.Rows.Count - 1
                            If NZ(dgvPedido.Rows(x).Cells("Impresora").Value, "").ToString().ToUpper() = "COCINA" Then
                                enviocomanda = True
                                Exit For
                            End If
                        Next
                        If enviocomanda Then
                            Dim aux As ctlConfiguraciones = New ctlConfiguraciones
                            _nroOrden = aux.devolverNroOrden()
                            aux.GuardarNroOrden(_nroOrden + 1)
                        Else
                            _nroOrden = 0
                        End If
                    Else
                        ' In fast-food mode a number that is already set, for example typed under
                        ' style 162, is kept and the counter is left alone.
                        If _nroOrden > 0 Then
                        Else
                            'solo para comida rapida
                            Dim aux As ctlConfiguraciones = New ctlConfiguraciones
                            _nroOrden = aux.devolverNroOrden()
                            aux.GuardarNroOrden(_nroOrden + 1)
                        End If
                    End If
                Else
                    ' Outside fast-food mode every sale with rows takes a new number from the
                    ' counter.
                    Dim aux As ctlConfiguraciones = New ctlConfiguraciones
                    _nroOrden = aux.devolverNroOrden()
                    aux.GuardarNroOrden(_nroOrden + 1)
                End If
                ' Takeaway sales, and the listed styles even at a table, need a delivery type
                ' whenever any active type exists. With _TipoEnvio still 0 the user picks one in a
                ' dialog. Cancelling or choosing ID 0 stops the sale here, after the visit has
                ' already been saved and the order number consumed.
                If chbEnMesa.Checked = False Or gStyleBoliches1 = 172 Or gStyleBoliches1 = 268 Or gStyleBoliches1 = 389 Or gStyleBoliches1 = 488 Or gStyleBoliches1 = 500 Or gStyleBoliches1 = 501 Or gStyleBoliches1 = 519 Then
                    Dim ctlTipoE As New ctlTipoEnvios
                    If ctlTipoE.devolverTipoEnviosActivos().Rows.Count > 0 Then
                        If _TipoEnvio = 0 Then
                            Dim frm As frmSeleccionarTipoEnvios1 = New frmSeleccionarTipoEnvios1
                            frm._VisitaID = ctlVis.GetID()
                            frm.Owner = Me
                            frm.ShowDialog()
                            Focus()
                            If frm.DialogResult <> System.Windows.Forms.DialogResult.OK Then
                                Exit Sub
                            Else
                                If frm._TipoEnvioID = 0 Then
                                    Exit Sub
                                End If
                            End If
                        Else
                            ctlVis.setTipoEnvio(_TipoEnvio)
                        End If
                    End If
                End If
                ' For style 172 with these two delivery labels, an external order number is
                ' required. InputBox returns an empty string when cancelled, so the loop keeps
                ' asking until a value is typed, then stores it in the visit observation.
                If gStyleBoliches1 = 172 And (lblTipoEnvio.Text = "VE-ENTREGAS" Or lblTipoEnvio.Text = "PEDIDOS YA") Then
                    Dim NropedidoYa As String = ""
                    While NropedidoYa.Length = 0
                        NropedidoYa = InputBox("Introduzca el nro de pedido", lblTipoEnvio.Text)
                        If NropedidoYa <> "" Then
                            ctlVis.ModificarObservacion(NropedidoYa)
                            Exit While
                        Else
                            MsgBox("Debe colocar el nro de pedido")
                        End If
                    End While
                End If
                ' cantidadfilas is the last row index to save. With the express keyboard one more
                ' trailing row is excluded: five rows give indices 0 to 3.
                Dim cantidadfilas As Integer = dgvPedido.RowCount - 1
                If gVentaExpressTeclado() Then
                    cantidadfilas = cantidadfilas - 1
                End If

                'Verificando si va con Anticipo:
                Dim esConAnticipo As Boolean = False
                ' If the client has a positive advance balance and the user accepts it,
                ' esConAnticipo is passed to each saved detail. When a paying-with amount was
                ' typed, the change shown adds the advance: change 5 and advance 20 show 25.
                Dim MontoAnticipo As Double = 0
                Dim ctlAnt As New ctlAnticipos
                If cboCliente.SelectedValue > 0 Then
                    MontoAnticipo = ctlAnt.devolverSaldo(cboCliente.SelectedValue)
                    If MontoAnticipo > 0 Then
                        Dim TotalPedido As Double = Convert.ToDouble(txtMontoPedido.Text)
                        Dim consulta As MsgBoxResult = MsgBox("El Cliente tiene " & MontoAnticipo & " Bs de anticipo, desea utilizarlo?", MsgBoxStyle.YesNo, " Anticipos ")
                        If consulta = MsgBoxResult.Yes Then
                            esConAnticipo = True
                            If txtPagandoCon.Text <> "" And txtPagandoCon.Text <> "0" Then
                                MsgBox("Cambio " & CDbl(txtCambio.Text) + MontoAnticipo)
                            End If
                        End If
                    End If
                End If

                ' Payments through the two electronic payment accounts must be confirmed before
                ' any detail is saved. A failed QR payment puts the payment account back to 1
                ' before stopping. esUsadoQR is passed on to every saved detail.
                Dim esUsadoQR As Integer = 0
                If _pagandoConCuenta = VariableGeneral.gCobrosQR1 Then 'crear QR y esperar confirmacion
                    If pagandoconQR(CDbl(txtMontoPedido.Text), esUsadoQR) = False Then
                        _pagandoConCuenta = 1
                        Exit Sub
                    End If
                ElseIf _pagandoConCuenta = VariableGeneral.gCobrosPagaTodo Then
                    If pagandoconPagaTodo(CDbl(txtMontoPedido.Text), esUsadoQR) = False Then
                        Exit Sub
                    End If
                End If
                ' All details of this sale share one payment-group ID from getMaxAgruparPagoID. A
                ' value of 0 means none could be obtained, and the sale stops before any row is
                ' written.
                Dim ctlpg As New clsPagos
                Dim mpagar As Integer = ctlpg.getMaxAgruparPagoID()

                If mpagar = 0 Then
                    MsgBox("No consiguio agrupador de pago")
                    Exit Sub
                End If
                For Y As Integer = 0 To cantidadfilas
                    Dim strdetalle As String = dgvPedido.Rows(Y).Cells("Producto").Value.ToString().Trim()
                    ' Only rows with a positive quantity whose product text is not made up only of
                    ' dashes are saved. All returns True for an empty text, so a blank product
                    ' name is skipped as well.
                    If dgvPedido.Rows(Y).Cells("Cantidad").Value > 0 And (Not strdetalle.All(Function(c) c = "-"c)) Then
                        ' The row's current ID, or 0 for a new row, is set before Save1. The
                        ' original price PrecioOri wins when it is positive, and combo rows always
                        ' use it. The row total is saved as shown in the grid.
                        ctlDet.SetID(NZ(dgvPedido.Rows(Y).Cells("ID").Value, 0))
                        Dim Cantidad As Double = dgvPedido.Rows(Y).Cells("Cantidad").Value
                        Dim precio As Double = 0
                        If NZ(dgvPedido.Rows(Y).Cells("PrecioOri").Value, 0) > 0 Then
                            precio = dgvPedido.Rows(Y).Cells("PrecioOri").Value
                        Else
                            precio = dgvPedido.Rows(Y).Cells("Precio").Value
                        End If
                        If NZ(dgvPedido.Rows(Y).Cells("ProductosCombo").Value, "").ToString().Length > 0 Then
                            precio = dgvPedido.Rows(Y).Cells("PrecioOri").Value
                        End If
                        Dim totalFila As Double = 0
                        totalFila = dgvPedido.Rows(Y).Cells("Total").Value
                        Dim fechadeVenta As DateTime = Now()
                        ' Style 220 dates takeaway sales with the pickup time picker instead of
                        ' the current time.
                        If gStyleBoliches1 = 220 Then
                            If ctlVis.GetParaLlevarID() > 0 Then
                                fechadeVenta = dtpPasaraAbuscar.Value
                            End If
                        End If
                        ctlDet.Save1(Cantidad, fechadeVenta, ctlVis.GetID(), dgvPedido.Rows(Y).Cells("ProductoID").Value, precio, totalFila, 0, True, dgvPedido.Rows(Y).Cells("MeseroID").Value, dgvPedido.Rows(Y).Cells("ManejarStock").Value, NZ(dgvPedido.Rows(Y).Cells("ProductosCombo").Value, ""), False,
                                    _pagandoConCuenta, _meseroIDlogged, NZ(dgvPedido.Rows(Y).Cells("Observaciones").Value, ""), cboCliente.SelectedValue, esConAnticipo, esUsadoQR, _nroOrden, 0, dgvPedido.Rows(Y).Cells("AlmacenId").Value, ctlVis.GetParaLlevarID() > 0, mpagar, _NroTarjeta1)
                        ' The saved ID is written back into the row, so a later attempt on the
                        ' same grid is caught by the already-registered check near the top. The
                        ' quantity is written back only if Save1 changed the local value.
                        dgvPedido.Rows(Y).Cells("ID").Value = ctlDet.GetID()
                        If Cantidad <> dgvPedido.Rows(Y).Cells("Cantidad").Value Then
                            dgvPedido.Rows(Y).Cells("Cantidad").Value = Cantidad
                        End If
                        ' Pension mode. A zero-price row (except under style 323) consumes an
                        ' existing package: ClienteTienePaqueteVigente loads the client's current
                        ' package, and one usage is recorded per unit of quantity. The used count
                        ' then grows by the quantity, for example 3 usages and +3.
                        If gPensiones Then
                            Dim ctlDPaqu As ctlDetalleCuentas_Paquetes = New ctlDetalleCuentas_Paquetes
                            If dgvPedido.Rows(Y).Cells("Precio").Value = 0 And gStyleBoliches1 <> 323 Then
                                ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(Y).Cells("ProductoID").Value))
                                Dim EsPaquete, EsFactura As Integer
                                ctlPro.EsPaquete(EsFactura, EsPaquete)
                                Dim nrodias As Integer = EsFactura
                                Dim ctlDPaq As ctlDetalleCuentas_Paquetes = New ctlDetalleCuentas_Paquetes
                                ctlDPaq.ClienteTienePaqueteVigente(cboCliente.SelectedValue)
                                If EsFactura = 1 Or EsPaquete = 1 Then
                                    'descontar las horas
                                    For j = 0 To dgvPedido.Rows(Y).Cells("cantidad").Value - 1
                                        ctlDPaq.SetUsoPaqueteID(0)
                                        ctlDPaq.GuardarUsoPaquete(Now(), ctlDPaq.GetDetalleCuenta_PaqueteID())
                                    Next
                                    ctlDPaq.ActualizarCantidadUsada(ctlDPaq.GetDetalleCuenta_PaqueteID(), dgvPedido.Rows(Y).Cells("cantidad").Value)
                                End If
                            Else
                                ' A priced row sells a new package. Its base date is today when
                                ' the current package expired more than 14 days ago, otherwise the
                                ' current expiry, so renewals within that window continue from the
                                ' old end date. An EsFactura of 0 adds one year to the base.
                                ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(Y).Cells("ProductoID").Value))
                                Dim EsPaquete, EsFactura As Integer
                                ctlPro.EsPaquete(EsFactura, EsPaquete)
                                Dim nrodias As Integer = EsFactura
                                Dim CDPaqu As ctlDetalleCuentas_Paquetes = New ctlDetalleCuentas_Paquetes
                                CDPaqu.ClienteTienePaqueteVigente(cboCliente.SelectedValue)

                                Dim FechaVence As Date
                                If CDPaqu.GetFechaxpiracion() < Today.AddDays(-14) Then
                                    FechaVence = Today
                                Else
                                    FechaVence = CDPaqu.GetFechaxpiracion()
                                End If
                                If EsFactura = 0 Then
                                    FechaVence = FechaVence.AddYears(1)
                                End If
                                ' EsFactura is used as a length in days. A positive multiple of 30
                                ' becomes whole months (90 gives 3 months); anything else is added
                                ' as days (45 gives 45 days). The package amount is EsPaquete
                                ' times the quantity, and the record is tied to the saved detail.
                                If EsFactura > 0 Or EsPaquete > 0 Then
                                    ctlDPaqu.SetDetalleCuenta_PaqueteID(0)
                                    If EsFactura Mod 30 = 0 And EsFactura > 0 Then
                                        ctlDPaqu.GuardarDetalleCuentas_Paquete(EsPaquete * Cantidad, 0, FechaVence.AddMonths(EsFactura / 30), ctlDet.GetID())
                                    Else
                                        ctlDPaqu.GuardarDetalleCuentas_Paquete(EsPaquete * Cantidad, 0, FechaVence.AddDays(EsFactura), ctlDet.GetID())
                                    End If
                                End If
                            End If

                        ElseIf gGimnasio Then
                            ' Gym mode creates a package for each such row without multiplying by
                            ' quantity. Style 403 looks up the current package by product type.
                            ' Styles 403 and 419 restart from today once the package has expired,
                            ' while other styles allow the 14-day window.
                            ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(Y).Cells("ProductoID").Value))
                            Dim EsPaquete, EsFactura As Integer
                            ctlPro.EsPaquete(EsFactura, EsPaquete)
                            Dim nrodias As Integer = EsFactura
                            Dim FechaVence As Date
                            Dim ctlDPaq As ctlDetalleCuentas_Paquetes = New ctlDetalleCuentas_Paquetes
                            If gStyleBoliches1 = 403 Then
                                ctlDPaq.ClienteTienePaqueteVigente(cboCliente.SelectedValue, ctlPro.GetTipoProductoID())
                            Else
                                ctlDPaq.ClienteTienePaqueteVigente(cboCliente.SelectedValue)
                            End If


                            If gStyleBoliches1 = 403 Or gStyleBoliches1 = 419 Then
                                If ctlDPaq.GetFechaxpiracion() <= Date.Today Then
                                    FechaVence = Today
                                Else
                                    FechaVence = ctlDPaq.GetFechaxpiracion()
                                End If
                            Else
                                If ctlDPaq.GetFechaxpiracion() < Today.AddDays(-14) Then
                                    FechaVence = Today
                                Else
                                    FechaVence = ctlDPaq.GetFechaxpiracion()
                                End If
                            End If

                            Dim ctlDP As ctlDetalleCuentas_Paquetes = New ctlDetalleCuentas_Paquetes
                            If EsFactura > 0 Or EsPaquete > 0 Then
                                ctlDP.SetDetalleCuenta_PaqueteID(0)
                                ' Here the Mod test also accepts an EsFactura of 0, which adds
                                ' zero months. A package with EsPaquete 10 and EsFactura 0
                                ' therefore expires on the base date itself.
                                If EsFactura Mod 30 = 0 Then
                                    ctlDP.GuardarDetalleCuentas_Paquete(EsPaquete, 0, FechaVence.AddMonths(EsFactura / 30), ctlDet.GetID())
                                Else
                                    ctlDP.GuardarDetalleCuentas_Paquete(EsPaquete, 0, FechaVence.AddDays(EsFactura), ctlDet.GetID())
                                End If
                            End If
                        ElseIf gPeluqueria Then
                            ' Salon mode creates a package only when EsPaquete is positive. It is
                            ' always counted from today, with the same months-or-days rule.
                            ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(Y).Cells("ProductoID").Value))
                            Dim EsPaquete, EsFactura As Integer
                            ctlPro.EsPaquete(EsFactura, EsPaquete)
                            If EsPaquete > 0 Then
                                Dim ctlDP As ctlDetalleCuentas_Paquetes = New ctlDetalleCuentas_Paquetes
                                ctlDP.SetDetalleCuenta_PaqueteID(0)
                                If EsFactura Mod 30 = 0 Then
                                    ctlDP.GuardarDetalleCuentas_Paquete(EsPaquete, 0, Today.AddMonths(EsFactura / 30), ctlDet.GetID())
                                Else
                                    ctlDP.GuardarDetalleCuentas_Paquete(EsPaquete, 0, Today.AddDays(EsFactura), ctlDet.GetID())
                                End If
                                ' Style 101: a multi-session package opens the calendar to
                                ' schedule sessions, and a single session is recorded as used
                                ' today at once.
                                If gStyleBoliches1 = 101 Then
                                    If EsPaquete > 1 Then
                                        CalendarioPaquetesOpen()
                                    Else
                                        Dim ctlUsoPaquete As New ctlDetalleCuentas_Paquetes
                                        ctlUsoPaquete.SetUsoPaqueteID(0)
                                        ctlUsoPaquete.GuardarUsoPaquete(Today, ctlDP.GetDetalleCuenta_PaqueteID())
                                        ctlUsoPaquete.ActualizarCantidadUsada(ctlDP.GetDetalleCuenta_PaqueteID(), 1)
                                    End If

                                    If gStyleBoliches1 = 101 Then
                                        If EsPaquete > 1 Then
                                            CalendarioPaquetesOpen()
                                        Else
                                            Dim ctlUsoPaquete As New ctlDetalleCuentas_Paquetes
                                            ctlUsoPaquete.SetUsoPaqueteID(0)
                                            ctlUsoPaquete.GuardarUsoPaquete(Today, ctlDP.GetDetalleCuenta_PaqueteID())
                                            ctlUsoPaquete.ActualizarCantidadUsada(ctlDP.GetDetalleCuenta_PaqueteID(), 1)
                                        End If
                                        ' Answering Yes marks the selected client through
                                        ' ActualizarCambio with True.
                                        Dim consulta As MsgBoxResult = MsgBox(" Sera un nuevo cliente para la ruta? ", MsgBoxStyle.YesNo, " Reiniciar ")
                                        If consulta = MsgBoxResult.Yes Then
                                            Dim CTL As New ctlClientes_NT
                                            CTL.ActualizarCambio(cboCliente.SelectedValue, True)
                                        End If
                                    End If

                                End If
                            End If
                        End If

                    End If
                Next
                ' When a pickup identifier is enabled, styles 117, 126, 212 and 277 ask for a
                ' table number on a numeric keypad prefilled with the NIT text, and use 'Mesa '
                ' plus the entry. Other styles ask for the person's name and phone and store them
                ' on the visit as name|phone. Both values are later passed to the tickets and the
                ' invoice.
                If gIdentificadorPersonaRecoge Then
                    If gStyleBoliches1 = 117 Or gStyleBoliches1 = 126 Or gStyleBoliches1 = 212 Or gStyleBoliches1 = 277 Then
                        Dim frm As frmTecladoNumerico1 = New frmTecladoNumerico1
                        frm.Text = "Nro de mesa:"
                        frm.GroupBox1.Visible = False
                        frm.txtCodigo.Text = txtPedidoNIT.Text
                        frm.Owner = Me
                        frm.ShowDialog()
                        Focus()
                        CarnetConductor = "Mesa " & frm._Observaciones
                        Telefono = ""
                    Else
                        If gIdentificadorPersonaRecoge Then
                            Dim frm As frmRecoge = New frmRecoge
                            frm.Owner = Me
                            If frm.ShowDialog() = DialogResult.OK Then
                                CarnetConductor = frm._nombre1
                                Telefono = frm._celular
                                ctlVis.ModificarIdentificador(frm._nombre1 & "|" & frm._celular)
                            End If
                            Focus()
                        End If
                    End If
                End If
                ' A selected warehouse override is stored as the visit identifier.
                If SeleccionaAlmacen() Then
                    ctlVis.ModificarIdentificador(gAlmacenOverride.ToString())
                End If

                dgvPedido.Focus()
                ' Some styles print before invoicing: style 166 prints a fast-food ticket, and
                ' styles 212, 195 and 208 print comandas.
                If gStyleBoliches1 = 166 Then
                    ImprimiendoComandas.printTicketComidaRapida(dgvPedido.DataSource, False, _nroOrden, CarnetConductor, (chbEnMesa.Checked = False), ctlMesero1.devolverNombre(), lblMesa.Text, txtMesa.Text, chbImprimir.Checked, txtMontoPedido.Text, chbTodoSeparado.Checked, chbSopaEnTaper.Checked, False, ctlVis.GetID())
                ElseIf gStyleBoliches1 = 212 Or gStyleBoliches1 = 195 Or gStyleBoliches1 = 208 Then
                    ImprimiendoComandas.printComandas(dgvPedido.DataSource, False, _nroOrden, CarnetConductor, chbEnMesa.Checked = False, ctlMesero1.devolverNombre(), lblMesa.Text, txtMesa.Text, chbImprimir.Checked, ctlVis.GetID(), "")
                ElseIf gStyleBoliches1 = 208 Then
                    txtObservaciones.Text = CarnetConductor
                    printCuenta(False, "CUENTA", _nroOrden, CarnetConductor, "")
                End If

                Dim ctlimp2 As New ctlImpresoras
                ' A physical invoice is produced only when an invoice printer is configured and
                ' the user did not keep an earlier invoice.
                If ctlimp2.DevolverImprimirFacturaFisico().Length > 0 And continuar Then
                    Dim cerrar_ventana_al_terminar As Boolean = False
                    If facturar(CarnetConductor, Telefono) Then
                    Else
                        facturaOk = False
                    End If
                End If

                ' A pending coupon result is turned into a sale for the order amount. It is then
                ' cleared so the next order cannot reuse it. A failure only shows the returned
                ' message.
                If ResultadoQrupones Is Nothing Then
                Else
                    Dim crec As New clsQRupones
                    Dim resQR As (Boolean, String) = crec.CrearVenta(ResultadoQrupones.ClienteNombre, ResultadoQrupones.Celular, CDbl(txtMontoPedido.Text), ResultadoQrupones.Nit, True, ResultadoQrupones.CuponID, ResultadoQrupones.CodigoPais)
                    ResultadoQrupones = Nothing

                    If resQR.Item1 Then
                    Else
                        MessageBox.Show("Error al crear recompra QRupones: " & resQR.Item2)
                    End If

                End If
                'SE AGREGO ESTE CODIGO POR BUG CLIENTE PAGO ENTERO 2024.06.06
            Else
                ' With no rows, only a visit opened from history can still be invoiced; any other
                ' case stops here.
                If _desdeHistorico Then
                    Dim ctlimp1 As New ctlImpresoras
                    If ctlimp1.DevolverImprimirFacturaFisico().Length > 0 And continuar Then
                        If facturar(CarnetConductor, Telefono) Then
                        Else
                            facturaOk = False
                        End If
                    End If
                Else
                    Exit Sub
                End If

            End If
            ' History mode pays the outstanding balances. The client's advance is offered first,
            ' and declining sets it to 0 so it is not applied below.
            If _desdeHistorico Then
                Dim MontoAnticipoH As Double = 0
                Dim ctlAntH As New ctlAnticipos
                If cboCliente.SelectedValue > 0 Then
                    MontoAnticipoH = ctlAntH.devolverSaldo(cboCliente.SelectedValue)
                    If MontoAnticipoH > 0 Then
                        Dim TotalPedido As Double = Convert.ToDouble(txtMontoPedido.Text)
                        Dim consulta As MsgBoxResult = MsgBox("El Cliente tiene " & MontoAnticipoH & " Bs de anticipo, desea utilizarlo??", MsgBoxStyle.YesNo, " Anticipos ")
                        If consulta = MsgBoxResult.Yes Then
                            If MontoAnticipoH > TotalPedido Then
                                TotalPedido = 0
                            Else
                                TotalPedido -= MontoAnticipoH
                            End If
                        Else
                            MontoAnticipoH = 0
                        End If
                    End If
                End If

                Dim ctlpg As New clsPagos
                Dim mpagar As Integer = ctlpg.getMaxAgruparPagoID()
                Dim proH As New ctlProductos
                Dim elprecio As Double = 0
                ' For each detail with debt, PagoParcialCuenta records Pago plus Debe as paid and
                ' nothing owed, and a payment record follows. Card payments (account 3) keep the
                ' two card number parts joined by zeros. Account 2 is recorded under account 1.
                For Y As Integer = 0 To dgvDetalle.RowCount - 1
                    proH.SetProductoID(dgvDetalle.Rows(Y).Cells("ProductoID").Value)
                    proH.CargarPrecio()
                    elprecio = proH.getPrecio() * dgvDetalle.Rows(Y).Cells("Cantidad").Value

                    If dgvDetalle.Rows(Y).Cells("Debe").Value > 0 Then
                        ctlDet.SetID(dgvDetalle.Rows(Y).Cells("ID").Value)
                        ctlDet.PagoParcialCuenta(dgvDetalle.Rows(Y).Cells("Pago").Value + dgvDetalle.Rows(Y).Cells("Debe").Value, 0, True, "")
                        Dim ctlpa As New clsPagos
                        ctlpa._Fecha = Now()
                        ctlpa._MaquinaPago = My.Computer.Name
                        ctlpa._DetalleCuentaID = dgvDetalle.Rows(Y).Cells("ID").Value
                        ctlpa._cuentaID = _pagandoConCuenta
                        If _pagandoConCuenta = 3 Then
                            ctlpa._nroTarjeta = _NroTarjeta1 & "00000000" & _NroTarjeta2
                            ctlpa._MontoBs = dgvDetalle.Rows(Y).Cells("Debe").Value
                            ctlpa._cuentaID = 3
                        ElseIf _pagandoConCuenta = 2 Then
                            ctlpa._MontoBs = dgvDetalle.Rows(Y).Cells("Debe").Value
                            ctlpa._cuentaID = 1
                        Else
                            ctlpa._nroTarjeta = ""
                            ctlpa._MontoBs = dgvDetalle.Rows(Y).Cells("Debe").Value
                        End If

                        ctlpa._transaccionId = 0
                        Dim preciof As Double = dgvDetalle.Rows(Y).Cells("Debe").Value
                        ' Account 4 receives the advance. If the advance covers only part of the
                        ' debt, it is inserted first under account 4 and the rest then goes to the
                        ' original account: an advance of 30 on a debt of 50 gives 30 and 20.
                        ' Otherwise the whole debt goes to account 4 and the advance shrinks by
                        ' that amount.
                        If MontoAnticipoH > 0 Then
                            If MontoAnticipoH < dgvDetalle.Rows(Y).Cells("Debe").Value Then 'pago parcial con anticipo
                                Dim MontoAgrego As Double = ctlpa._MontoBs - MontoAnticipoH
                                Dim Cuenta As Integer = ctlpa._cuentaID
                                ctlpa._cuentaID = 4
                                ctlpa._MontoBs = MontoAnticipoH
                                MontoAnticipoH = 0
                                ctlpa.Insertar(mpagar, _meseroIDlogged)
                                ctlpa._cuentaID = Cuenta
                                ctlpa._MontoBs = MontoAgrego
                            Else
                                ctlpa._cuentaID = 4
                                MontoAnticipoH -= dgvDetalle.Rows(Y).Cells("Debe").Value
                                ctlpa._MontoBs = dgvDetalle.Rows(Y).Cells("Debe").Value
                            End If
                        End If
                        ' The discount is the catalog price times quantity minus the debt paid: 3
                        ' × 20 against 55 gives 5.
                        ctlpa._Descuento = elprecio - preciof
                        ' A failed insert restores this detail's previous Pago and Debe and closes
                        ' the form. Rows handled earlier in this loop remain paid.
                        If ctlpa.Insertar(mpagar, _meseroIDlogged) > 0 Then
                        Else
                            ctlDet.PagoParcialCuenta(dgvDetalle.Rows(Y).Cells("Pago").Value, dgvDetalle.Rows(Y).Cells("Debe").Value, False)
                            MsgBox("No guardo el pago, deshaciendo el pago")
                            Me.Close()
                            Exit Sub 'PAGO INCOMPLETO
                        End If
                    End If
                Next
            End If
            ' Printing runs in its own Try, so a printer failure is logged and shown while the
            ' closing block still marks the visit.
            Try
                ' Outside fast-food mode, comandas print for all styles except 273, 166, 212 and
                ' 208, which print them only for takeaway visits. Style 46 always gets a ticket. A
                ' table-1 sale outside history also gets one, unless the style is 166, 483, 560 or
                ' 548.
                If gComidaRapida = False Then
                    ImprimiendoComandas._ImprimiendoObs = txtObservaciones.Text
                    If gStyleBoliches1 <> 273 And gStyleBoliches1 <> 166 And gStyleBoliches1 <> 212 And gStyleBoliches1 <> 208 Then
                        ImprimiendoComandas.printComandas(dgvPedido.DataSource, False, _nroOrden, CarnetConductor, chbEnMesa.Checked = False, ctlMesero1.devolverNombre(), lblMesa.Text, txtMesa.Text, chbImprimir.Checked, ctlVis.GetID(), "")
                    Else
                        If ctlVis.GetParaLlevarID() > 0 Then
                            ImprimiendoComandas.printComandas(dgvPedido.DataSource, False, _nroOrden, CarnetConductor, True, ctlMesero1.devolverNombre(), lblMesa.Text, txtMesa.Text, chbImprimir.Checked, ctlVis.GetID(), "")
                        End If
                    End If
                    If gStyleBoliches1 = 46 Then
                        ImprimiendoComandas.printTicketComidaRapida(dgvPedido.DataSource, False, _nroOrden, CarnetConductor, (chbEnMesa.Checked = False), ctlMesero1.devolverNombre(), lblMesa.Text, txtMesa.Text, chbImprimir.Checked, txtMontoPedido.Text, False, chbSopaEnTaper.Checked, False, ctlVis.GetID())
                    Else
                        If gStyleBoliches1 = 166 Or gStyleBoliches1 = 483 Or gStyleBoliches1 = 560 Or gStyleBoliches1 = 548 Then
                            'NO IMPRIME TICKET
                        Else
                            If (ctlMesa1.GetID = 1 And _desdeHistorico = False) Then
                                ImprimiendoComandas.printTicketComidaRapida(dgvPedido.DataSource, False, _nroOrden, CarnetConductor, (chbEnMesa.Checked = False), ctlMesero1.devolverNombre(), lblMesa.Text, txtMesa.Text, chbImprimir.Checked, txtMontoPedido.Text, False, chbSopaEnTaper.Checked, False, ctlVis.GetID())
                            End If
                        End If
                    End If

                    Dim ctlimp As New ctlImpresoras
                    ' Without a physical invoice printer, a table-1 sale prints a ticket for style
                    ' 290 and otherwise only shows a message.
                    If ctlimp.DevolverImprimirFacturaFisico().Length = 0 And (ctlMesa1.GetID = 1) Then
                        If gStyleBoliches1 = 290 Then
                            ImprimiendoComandas.printTicketComidaRapida(dgvPedido.DataSource, False, _nroOrden, CarnetConductor, (chbEnMesa.Checked = False), ctlMesero1.devolverNombre(), lblMesa.Text, txtMesa.Text, chbImprimir.Checked, txtMontoPedido.Text, chbTodoSeparado.Checked, chbSopaEnTaper.Checked, False, ctlVis.GetID())
                        Else
                            MsgBox("Pagando....")
                        End If
                    End If
                Else
                    ' In fast-food mode, except under style 9 and in supermarkets, one kind of
                    ' receipt is printed, chosen by style or mode.
                    If gStyleBoliches1 <> 9 And gSupermercado = False Then
                        If (gStyleBoliches1 = 12) Then
                            printTicketComidaRapidaOriente(dgvPedido.DataSource, False, _nroOrden, CarnetConductor, (chbEnMesa.Checked = False), ctlMesero1.devolverNombre(), lblMesa.Text, txtMesa.Text, chbImprimir.Checked, txtMontoPedido.Text, chbTodoSeparado.Checked, chbSopaEnTaper.Checked)
                        ElseIf gPeluqueria Then
                            ' Salon mode prints the account total from
                            ' ToReturnCuentaTotalFromVisitaFacturacion when an account printer is
                            ' configured. Style 323 prints it without that check and then the
                            ' pension comandas.
                            Dim ctlImp2 As New ctlImpresoras
                            If ctlImp2.devolverImpresoraCuentaFisico().Length > 0 Then
                                Dim ctlDet2 As New ctlDetalleCuenta
                                Dim dtTotal As DataTable = ctlDet2.ToReturnCuentaTotalFromVisitaFacturacion(ctlVis.GetID(), 0)
                                ImprimiendoComandas.printCuentaTotalFactura(dtTotal, "", "", True, _nroOrden, ctlVis.GetID(), False, CarnetConductor, Telefono)
                            End If
                        ElseIf gStyleBoliches1 = 323 Then
                            Dim dtTotal As DataTable = ctlDet.ToReturnCuentaTotalFromVisitaFacturacion(ctlVis.GetID(), 0)
                            ImprimiendoComandas.printCuentaTotalFactura(dtTotal, "", "", True, _nroOrden, ctlVis.GetID(), False, CarnetConductor, Telefono)
                            printComandasPensionado()
                        ElseIf gStyleBoliches1 <> 208 And gStyleBoliches1 <> 166 And gStyleBoliches1 <> 195 And gStyleBoliches1 <> 212 Then
                            ImprimiendoComandas._ImprimiendoObs = txtObservaciones.Text
                            ' Style 246 sums PrecioOri × Cantidad and the row totals, and passes
                            ' their difference as the discount: PrecioOri 10, quantity 2 and total
                            ' 18 give 2. The delivery note is issued twice with the same data. The
                            ' order number and observations are then cleared for the next sale.
                            If gStyleBoliches1 = 246 Then
                                Dim informe As New FrmInforme
                                Dim totalNota As Double
                                Dim diferencia As Double = 0
                                Dim ctlMes As New ctlMeseros
                                Dim ctlcuent As New ctlCuentas
                                Dim dtdetalleTempo As DataTable = dgvPedido.DataSource
                                ctlMes.SetMeseroID(_meseroIDlogged)
                                For t = 0 To dtdetalleTempo.Rows.Count - 1
                                    diferencia += dtdetalleTempo.Rows(t)("PrecioOri") * dtdetalleTempo.Rows(t)("Cantidad")
                                    totalNota += dtdetalleTempo.Rows(t)("Total")
                                Next
                                informe.rptNotaEntregaIxlerex(
                                ctlVis.GetID(),
                                cboCliente.Text,
                                Now(),
                                _nroOrden,
                                txtMontoPedido.Text,
                                ctlMes.devolverNombre(),
                                ctlcuent.DevolverCuenta(_pagandoConCuenta), txtObservaciones.Text, diferencia - totalNota)
                                informe.rptNotaEntregaIxlerex(
                                ctlVis.GetID(),
                                cboCliente.Text,
                                Now(),
                                _nroOrden,
                                txtMontoPedido.Text,
                                ctlMes.devolverNombre(),
                                ctlcuent.DevolverCuenta(_pagandoConCuenta), txtObservaciones.Text, diferencia - totalNota)
                                _nroOrden = 0
                                txtObservaciones.Text = ""
                            Else
                                ' Styles 343, 486 and 290 skip the account print and go straight
                                ' to the extra-copy check.
                                If gStyleBoliches1 = 343 Or gStyleBoliches1 = 486 Or gStyleBoliches1 = 290 Then
                                    GoTo GOENVIO
                                End If
                                Dim ctlconfig As New ctlConfiguraciones
                                ' Style 196 prints the account when the invoice format setting is
                                ' 2. Style 500 prints the new account format only when an account
                                ' printer is configured. Other styles print the ticket.
                                Dim factura As Integer = ctlconfig.devolverCuentaFormatoFactura1()
                                If factura = 2 And gStyleBoliches1 = 196 Then
                                    printCuenta(False, "CUENTA", _nroOrden, CarnetConductor, "")
                                Else
                                    If (gStyleBoliches1 = 500) Then
                                        Dim ctlImp1 As New ctlImpresoras
                                        If ctlImp1.devolverImpresoraCuentaFisico().Length = 0 Then

                                        Else
                                            ImprimiendoComandas.printCuentaNewFormat2("", "Consumidor Final", "0", "", _nroOrden, getVisitaID(), 0, "", txtMontoPedido.Text, "", "", Now, False, ctlImp1.devolverImpresoraCuentaFisico(), Nothing, False)
                                        End If
                                    Else
                                        ImprimiendoComandas.printTicketComidaRapida(dgvPedido.DataSource, False, _nroOrden, CarnetConductor, (chbEnMesa.Checked = False), ctlMesero1.devolverNombre(), lblMesa.Text, txtMesa.Text, chbImprimir.Checked, txtMontoPedido.Text, chbTodoSeparado.Checked, chbSopaEnTaper.Checked, False, ctlVis.GetID())
                                    End If
                                End If
                            End If
' When no invoice printer is configured and double invoicing is enabled, one more ticket is
' printed.
GOENVIO:
                            Dim ctlimp2 As New ctlImpresoras
                            If ctlimp2.DevolverImprimirFacturas().Length = 0 Then
                                Dim ctlconfig As New ctlConfiguraciones
                                If ctlconfig.DevolverDobleFactura() Then
                                    ImprimiendoComandas.printTicketComidaRapida(dgvPedido.DataSource, False, _nroOrden, CarnetConductor, (chbEnMesa.Checked = False), ctlMesero1.devolverNombre(), lblMesa.Text, txtMesa.Text, chbImprimir.Checked, txtMontoPedido.Text, chbTodoSeparado.Checked, chbSopaEnTaper.Checked, False, ctlVis.GetID())
                                End If
                            End If
                        End If
                    End If
                    ' Supermarkets print the account total when an account printer is set, plus
                    ' the extra ticket under the same double-invoice rule.
                    If gSupermercado Then
                        Dim ctlimp1 As New ctlImpresoras
                        If ctlimp1.devolverImpresoraCuentaFisico().Length > 0 Then
                            Dim dtTotal As DataTable
                            Dim ctlDet1 As New ctlDetalleCuenta
                            dtTotal = ctlDet1.ToReturnCuentaTotalFromVisitaFacturacion(ctlVis.GetID(), 0)
                            ImprimiendoComandas.printCuentaTotalFactura(dtTotal, "", "", True, _nroOrden, ctlVis.GetID(), False, CarnetConductor, Telefono)
                            If ctlimp1.DevolverImprimirFacturas().Length = 0 Then
                                Dim ctlconfig As New ctlConfiguraciones
                                If ctlconfig.DevolverDobleFactura() Then
                                    ImprimiendoComandas.printTicketComidaRapida(dgvPedido.DataSource, False, _nroOrden, CarnetConductor, (chbEnMesa.Checked = False), ctlMesero1.devolverNombre(), lblMesa.Text, txtMesa.Text, chbImprimir.Checked, txtMontoPedido.Text, chbTodoSeparado.Checked, chbSopaEnTaper.Checked, False, ctlVis.GetID())
                                End If
                            End If
                        End If
                    End If
                    ' Kitchen comandas then print for the remaining styles. Style 9 and styles 481
                    ' and 543 use their own formats, and style 323 prints none.
                    If Not gSupermercado And gStyleBoliches1 <> 208 And gStyleBoliches1 <> 166 And gStyleBoliches1 <> 2 And gStyleBoliches1 <> 101 And gStyleBoliches1 <> 195 And gStyleBoliches1 <> 212 And gStyleBoliches1 <> 389 And gStyleBoliches1 <> 268 Then
                        If gStyleBoliches1 = 9 Then
                            ImprimiendoComandas.printComandasLormeren(dgvPedido.DataSource, False, _nroOrden, CarnetConductor, chbEnMesa.Checked = False, ctlMesero1.devolverNombre(), lblMesa.Text, txtMesa.Text, chbImprimir.Checked)
                        Else
                            If gStyleBoliches1 = 481 Or gStyleBoliches1 = 543 Then
                                ImprimiendoComandas.printComandasGarveVik(dgvPedido.DataSource, False, _nroOrden, CarnetConductor, chbEnMesa.Checked = False, ctlMesero1.devolverNombre(), lblMesa.Text, txtMesa.Text, chbImprimir.Checked, ctlVis.GetID())
                            Else
                                If gStyleBoliches1 <> 323 Then
                                    ImprimiendoComandas.printComandas(dgvPedido.DataSource, False, _nroOrden, CarnetConductor, chbEnMesa.Checked = False, ctlMesero1.devolverNombre(), lblMesa.Text, txtMesa.Text, chbImprimir.Checked, ctlVis.GetID(), "")
                                End If
                            End If
                        End If
                    End If
                    ' Without a physical invoice printer, style 290 prints a ticket and every
                    ' style shows a message. The delivery label is then cleared for the next
                    ' order.
                    Dim ctlimp4 As New ctlImpresoras
                    If ctlimp4.DevolverImprimirFacturaFisico().Length = 0 Then
                        If gStyleBoliches1 = 290 Then
                            ImprimiendoComandas.printTicketComidaRapida(dgvPedido.DataSource, False, _nroOrden, CarnetConductor, (chbEnMesa.Checked = False), ctlMesero1.devolverNombre(), lblMesa.Text, txtMesa.Text, chbImprimir.Checked, txtMontoPedido.Text, chbTodoSeparado.Checked, chbSopaEnTaper.Checked, False, ctlVis.GetID())
                        End If
                        MsgBox("Pagando....")
                    End If
                    lblTipoEnvio.Text = ""
                End If
            Catch ex As Exception

                ' The log line holds the time, the method name, the message and the stack trace,
                ' and is appended to error.log relative to the working folder.
                Dim mensajeError As String = String.Format(
            "{0:yyyy-MM-dd HH:mm:ss} - Error en {1}: {2} | StackTrace: {3}",
            DateTime.Now, System.Reflection.MethodBase.GetCurrentMethod.Name, ex.Message, ex.StackTrace)
                File.AppendAllText("error.log", mensajeError & vbCrLf)
                MsgBox(ex.Message)
            End Try
        Catch ex As Exception
            Dim mensajeError As String = String.Format(
            "{0:yyyy-MM-dd HH:mm:ss} - Error en {1}: {2} | StackTrace: {3}",
            DateTime.Now, System.Reflection.MethodBase.GetCurrentMethod.Name, ex.Message, ex.StackTrace)
            File.AppendAllText("error.log", mensajeError & vbCrLf)
            MsgBox(ex.Message)
        End Try

        ' Runs even after Exit Try. Payments made with other accounts are printed, style 231
        ' prints a paid receipt, and fast-food visits are marked as printed.
        Try
            ImprimiendoComandas.imprimirPagandoConOtrasCuentas(_pagandoConCuenta, txtMontoPedido.Text, ctlVis.GetID(), txtMesa.Text)
            If gStyleBoliches1 = 231 Then
                printCuenta(False, "BOLETA COBRADA", _nroOrden, CarnetConductor, "")
            End If
            If gComidaRapida Then
                ctlVis.UpdateImprimioCuenta(ctlVis.GetID(), _meseroIDlogged)
            End If
            ' Ocupar1 decides how the form ends. For history, secondary and waiting orders the
            ' form closes on True and reloads its grids on False.
            If _desdeHistorico Or _pedidoSecundario Or _pedidoEspera Then
                If _pedidoEspera Then
                    If ctlVis.Ocupar1() Then
                        Me.Close()
                        Exit Sub
                    End If
                    recargarGrillasData()
                    Exit Sub
                Else
                    If ctlVis.Ocupar1() Then
                        Me.Close()
                        Exit Sub
                    End If
                    recargarGrillasData()
                    Exit Sub
                End If

            Else
                ' Fast-food mode resets for the next sale either way. On False it warns first,
                ' because the order may need checking against duplicates.
                If gComidaRapida Then
                    If ctlVis.Ocupar1() Then
                        reiniciarCuenta1()
                    Else
                        MsgBox("Revise las cuentas, para no duplicar el pedido")
                        reiniciarCuenta1()
                    End If
                Else
                    ' Other modes close on True. On False they close for table 1 and reload the
                    ' grids otherwise.
                    If ctlVis.Ocupar1() Then
                        Me.Close()
                        Exit Sub
                    Else
                        If ctlMesa1.GetID = 1 Then
                            Me.Close()
                            Exit Sub
                        End If
                        recargarGrillasData()
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            Dim mensajeError As String = String.Format(
            "{0:yyyy-MM-dd HH:mm:ss} - Error en {1}: {2} | StackTrace: {3}",
            DateTime.Now, System.Reflection.MethodBase.GetCurrentMethod.Name, ex.Message, ex.StackTrace)
            File.AppendAllText("error.log", mensajeError & vbCrLf)
            MsgBox(ex.Message)
            ' An error here closes the form, so the reset steps after this block are skipped.
            Me.Close()
            Exit Sub
        End Try
        ' Reached only in fast-food mode for normal orders without errors; every other path has
        ' already left the method. The takeaway options are unticked, and the listed styles
        ' display the next order number from the counter.
        chbTodoSeparado.Checked = False
        chbSopaEnTaper.Checked = False
        If gStyleBoliches1 = 172 Or gStyleBoliches1 = 268 Or gStyleBoliches1 = 389 Or gStyleBoliches1 = 488 Or gStyleBoliches1 = 500 Or gStyleBoliches1 = 501 Or gStyleBoliches1 = 519 Then
            LblOrden.Visible = True
            Dim ctlagg As New ctlConfiguraciones
            LblOrden.Text = "Orden :" & ctlagg.devolverNroOrden()

        End If
        txtProducto.Focus()
    End Sub


End Class
