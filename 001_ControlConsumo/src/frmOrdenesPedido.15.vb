' Handles billing and account reset for the order form. The invoice button checks a printer
' setting, then funcImprimirFactura2 runs. It may void an existing invoice and move cover rows to
' another visit. It saves or discards pending dgvPedido rows, sums the account detail and opens
' frmFacturacion1 modally with that total. Account state is shared through form fields such as
' _nroOrden, _pagandoConCuenta and _NroTarjeta1 and through the ctlVis/ctlDet objects, and
' reiniciarCuenta1 puts them back to defaults. The service checkbox checks permissions and logs a
' reason before recalculaEl10 runs, and every path of recalculaEl10 ends in recargarGrillasData,
' which rebinds both grids and txtTotal.
Imports System.IO.Ports
Imports System.Math
Imports Syncfusion.Windows.Forms.Grid
Imports Newtonsoft
Imports Newtonsoft.Json
Imports ConfigRennelor.configuration
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral
Imports ControlConsumoLib.BD

Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

    ''' <summary>
    ''' Invoicing runs only when DevolverImprimirFacturaFisico returns a non-empty string; otherwise
    ''' the click does nothing.
    ''' </summary>
    Private Sub butFactura_Click(sender As Object, e As EventArgs) Handles butFactura.Click
        Dim imp As New ctlImpresoras
        If imp.DevolverImprimirFacturaFisico.Length > 0 Then
            funcImprimirFactura2()
        End If

    End Sub

    Sub funcImprimirFactura2()
        ' The visit is flagged as invoice-printed before any prompt, so the flag stays set even if
        ' the user declines the void question below and the routine exits.
        ctlVis.UpdateImprimioFactura(ctlVis.GetID, _meseroIDlogged)
        ' For style 162, numeric observation text replaces _nroOrden; empty or non-numeric text
        ' keeps the current value.
        If gStyleBoliches1 = 162 Then
            If txtObservaciones.Text <> "" And IsNumeric(txtObservaciones.Text) Then
                _nroOrden = txtObservaciones.Text
            End If
        End If
        Dim objFactura As New ctlFacturas

        Dim x2 As Boolean
        Dim x3 As Integer
        ' visitatieneFactura returns the existing invoice number and fills x2 and x3 by reference;
        ' those two values are passed on unchanged to AnularFactura1.
        Dim r3 = objFactura.visitatieneFactura(ctlVis.GetID, x2, x3)
        If r3 > 0 Then
            ' DefaultButton2 makes No the default, so pressing Enter leaves the existing invoice
            ' and exits without invoicing.
            Dim Result = MsgBox("Esta cuenta ya tiene una factura con el nro " & r3 & ", desea anularla y crear una nueva?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, " con factura ")
            If Result = Windows.Forms.DialogResult.Yes Then
                Dim clsanular As New clsAnularFacturas
                clsanular.AnularFactura1(objFactura.GetFacturaID, True, Now, True, ctlMesero1.GetMeseroID, "Esta cuenta tiene una nueva factura", x2, 2, x3)
            Else
                Exit Sub
            End If
        End If

        If gStyleBoliches1 = 228 Then
            Dim Result = MsgBox("Mover los covers a mesa COVERS antes de facturar?", MsgBoxStyle.YesNo, " Covers ")
            If Result = Windows.Forms.DialogResult.Yes Then
                ' The left join gives a null VisID when the COVERS table has no visit with EnMesa
                ' set, and NZ turns that into 0. Rows(0) requires a table named COVERS to exist.
                Dim T3 = ConsultaVer("select Mesas.ID as Mesa, Visitas.ID as VisID from Mesas left join Visitas  on Visitas.MesaID = Mesas.ID and Visitas.EnMesa=" & armarBolean(1) & " where Mesas.Nombre like 'COVERS'")
                Dim ewty As Integer = CType(NZ(T3.Rows(0)("VisID"), 0), Integer)
                ' With no open visit on COVERS, a new visit is saved for that table and its new ID
                ' becomes the destination.
                If ewty = 0 Then
                    Dim qwer As Integer = CType(NZ(T3.Rows(0)("Mesa"), 0), Integer)
                    Dim Vis As New ctlVisitas
                    Vis.SetID(0)
                    Vis.Save(Now, qwer, 0, 0, 0, "", ctlMesero1.GetMeseroID)
                    ewty = Vis.GetID
                End If
                ' Each cover row of the current visit is reassigned to the destination visit one
                ' at a time. The move is logged and recalculaEl10 runs because the current account
                ' changed.
                Dim dt = ctlDet.ToReturnCovers(ctlVis.GetID)
                For i = 0 To dt.Rows.Count - 1
                    Dim metodopagobolicheParticularQueApareceElVuelto As New ctlDetalleCuenta
                    metodopagobolicheParticularQueApareceElVuelto.SetID(dt.Rows(i)("ID"))
                    metodopagobolicheParticularQueApareceElVuelto.traspasarAvisitaId(ewty)
                Next
                Dim clsLogg = New clsLogg
                clsLogg.Insertar("Mover Covers", "De " & txtMesa.Text & "/" & ctlVis.GetID & " a Covers/" & ewty, _meseroIDlogged)
                recalculaEl10()
            End If
        End If

        Dim TotalMontoFactura As Double = 0
        ' Pending rows are saved to the account on Yes or discarded on No. Both branches then
        ' clear dgvPedido and sum the detail grid for the invoice total.
        If dgvPedido.RowCount > 0 Then
            Dim result = MsgBox("Hay productos seleccionados, desea agregarlos a la cuenta?", MsgBoxStyle.YesNo, " Nuevo items ")
            If result = Windows.Forms.DialogResult.Yes Then
                ' cutRowCount is the last index saved. Style 45 leaves out the final grid row,
                ' e.g. 5 rows saves indices 0 to 3.
                Dim cutRowCount As Integer = dgvPedido.RowCount - 1
                If gStyleBoliches1 = 45 Then
                    cutRowCount = cutRowCount - 1
                End If
                Dim tienecombo As Boolean = False
                ' In pension mode this check runs over all rows before any row is saved. A product
                ' whose second EsPaquete output is positive needs a selected client, otherwise
                ' nothing is written and the routine exits.
                If gPensiones Then
                    For i = 0 To dgvPedido.RowCount - 1
                        If dgvPedido.Rows(i).Cells("Cantidad").Value > 0 Then
                            ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(i).Cells("ProductoID").Value))
                            Dim tx As Integer
                            Dim combo As Integer
                            ctlPro.EsPaquete(tx, combo)
                            If combo > 0 Then
                                If cboCliente.SelectedValue = 0 Then
                                    MsgBox("Seleccione un cliente por favor")
                                    Exit Sub
                                End If
                            End If
                        End If

                    Next
                End If
                For i = 0 To cutRowCount
                    ' Captures the quantity before Save1 so the cell can be restored afterwards
                    ' and the package steps below use the original amount.
                    Dim CantidadOriginalEnPedido = CDbl(dgvPedido.Rows(i).Cells("Cantidad").Value)
                    If dgvPedido.Rows(i).Cells("Cantidad").Value > 0 Then
                        Dim fechaSeleccionada As Date = Now
                        ' For style 220 takeaway visits, the pickup date picker replaces the
                        ' current time as the saved date.
                        If gStyleBoliches1 = 220 Then
                            If ctlVis.GetParaLlevarID > 0 Then
                                fechaSeleccionada = dtpPasaraAbuscar.Value
                            End If
                        End If
                        ' SetID with the row's ID selects the detail record that Save1 writes.
                        ctlDet.SetID(dgvPedido.Rows(i).Cells("ID").Value)
                        ctlDet.Save1(dgvPedido.Rows(i).Cells("Cantidad").Value, fechaSeleccionada, ctlVis.GetID, dgvPedido.Rows(i).Cells("ProductoID").Value, dgvPedido.Rows(i).Cells("Precio").Value, 0, dgvPedido.Rows(i).Cells("Total").Value, False, dgvPedido.Rows(i).Cells("MeseroID").Value, dgvPedido.Rows(i).Cells("ManejarStock").Value, dgvPedido.Rows(i).Cells("ProductosCombo").Value, False, _pagandoConCuenta, _meseroIDlogged, NZ(dgvPedido.Rows(i).Cells("Observaciones").Value, ""), cboCliente.SelectedValue, tienecombo, 0, _nroOrden, 0, dgvPedido.Rows(i).Cells("AlmacenId").Value, ctlVis.GetParaLlevarID > 0, 0, _NroTarjeta1)
                    End If
                    If CantidadOriginalEnPedido <> dgvPedido.Rows(i).Cells("Cantidad").Value Then
                        dgvPedido.Rows(i).Cells("Cantidad").Value = CantidadOriginalEnPedido
                    End If

                    ' Pension package handling: zero-price rows consume the client's active
                    ' package, and priced rows create a new package period.
                    If gPensiones Then
                        'carga directo
                        If dgvPedido.Rows(i).Cells("Precio").Value = 0 Then
                            ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(i).Cells("ProductoID").Value))
                            Dim tx As Integer
                            Dim combo As Integer
                            ctlPro.EsPaquete(combo, tx)
                            Dim obj As New ctlDetalleCuentas_Paquetes
                            obj.ClienteTienePaqueteVigente(cboCliente.SelectedValue)
                            If combo = 1 Or tx = 1 Then
                                ' Writes one usage record per unit, then adds the quantity to the
                                ' used count. E.g. quantity 3 gives three usage records and +3
                                ' used.
                                For a = 0 To dgvPedido.Rows(i).Cells("cantidad").Value - 1
                                    obj.SetUsoPaqueteID(0)
                                    obj.GuardarUsoPaquete(Now, obj.GetDetalleCuenta_PaqueteID)
                                Next
                                obj.ActualizarCantidadUsada(obj.GetDetalleCuenta_PaqueteID, dgvPedido.Rows(i).Cells("cantidad").Value)
                            End If
                        Else
                            ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(i).Cells("ProductoID").Value))
                            Dim tx As Integer
                            Dim combo As Integer
                            ctlPro.EsPaquete(combo, tx)
                            Dim obj As New ctlDetalleCuentas_Paquetes
                            obj.ClienteTienePaqueteVigente(cboCliente.SelectedValue)
                            Dim vto As Date
                            ' If the client's package expired more than 14 days ago, the new
                            ' period starts today; otherwise it extends from the existing expiry
                            ' date.
                            If obj.GetFechaxpiracion < Today.AddDays(-14) Then
                                vto = Today()
                            Else
                                vto = obj.GetFechaxpiracion
                            End If

                            If (tx > 0 Or combo > 0) Then
                                obj.SetDetalleCuenta_PaqueteID(0)
                                ' combo is a day count: multiples of 30 become months, so 60 adds
                                ' 2 months while 45 adds 45 days. When only tx is positive, combo
                                ' 0 gives 0 Mod 30 = 0 and no time is added. The quantity stored
                                ' is tx times the ordered quantity.
                                If combo Mod 30 = 0 Then
                                    obj.GuardarDetalleCuentas_Paquete(tx * CantidadOriginalEnPedido, 0, vto.AddMonths(combo / 30), ctlDet.GetID)
                                Else
                                    obj.GuardarDetalleCuentas_Paquete(tx * CantidadOriginalEnPedido, 0, vto.AddDays(combo), ctlDet.GetID)
                                End If
                            End If
                        End If
                    End If

                Next
                ' Removes cutRowCount2 + 1 rows, each at the current cell's row index, matching
                ' the number of rows the loop above processed.
                Dim cutRowCount2 As Integer = dgvPedido.RowCount - 1
                If gStyleBoliches1 = 45 Then
                    cutRowCount2 = cutRowCount2 - 1
                End If
                Do While cutRowCount2 >= 0
                    dgvPedido.Rows.RemoveAt(dgvPedido.CurrentCell.RowIndex)
                    cutRowCount2 = cutRowCount2 - 1
                Loop

                CalcularMontoPedido()

                ' Sums Debe plus Pago for rows whose Borrada flag is not set; a null flag counts
                ' as not deleted. E.g. Debe 50 and Pago 20 add 70.
                For i = 0 To dgvDetalle.Rows.Count - 1
                    If NZ(dgvDetalle.Rows(i).Cells("Borrada").Value, False) = False Then
                        TotalMontoFactura = TotalMontoFactura + (NZ(dgvDetalle.Rows(i).Cells("Debe").Value, 0) + NZ(dgvDetalle.Rows(i).Cells("Pago").Value, 0))
                    End If
                Next
                ' For every table except ID 1, the view switches to TabPage2.
                If ctlMesa1.GetID <> 1 Then
                    TabControl1.SelectedTab = TabPage2
                    TabPage2.Select()
                End If
            Else
                While (dgvPedido.Rows.Count > 0)
                    dgvPedido.Rows.RemoveAt(0)
                End While

                CalcularMontoPedido()

                For i = 0 To dgvDetalle.Rows.Count - 1
                    If NZ(dgvDetalle.Rows(i).Cells("Borrada").Value, False) = False Then
                        TotalMontoFactura = TotalMontoFactura + (NZ(dgvDetalle.Rows(i).Cells("Debe").Value, 0) + NZ(dgvDetalle.Rows(i).Cells("Pago").Value, 0))
                    End If
                Next
                If ctlMesa1.GetID <> 1 Then
                    TabControl1.SelectedTab = TabPage2
                    TabPage2.Select()
                End If
            End If

        Else
            ' totalrodamiento adds Debe from every row, including deleted ones, for display in
            ' txtTotal. The invoice total still skips rows flagged Borrada.
            Dim totalrodamiento As Double = 0
            For i As Integer = 0 To dgvDetalle.Rows.Count - 1
                totalrodamiento += NZ(dgvDetalle.Rows(i).Cells("Debe").Value, 0)
                If NZ(dgvDetalle.Rows(i).Cells("Borrada").Value, False) = False Then
                    TotalMontoFactura = TotalMontoFactura + (NZ(dgvDetalle.Rows(i).Cells("Debe").Value, 0) + NZ(dgvDetalle.Rows(i).Cells("Pago").Value, 0))
                End If
            Next
            txtTotal.Text = totalrodamiento
            If Not (_desdeHistorico And gComidaRapida) Then
                TabControl1.SelectedTab = TabPage2
                TabPage2.Select()
            End If
        End If

        ' Table ID 1 takes the branch below, which bills txtMontoPedido for a new order or the
        ' detail total when _desdeHistorico is set.
        If ctlMesa1.GetID <> 1 Then
            If gStyleBoliches1 = 335 Then

                ' For style 335, the order number comes from the first detail row of the visit, or
                ' 0 when the visit has no rows.
                Dim ewer As DataTable = ConsultaVer("select orden from DetalleCuenta where VisitaID =" & getVisitaID())
                If ewer.Rows.Count > 0 Then
                    _nroOrden = ewer.Rows(0)(0)
                Else
                    _nroOrden = 0
                End If

            End If

            ' A zero or negative total stops here with a message, and frmFacturacion1 is not
            ' opened.
            If TotalMontoFactura > 0 Then
                Dim mas As New frmFacturacion1
                mas.iniQrupones(ResultadoQrupones)
                mas._tipoUsuarioID = _tipoUsuarioID
                ' Change is forwarded only for account payment modes 1 and 2; any other mode sends
                ' -9999 instead.
                Dim ccc As Double = CDbl(txtCambio2.Text)
                If _pagandoConCuenta = 1 Or _pagandoConCuenta = 2 Then
                Else
                    ccc = -9999
                End If
                mas.ini_(ctlVis.GetID, 0, TotalMontoFactura, _nroOrden, ctlVis.GetParaLlevarID, ctlMesero1.GetMeseroID, "", "", ccc, _tipoUsuarioID, _pagandoConCuenta, ctlMesa1.GetID)
                ' When txtTotal reads zero, the payment mode is reloaded from the visit's account
                ' after ini_ has already received the previous value.
                If Convert.ToDouble(txtTotal.Text) = 0 Then
                    Dim otc As New ctlCuentas
                    _pagandoConCuenta = otc.devolverCuentaXVenta(ctlVis.GetID)
                End If
                mas._Visitas = ctlVis.GetID
                mas.Owner = Me
                ' ShowDialog blocks until billing closes. The coupon result is then cleared so a
                ' later invoice starts without it.
                mas.ShowDialog()
                ResultadoQrupones = Nothing
                Me.Focus()
            Else
                MsgBox("Venta con monto cero")
            End If
        Else
            If _desdeHistorico = False Then
                'Si esta pagando el pedido nuevo del mesero
                If Convert.ToDouble(txtMontoPedido.Text) > 0 Then
                    ' New-order billing for table ID 1 uses txtMontoPedido as the amount, passes
                    ' order number 0 and reads change from txtCambio.
                    Dim mas As New frmFacturacion1
                    mas.iniQrupones(ResultadoQrupones)
                    Dim ccc As Double = CDbl(txtCambio.Text)
                    If _pagandoConCuenta = 1 Or _pagandoConCuenta = 2 Then
                    Else
                        ccc = -9999
                    End If
                    mas.ini_(ctlVis.GetID, 0, CDbl(txtMontoPedido.Text), 0, ctlVis.GetParaLlevarID, ctlMesero1.GetMeseroID, "", "", ccc, _tipoUsuarioID, _pagandoConCuenta, ctlMesa1.GetID)
                    mas.Owner = Me
                    mas.ShowDialog()
                    ResultadoQrupones = Nothing
                    Me.Focus()
                Else
                    MsgBox("Venta con monto cero")
                End If

            Else
                If TotalMontoFactura > 0 Then
                    Dim mas As New frmFacturacion1
                    mas.iniQrupones(ResultadoQrupones)
                    mas._tipoUsuarioID = _tipoUsuarioID
                    Dim numOrden As Integer = 0
                    ' From history on table ID 1, only style 162 forwards _nroOrden; every other
                    ' style sends 0.
                    If gStyleBoliches1 = 162 Then
                        numOrden = _nroOrden
                    Else
                        numOrden = 0
                    End If
                    Dim ccc As Double = CDbl(txtCambio2.Text)
                    If _pagandoConCuenta = 1 Or _pagandoConCuenta = 2 Then
                    Else
                        ccc = -9999
                    End If
                    mas.ini_(ctlVis.GetID, 0, TotalMontoFactura, numOrden, ctlVis.GetParaLlevarID, ctlMesero1.GetMeseroID, "", "", ccc, _tipoUsuarioID, _pagandoConCuenta, ctlMesa1.GetID)
                    mas.Owner = Me
                    mas.ShowDialog()
                    ResultadoQrupones = Nothing
                    Me.Focus()
                Else
                    MsgBox("Venta con monto cero")
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Resets the visit ID to 0 and clears payment, card, client, location and order fields. The
    ''' grids are then reloaded, so they bind to visit 0.
    ''' </summary>
    Sub reiniciarCuenta1()
        ctlVis.SetID(0)
        _Cambio = 0
        _Cancelada = False
        _pagandoConDolares = False
        _nroOrden = 0
        _TipoEnvio = 0
        _pagandoConCuenta = 1
        _pagandoConCuenta2 = 0
        _NroTarjeta1 = ""
        _NroTarjeta2 = ""
        _pagandoConDolares = False
        _pagandoConDolares2 = False
        _pagandoConMonto = 0
        _pagandoConMonto2 = 0
        _pagandoConTigoMoneyNro = 0
        _Cambio = 0
        _ClienteResponsableID = 0
        _nroOrden = 0
        _nroCuenta = 0
        _mensajeCajero = ""
        _laty_num = 0
        _lonx_num = 0
        _email = ""
        _metodoPago = ""
        txtObservaciones.Text = ""
        ' In fast-food mode the grids are reloaded only when one of them still holds rows.
        If Not gComidaRapida Then
            recargarGrillasData()
        Else
            If dgvDetalle.RowCount > 0 Or dgvTotal.RowCount > 0 Then
                recargarGrillasData()
            End If
        End If

        txtPagandoCon.Text = "0"

        If gStyleBoliches1 = 198 Then
            dtpFechaEntrega.Value = Now.AddDays(1)
        End If

        ' Every style except 550 resets the in-table checkbox from getServirEnMesa.
        If gStyleBoliches1 <> 550 Then
            chbEnMesa.Checked = getServirEnMesa()
        End If
        _pagandoConCuenta = 1
        volverTodo()
        cboCliente.SelectedValue = 0

        If gStyleBoliches1 = 273 Then
            chbImprimir.Checked = False
        End If
        semaforoRefresh()
        ' Every dgvPedido column is set to non-sortable after the reset.
        For Each column As DataGridViewColumn In dgvPedido.Columns
            column.SortMode = Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Next
    End Sub

    ''' <summary>
    ''' Returns the shared ImprimiendoFacturahilos flag; credit payment is skipped while it is true.
    ''' </summary>
    Function checkFacturacionHilosopen() As Boolean
        If ImprimiendoFacturahilos Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Style 198 writes the delivery date into the observations before the printing check, so the
    ''' text changes even when the click then exits. The button is disabled while pagarAlCredito
    ''' runs, and the two checkboxes are cleared afterwards.
    ''' </summary>
    Private Sub butAlCredito_Click_1(sender As Object, e As EventArgs) Handles butAlCredito.Click
        If gStyleBoliches1 = 198 Then
            txtObservaciones.Text = ArmarFechaSinCaracteres(dtpFechaEntrega.Value)
        End If
        If checkFacturacionHilosopen() Then
            Exit Sub
        End If
        butAlCredito.Enabled = False
        pagarAlCredito()
        chbTodoSeparado.Checked = False
        chbSopaEnTaper.Checked = False
        butAlCredito.Enabled = True


    End Sub

    Private Sub chb10Porcent_CheckedChanged(sender As Object, e As EventArgs) Handles chb10Porcent.CheckedChanged
        ' _loading skips changes made while the form is filling itself.
        If _loading Then
            Exit Sub
        End If
        If gManejaElServicio Then
            ' Looks at the first service row (ProductoID 1). If that row already has a payment,
            ' the change goes to partial payment and this handler exits. The loop stops at that
            ' first service row.
            For i As Integer = 0 To dgvDetalle.Rows.Count - 1
                If dgvDetalle.Rows(i).Cells("ProductoID").Value = 1 Then 'el servicio
                    If dgvDetalle.Rows(i).Cells("Pago").Value <> 0 Then
                        MsgBox("Ya ha realizado un pago de servicio, este cambio lo debe hacer desde el pago parcial")
                        LlamarPagoparcial()

                        Exit Sub
                    Else
                        Exit For
                    End If
                End If
            Next
            ' Unchecking after the account was printed is allowed only for user types 1 and 7, or
            ' type 3 with the listed styles, and only while the visit has no invoice. Type 2 is
            ' blocked even before printing. Setting Checked back to True raises this handler
            ' again, which skips this block and runs recalculaEl10.
            If Not chb10Porcent.Checked Then
                If ctlVis.DevolverImprimioCuenta(ctlVis.GetID) Then
                    If _tipoUsuarioID = 1 Or _tipoUsuarioID = 7 Or (_tipoUsuarioID = 3 And (gStyleBoliches1 = 398 Or gStyleBoliches1 = 497 Or gStyleBoliches1 = 400 Or gStyleBoliches1 = 460 Or gStyleBoliches1 = 186)) Then
                        Dim fct As New ctlFacturas
                        If fct.buscarPorVisitaID(ctlVis.GetID, False) Then
                            MsgBox("Esta cuenta ya fue facturada! no puede sacar el servicio sin antes anular esa factura.")
                            chb10Porcent.Checked = True
                            Exit Sub
                        End If
                    Else
                        MsgBox("Contacte un administrador/supervisor para realizar esta tarea.")
                        chb10Porcent.Checked = True
                        Exit Sub
                    End If
                ElseIf _tipoUsuarioID = 2 Then
                    MsgBox("Contacte un administrador/supervisor/cajero para realizar esta tarea.")
                    chb10Porcent.Checked = True
                    Exit Sub
                End If
                ' Cancelling the input box logs an empty reason but still removes the service.
                Dim porque As String = InputBox("Porque esta sacando el servicio?")
                Dim clsLogg = New clsLogg
                clsLogg.Insertar("Borrando Servicio", "De " & txtMesa.Text & "/" & ctlVis.GetID & ", -" & porque, _meseroIDlogged)
            End If
            recalculaEl10()
        End If

    End Sub

    ''' <summary>
    ''' Fast-food visits outside the order mode, table ID 1 and takeaway visits only reload the
    ''' grids. Other visits first call recalcularElServicio with the checkbox state.
    ''' </summary>
    Sub recalculaEl10()
        If gComidaRapida And Not _PedidoComidaRapida1 Then
            recargarGrillasData()
            Exit Sub
        End If
        If ctlMesa1.GetID = 1 Or ctlVis.GetParaLlevarID > 0 Then
            recargarGrillasData()
            Exit Sub
        End If
        ctlDet.recalcularElServicio(ctlVis.GetID, chb10Porcent.Checked, 0, 0)
        recargarGrillasData()
    End Sub

    ''' <summary>
    ''' Rebinds both grids to the current visit and hides ProductoID. txtTotal is the sum of Debe in
    ''' dgvTotal, e.g. rows of 30 and 12.5 give 42.5.
    ''' </summary>
    Public Sub recargarGrillasData()
        dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)
        dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
        dgvTotal.Columns("ProductoID").Visible = False
        Dim total As Double = 0
        For e As Integer = 0 To dgvTotal.Rows.Count - 1
            total = total + dgvTotal.Rows(e).Cells("Debe").Value
        Next
        txtTotal.Text = total
    End Sub

End Class
