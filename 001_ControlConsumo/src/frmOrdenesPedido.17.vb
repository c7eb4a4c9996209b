' Closes an order on the client's credit account and then prints the documents the active venue
' style calls for. pagarAlCredito checks the client's debt ceiling and asks whether to use the
' client's advance balance. It takes the next order number, makes sure a visit exists, and posts
' the order through MeterAcuenta. It then prints invoices, tickets or command slips, and finally
' closes or resets the form. butCuentaAlcredito_Click runs the same debt check and saves any
' pending grid rows to the open visit. It can apply the advance to unpaid account lines, then
' prints a ticket and closes the form. Both paths read and write the shared visit controller
' ctlVis, the detail controller ctlDet and the global style setting.
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Math
Imports ControlConsumoLib.ImprimiendoComandas
Imports ControlConsumoLib.VariableGeneral
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports ControlConsumoLib
Imports ConfigRennelor
Imports System.Management
Imports System.Drawing.Printing


Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

#Region "Constructor"

#End Region

#Region "Atributos"
#End Region

#Region "Propiedades"

#End Region

#Region "Campos"


#End Region

#Region "Funciones"

    Public Sub pagarAlCredito()

        ' For style 162 the observations box is read as a manual order number when it holds a
        ' number; otherwise the number is zeroed.
        If configuration.gStyleBoliches1 = 162 Then


            If txtObservaciones.Text <> "" And IsNumeric(txtObservaciones.Text) Then
                _nroOrden = CInt(txtObservaciones.Text)
            Else
                _nroOrden = 0
            End If

        End If
        If gStyleBoliches1 = styleBolichesId.Galnoza_Gourmet Then


            'eliminar los que estan vacios
            For kk As Integer = dgvPedido.RowCount - 2 To 0 Step -1

                ' A cell counts as empty when NZ maps it to -1. A row with both product and
                ' quantity empty is dropped silently, while a row with only one of them empty
                ' stops the whole sale with a message.
                If NZ(dgvPedido.Rows(kk).Cells("productoID").Value, -1) = -1 _
            And NZ(dgvPedido.Rows(kk).Cells("Cantidad").Value, -1) = -1 Then
                    dgvPedido.Rows.RemoveAt(kk)
                Else
                    If NZ(dgvPedido.Rows(kk).Cells("Cantidad").Value, -1) = -1 Then
                        ' Si solo la Cantidad esta vacio avisar
                        MsgBox("El Producto " & dgvPedido.Rows(kk).Cells("Producto").Value & " no tiene cantidad")
                        Exit Sub
                    End If
                    If NZ(dgvPedido.Rows(kk).Cells("productoID").Value, -1) = -1 Then
                        MsgBox("seleccione correctamente el producto")
                        Exit Sub
                    End If

                End If

            Next
        End If

        ' A SelectedValue of 0 means no client is chosen, and the whole credit flow is skipped.
        ' Execution then falls through to the reset of the combo at the end.
        If cboCliente.SelectedValue = 0 Then
            MsgBox("Por favor seleccione el cliente")
        Else

            Dim maximaDeuda As Double
            ctlClie.DevolverMaxDeuda(cboCliente.SelectedValue, maximaDeuda)

            ' A ceiling of 0 or less skips the limit checks entirely. Example: ceiling 1000,
            ' current debt 800, order 300 gives 1000 - 300 = 700, which is below 800, so the sale
            ' is refused. An order of 150 gives 850 and is allowed.
            If maximaDeuda > 0 Then

                Dim DeudaCliente As Single

                DeudaCliente = ctlClie.ToReturnDeudaCliente(cboCliente.SelectedValue)

                If maximaDeuda < DeudaCliente Then
                    MsgBox("El cliente ha excedido su maximo monto de endeudamiento")
                    Exit Sub
                Else
                    If maximaDeuda - CDbl(txtMontoPedido.Text) < DeudaCliente Then
                        MsgBox("Al cliente no le alcanza su monto de endeudamiento")
                        Exit Sub
                    End If
                End If

            End If

            Dim usarAnticipo As Boolean = False
            Dim saldoAnticipo As Double = 0
            Dim ctlAntici As New ctlAnticipos
            Dim ctlConfi As ctlConfiguraciones
            If cboCliente.SelectedValue > 0 Then
                saldoAnticipo = ctlAntici.devolverSaldo(cboCliente.SelectedValue)

                ' The advance prompt appears only when the stored advance balance is positive.
                ' Declining sets saldoAnticipo back to 0, so MeterAcuenta receives no advance to
                ' consume.
                If saldoAnticipo > 0 Then

                    Dim caja As DialogResult

                    caja = MsgBox("El Cliente tiene " & saldoAnticipo & " Bs de anticipo, desea utilizarlo??",
                                       MsgBoxStyle.YesNo, " Anticipos ")

                    If caja = Windows.Forms.DialogResult.Yes Then
                        usarAnticipo = True
                        If txtPagandoCon.Text <> "" And txtPagandoCon.Text <> "0" Then
                            ' When a cash amount was entered, the change shown here adds the whole
                            ' advance balance to the change already in txtCambio.
                            MsgBox("Cambio " & CDbl(txtCambio.Text) + saldoAnticipo)

                        End If
                    Else
                        saldoAnticipo = 0
                    End If

                End If
            End If

            ctlConfi = New ctlConfiguraciones

            ' The current order number is read and the next value is stored right away, so the
            ' following order gets a new number. This replaces any number taken from the
            ' observations box above. Nothing later rolls the counter back when the sale is
            ' cancelled.
            _nroOrden = ctlConfi.devolverNroOrden()

            ctlConfi.GuardarNroOrden(_nroOrden + 1)

            ' In fast-food mode a visit ID of 0 means no visit exists yet, so one is saved now.
            ' Table 1 is the placeholder table used when no real table is chosen. In both branches
            ' the selected client is then made responsible for the visit.
            If gComidaRapida Then
                If ctlVis.GetID = 0 Then
                    ctlVis.SetID(0)

                    If chbEnMesa.Checked = True Then
                        'pasar a la mesa
                        If ctlMesa1.GetID > 0 Then
                            'si tiene un mesa ya
                            ctlVis.Save(Now, ctlMesa1.GetID, 0, 0, 0, txtObservaciones.Text, ctlMesero1.GetMeseroID)
                        Else
                            'Si es el comodin de la mesa
                            ctlVis.Save(Now, 1, 0, 0, 0, txtObservaciones.Text, ctlMesero1.GetMeseroID)
                        End If

                    Else
                        ' The take-away path passes table 0 and sets the fourth argument to 1,
                        ' where the table paths pass 0.
                        ctlVis.Save(Now, 0, 0, 1, 0, txtObservaciones.Text, ctlMesero1.GetMeseroID)
                    End If
                    ctlVis.responsabilizar(cboCliente.SelectedValue)
                Else
                    ctlVis.UpdateFechaVisita()
                    ctlVis.responsabilizar(cboCliente.SelectedValue)
                End If


            End If
            If _TipoEnvio > 0 Then
                ctlVis.setTipoEnvio(_TipoEnvio)
            End If

            ' MeterAcuenta posts the order to the account with the chosen advance amount. When it
            ' returns False the method stops, but the order number and the visit saved above
            ' remain in place.
            If MeterAcuenta(True, saldoAnticipo) = False Then
                Exit Sub
            End If

            ctlVis.Ocupar1(False)

            Dim nombreRecoge As String = ""
            Dim celularRecoge As String = ""

            ' When pickup identification is enabled, a dialog collects a name and a cellphone.
            ' They are stored on the visit as "name|cellphone" and also reused as the name printed
            ' on the tickets.
            If configuration.gIdentificadorPersonaRecoge = True Then


                Dim Nr As New frmRecoge
                Nr.Owner = Me

                If Nr.ShowDialog = Windows.Forms.DialogResult.OK Then
                    nombreRecoge = Nr._nombre1
                    celularRecoge = Nr._celular
                    ctlVis.ModificarIdentificador(Nr._nombre1 & "|" & Nr._celular)

                End If
                Me.Focus()
            End If

#Region "Doble Almacen"

            ' When a warehouse is selected, the same identifier setter is called with the
            ' warehouse override value, after any pickup identifier set above.
            If SeleccionaAlmacen() Then

                ctlVis.ModificarIdentificador(gAlmacenOverride.ToString)

            End If

#End Region

            If configuration.gStyleBoliches1 <> styleBolichesId.Green_Park Then


                ' The client name is cut from the combo text before "-" (style Santos_Selrifen) or
                ' before "(". For example, "ABC (12)" appends " ABC ". If the delimiter is
                ' missing, IndexOf returns -1 and Substring throws.
                If cboCliente.SelectedValue > 0 Then
                    If configuration.gStyleBoliches1 = styleBolichesId.Santos_Selrifen Then
                        nombreRecoge &= " " & cboCliente.Text.Substring(0, cboCliente.Text.IndexOf("-"))
                    Else
                        nombreRecoge &= " " & cboCliente.Text.Substring(0, cboCliente.Text.IndexOf("("))
                    End If
                End If

                Dim _resultado As Boolean = ctlClie.DevolverFacturaCredito(cboCliente.SelectedValue)
                'si el cliente es crédito y si la variable está activada para imprimir esa factura
                If gStyleBoliches1 = styleBolichesId.Sollelix_Dos_Plantas And _resultado Or gStyleBoliches1 = styleBolichesId.ImperialFullEventos Or gStyleBoliches1 = 239 Or gStyleBoliches1 = 166 Or gStyleBoliches1 = 191 Or gStyleBoliches1 = 192 Or gStyleBoliches1 = 309 Or gStyleBoliches1 = 174 Then
                    Dim ctlImpre As New ctlImpresoras
                    Dim aux = ctlImpre.DevolverImprimirFacturaFisico()
                    ' An invoice is printed only when a physical invoice printer setting is
                    ' returned.
                    If aux.Length > 0 Then
                        facturar(nombreRecoge, celularRecoge)
                    End If
                End If
                If (gSoloFacturacionGrande Or gFormatoFacturaGrande) Then
                    Dim imp As New clsFacturaGrande
                    '   IMPRIMIR TICKET CON LA FACTURA GRANDE
                    imp.imprimirCuenta(ctlVis.GetID, cboCliente.Text, CDbl(txtMontoPedido.Text), gConfiguracionID)
                Else
                    ' For style 246, valor1 sums PrecioOri times Cantidad and descuento1 sums
                    ' Total, and their difference is passed as the discount. Example: PrecioOri
                    ' 10, Cantidad 3, Total 27 gives 30 - 27 = 3. The grid's DataSource must be a
                    ' DataTable holding those columns.
                    If configuration.gStyleBoliches1 = 246 Then
                        Dim imp As New FrmInforme
                        Dim ctlMese As New ctlMeseros
                        Dim ctlFac As New ctlCuentas
                        Dim dt As DataTable
                        Dim valor1 As Double
                        Dim descuento1 As Double
                        dt = dgvPedido.DataSource
                        For i As Integer = 0 To dt.Rows.Count - 1
                            valor1 = valor1 + dt.Rows(i).Item("PrecioOri") * dt.Rows(i).Item("Cantidad")
                            descuento1 = descuento1 + dt.Rows(i).Item("Total")

                        Next


                        ctlMese.SetMeseroID(_meseroIDlogged)
                        imp.rptNotaEntregaIxlerex(ctlVis.GetID, cboCliente.Text, Now, _nroOrden, CDbl(txtMontoPedido.Text), ctlMese.devolverNombre, "Al Credito", txtObservaciones.Text, valor1 - descuento1)

                        imp.rptNotaEntregaIxlerex(ctlVis.GetID, cboCliente.Text, Now, _nroOrden, CDbl(txtMontoPedido.Text), ctlMese.devolverNombre, "Al Credito", txtObservaciones.Text, valor1 - descuento1)
                        ' The order number and observations are cleared once the style 246
                        ' delivery note has been produced.
                        _nroOrden = 0
                        txtObservaciones.Text = ""

                    Else
                        If gStyleBoliches1 = styleBolichesId.Color_World Then
                            printCuentaTotalFactura(ctlDet.ToReturnCuentaTotalFromVisitaFacturacion(ctlVis.GetID, 0), "CREDITO", "", True, _nroOrden, ctlVis.GetID, False, nombreRecoge, celularRecoge)

                        Else

                            printTicketComidaRapida(dgvPedido.DataSource,
                                                    False, _nroOrden, nombreRecoge,
                                                    Not chbEnMesa.Checked, ctlMesero1.devolverNombre, lblMesa.Text,
                                                    txtMesa.Text, chbImprimir.Checked, CDbl(txtMontoPedido.Text),
                                                    chbTodoSeparado.Checked, chbSopaEnTaper.Checked, False, ctlVis.GetID)
                        End If
                    End If
                    ' Style 163 has already printed a ticket in the branch above, and gets a
                    ' second ticket with the thirteenth flag set to True.
                    If gStyleBoliches1 = 163 Then
                        printTicketComidaRapida(dgvPedido.DataSource,
                                                False, _nroOrden, nombreRecoge,
                                       Not chbEnMesa.Checked, ctlMesero1.devolverNombre, lblMesa.Text,
                                       txtMesa.Text, chbImprimir.Checked, CDbl(txtMontoPedido.Text),
                                       chbTodoSeparado.Checked, chbSopaEnTaper.Checked, True, ctlVis.GetID)
                    End If
                End If
            End If
            ' Kitchen command slips are skipped for Color_World, Base_Camp and style 246. Here the
            ' client name replaces nombreRecoge instead of appending to it, so a pickup name is
            ' not printed on the slips when a client is selected.
            If Not (gStyleBoliches1 = styleBolichesId.Color_World) And Not (gStyleBoliches1 = styleBolichesId.Base_Camp) And Not (gStyleBoliches1 = 246) Then
                If cboCliente.SelectedValue > 0 Then
                    If gStyleBoliches1 = styleBolichesId.Santos_Selrifen Then
                        nombreRecoge = cboCliente.Text.Substring(0, cboCliente.Text.IndexOf("-"))
                    Else
                        nombreRecoge = cboCliente.Text.Substring(0, cboCliente.Text.IndexOf("("))
                    End If

                End If

                printComandas(dgvPedido.DataSource, False, _nroOrden,
                              nombreRecoge,
                              False, ctlMesero1.devolverNombre, lblMesa.Text,
                              txtMesa.Text, chbImprimir.Checked, ctlVis.GetID, "", "")
            End If
            If gStyleBoliches1 = styleBolichesId.ImperialFullEventos Then
                Dim caja As DialogResult

                caja = MsgBox(" Desea imprimir Nota de Entrega? ", MsgBoxStyle.YesNo, " Imprimir ")

                If caja = Windows.Forms.DialogResult.Yes Then
                    Dim imp As New FrmInforme
                    ' The delivery note receives the observations text as its order number, so
                    ' blank or non-numeric text is forced to "0" first.
                    If txtObservaciones.Text = "" Or Not IsNumeric(txtObservaciones.Text) Then
                        txtObservaciones.Text = "0"
                    End If
                    imp.RptNotaEntregas(ctlVis.GetID, cboCliente.SelectedValue, Now, txtObservaciones.Text, txtMontoPedido.Text, "Credito")
                    imp.Show()


                End If
                _nroOrden = 0
                txtObservaciones.Text = ""
            End If


            ' Orders opened from history, secondary orders and waiting orders close the form and
            ' return. This skips the client reset at the end of the method.
            If _desdeHistorico = True Or _pedidoSecundario = True Or _pedidoEspera = True Then
                'se debe quedar en la venta
                If _pedidoEspera = True Then
                    ctlVis.Ocupar1(False)
                End If

                Me.Close()
                Exit Sub
            Else
                If gComidaRapida Then
                    reiniciarCuenta1()
                Else
                    ' Outside fast-food mode, only the placeholder table 1 resets the account
                    ' before closing. Any other table closes the form directly.
                    If ctlMesa1.GetID = 1 Then
                        'si si es el comodin mesa
                        reiniciarCuenta1()
                        Me.Close()
                    Else
                        Me.Close()
                    End If
                End If
            End If

        End If
        ' Clearing the client leaves the combo ready for the next sale. It runs only when no
        ' earlier Exit Sub was hit.
        cboCliente.SelectedValue = 0

    End Sub

#End Region

#Region "Eventos"

    Private Sub butCuentaAlcredito_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCuentaAlcredito.Click
        ' The button is disabled while the handler runs so a second click cannot post twice. Every
        ' early exit re-enables it, and the "no client" path reaches the re-enable at the end.
        butCuentaAlcredito.Enabled = False
        'Verificar monto a Deuda
        If cboCliente.SelectedValue = 0 Then
            MsgBox("Por favor seleccione el cliente")
        Else

            Dim maximaDeuda As Double
            ctlClie.DevolverMaxDeuda(cboCliente.SelectedValue, maximaDeuda)

            If maximaDeuda > 0 Then
                ' Unlike pagarAlCredito, this check compares only the current debt with the
                ' ceiling. The amount being added now is not included.
                If maximaDeuda < ctlClie.ToReturnDeudaCliente(cboCliente.SelectedValue) Then
                    MsgBox("El cliente ha excedido su maximo monto de deuda")
                    butCuentaAlcredito.Enabled = True
                    Exit Sub
                End If

            End If

            ' For take-away visits, a delivery type of "-" means none was chosen yet. Cancelling
            ' the selection dialog aborts the credit close.
            If ctlVis.GetParaLlevarID > 0 Then
                'si es para llevar
                If ctlVis.DevolverTipoEnvio(ctlVis.GetID) = "-" Then
                    'seleccione el tipo de envio
                    Dim seltipo As New frmSeleccionarTipoEnvios1

                    seltipo._VisitaID = ctlVis.GetID
                    seltipo.Owner = Me
                    seltipo.ShowDialog()
                    If seltipo.DialogResult <> Windows.Forms.DialogResult.OK Then
                        butCuentaAlcredito.Enabled = True
                        Exit Sub
                    Else
                        Me.Focus()
                    End If
                End If
            End If

            ' Pending rows in the order grid are either saved into the visit or discarded,
            ' depending on the answer.
            If dgvPedido.RowCount > 0 Then
                Dim msg As MsgBoxResult = MsgBox("Hay productos seleccionados, desea agregarlos a la cuenta?",
                                                 MsgBoxStyle.YesNo, " Nuevo items ")


                If msg = MsgBoxResult.Yes Then
                    'Meterlos a la cuenta obteniendo el MAX idagrupar

                    Dim _usarAntici As Boolean = False
                    Dim saldoAnticipo As Double = 0
                    Dim ctlAntici As New ctlAnticipos

                    If cboCliente.SelectedValue > 0 Then

                        saldoAnticipo = ctlAntici.devolverSaldo(cboCliente.SelectedValue)

                        If saldoAnticipo > 0 Then


                            Dim montoaPagar As Double = Convert.ToDouble(txtMontoPedido.Text)

                            Dim cajax As DialogResult

                            cajax = MsgBox("El Cliente tiene " & saldoAnticipo & " Bs de anticipo, desea utilizarlo??",
                                           MsgBoxStyle.YesNo, " Anticipos ")

                            If cajax = Windows.Forms.DialogResult.Yes Then
                                _usarAntici = True
                            End If

                        End If
                    End If

                    For k As Integer = 0 To dgvPedido.RowCount - 1
                        ' Rows with a quantity of zero or less are not saved. For El_Zenvefen
                        ' take-away orders, the pickup date becomes the sale date.
                        If dgvPedido.Rows(k).Cells("Cantidad").Value > 0 Then
                            Dim fechaVenta As Date
                            fechaVenta = Now
                            ' Rows are saved one by one with the current ID from the grid. For
                            ' El_Zenvefen, a take-away order uses the pickup date as the sale
                            ' date.
                            If gStyleBoliches1 = styleBolichesId.El_Zenvefen Then
                                If ctlVis.GetParaLlevarID > 0 Then
                                    fechaVenta = dtpPasaraAbuscar.Value
                                End If
                            End If
                            ctlDet.SetID(dgvPedido.Rows(k).Cells("ID").Value)
                            ctlDet.Save1(dgvPedido.Rows(k).Cells("Cantidad").Value,
                                         fechaVenta, ctlVis.GetID, dgvPedido.Rows(k).Cells("ProductoID").Value,
                                         dgvPedido.Rows(k).Cells("Precio").Value, 0,
                                         dgvPedido.Rows(k).Cells("Total").Value, False,
                                         dgvPedido.Rows(k).Cells("MeseroID").Value,
                                         dgvPedido.Rows(k).Cells("ManejarStock").Value,
                                         NZ(dgvPedido.Rows(k).Cells("ProductosCombo").Value, ""), 0,
                                         _pagandoConCuenta, _meseroIDlogged,
                                         NZ(dgvPedido.Rows(k).Cells("Observaciones").Value, ""),
                                         cboCliente.SelectedValue, _usarAntici, 0, _nroOrden, 0, dgvPedido.Rows(k).Cells("AlmacenId").Value, ctlVis.GetParaLlevarID > 0, 0, _NroTarjeta1)
                        End If
                    Next
                    ' recalculaEl10 runs after the new lines are saved so that it sees them.
                    recalculaEl10()
                Else

                    ' Answering no removes every row from the order grid before the account lines
                    ' are processed.
                    While dgvPedido.Rows.Count > 0
                        dgvPedido.Rows.RemoveAt(0)
                    End While

                End If

            End If
            If dgvDetalle.RowCount > 0 Then

                Dim _usarAntici As Boolean = False
                Dim saldoAnticipo As Double = 0
                Dim ctlAntici As New ctlAnticipos

                If cboCliente.SelectedValue > 0 Then

                    saldoAnticipo = ctlAntici.devolverSaldo(cboCliente.SelectedValue)

                    If saldoAnticipo > 0 Then


                        Dim montoaPagar As Double = Convert.ToDouble(txtTotal.Text)

                        Dim caja As DialogResult

                        caja = MsgBox("El Cliente tiene " & saldoAnticipo & " Bs de anticipo, desea utilizarlo?",
                                       MsgBoxStyle.YesNo, " Anticipos ")

                        If caja = Windows.Forms.DialogResult.Yes Then
                            _usarAntici = True
                        End If

                    End If
                End If

                If _usarAntici Then

                    Dim ctlpagos As New clsPagos
                    ' All advance payments made in this pass share one grouping ID taken before
                    ' the loop.
                    Dim maxIDAgrupar As Integer = ctlpagos.getMaxAgruparPagoID()
                    Dim ctlPago As New clsPagos
                    Dim ctlDetalleCuenta1 As New clsDetalleCuenta
                    Dim totalPagadoFlag As Boolean
                    Dim _ctlProducto As New ctlProductos
                    Dim labelMonto As Double = 0
                    Dim montoA As Double


                    ' The advance is spent line by line in grid order until it runs out. Example:
                    ' advance 50 with lines owing 30 and 40 pays the first line in full (20 left,
                    ' fully paid) and 20 of the second line (0 left, 20 still owed). Later lines
                    ' are skipped.
                    For j = 0 To dgvDetalle.Rows.Count - 1
                        _ctlProducto.SetProductoID(dgvDetalle.Rows(j).Cells("ProductoID").Value)
                        _ctlProducto.CargarPrecio()
                        ' labelMonto is the current catalog price times the line quantity, and it
                        ' is used only for the discount below.
                        labelMonto = _ctlProducto.getPrecio * dgvDetalle.Rows(j).Cells("Cantidad").Value

                        If dgvDetalle.Rows(j).Cells("Borrada").Value = False And saldoAnticipo > 0 Then

                            totalPagadoFlag = False

                            ctlPago._Fecha = Now
                            ctlPago._MaquinaPago = My.Computer.Name

                            ctlPago._DetalleCuentaID = dgvDetalle.Rows(j).Cells("ID").Value
                            ctlPago._MontoBs = dgvDetalle.Rows(j).Cells("Debe").Value
                            ctlPago._cuentaID = 4
                            montoA = dgvDetalle.Rows(j).Cells("Debe").Value

                            If saldoAnticipo < dgvDetalle.Rows(j).Cells("Debe").Value Then

                                'el monto pagado queda como el pago que hay
                                ctlPago._MontoBs = saldoAnticipo
                                saldoAnticipo = 0 'no alcanza para pagar el resto
                            Else
                                saldoAnticipo -= dgvDetalle.Rows(j).Cells("Debe").Value
                                ctlPago._MontoBs = CDbl(dgvDetalle.Rows(j).Cells("Debe").Value)
                                totalPagadoFlag = True

                            End If


                            ReducirAnticipos(CDbl(dgvDetalle.Rows(j).Cells("Debe").Value), cboCliente.SelectedValue, dgvDetalle.Rows(j).Cells("ID").Value)
                            ' The discount is the catalog amount minus what the line owed before
                            ' payment. Example: price 12, quantity 3 and 30 owed give 36 - 30 = 6.
                            ctlPago._Descuento = labelMonto - montoA
                            ctlPago.Insertar(maxIDAgrupar, _meseroIDlogged)
                            ' The grid's paid and owed cells are updated first, and those values
                            ' are then written back through PagoParcialCuenta along with the
                            ' fully-paid flag.
                            dgvDetalle.Rows(j).Cells("Pago").Value += ctlPago._MontoBs
                            dgvDetalle.Rows(j).Cells("Debe").Value -= ctlPago._MontoBs
                            ctlDet.SetID(dgvDetalle.Rows(j).Cells("ID").Value)
                            ctlDet.PagoParcialCuenta(dgvDetalle.Rows(j).Cells("Pago").Value,
                                                     dgvDetalle.Rows(j).Cells("Debe").Value,
                                                     totalPagadoFlag, "")

                        End If
                    Next
                End If
            End If

            Dim _resultado As Boolean = ctlClie.DevolverFacturaCredito(cboCliente.SelectedValue)

            ' Same precedence as the check in pagarAlCredito: _resultado only gates
            ' Sollelix_Dos_Plantas, while styles 166, 309 and 174 always reach the printer check.
            If gStyleBoliches1 = styleBolichesId.Sollelix_Dos_Plantas And _resultado Or gStyleBoliches1 = 166 Or gStyleBoliches1 = 309 Or gStyleBoliches1 = 174 Then
                Dim ctlImpre As New ctlImpresoras
                Dim aux = ctlImpre.DevolverImprimirFacturaFisico()
                If aux.Length > 0 Then
                    facturar("", "")
                End If
            End If


            Dim clientestr1 As String = ""
            If cboCliente.SelectedValue > 0 Then
                ' This always cuts at "(", including for Santos_Selrifen, so a client whose combo
                ' text has no "(" throws here.
                clientestr1 &= " " & cboCliente.Text.Substring(0, cboCliente.Text.IndexOf("("))
            End If
            ' The closing ticket is printed from the totals grid with order number 0 and the
            ' client name cut from the combo. The amount comes from txtTotal.
            printTicketComidaRapida(dgvTotal.DataSource,
                                    False, 0, clientestr1,
                                    True, ctlMesero1.devolverNombre, lblMesa.Text, txtMesa.Text,
                                    chbImprimir.Checked,
                                    CDbl(txtTotal.Text), chbTodoSeparado.Checked, chbSopaEnTaper.Checked, True, ctlVis.GetID)



            ' The visit is released and the form closes after printing.
            ctlVis.Ocupar1(False)
            Me.Close()
        End If
        butCuentaAlcredito.Enabled = True
    End Sub


#End Region


End Class
