' Handles the checkout actions of the order form: paying the whole bill, partial payment, choosing
' the client and printing the bill. PagoTotal1 runs its steps in a fixed order: confirm the
' delivery type for takeaway visits, send or discard unsent rows in dgvPedido, ask for the payment
' detail, run QR or PagaTodo collection, record the payment through ctlDet.PagoTotalCuentaVisita2,
' release the visit with ctlVis.Ocupar1(False), then print an invoice when one is configured. Many
' branches compare configuration.gStyleBoliches1 against fixed values. Form fields such as
' _pagandoConCuenta, _Cancelada and the text of txtTotal carry state from one step to the next.
Imports CrystalDecisions.ReportSource
Imports ControlConsumoLib
Imports ConfigRennelor
Imports Syncfusion.Windows.Forms

Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

#Region "Pagando el total de la cuenta"


    ''' <summary>
    ''' Returns False whenever a step is cancelled or the payment record fails. True comes back
    ''' early in the fast-food branch, after the account is reset and without invoice printing.
    ''' Otherwise it comes back at the end, after the form has been closed and invoice printing has
    ''' run.
    ''' </summary>
    Public Function PagoTotal1() As Boolean

        ' The button's visibility gates the whole payment, so calling this while the button is
        ' hidden does nothing and returns False.
        If butPagoTotal.Visible = True Then
        Else : Return False
        End If
        Dim contador As Integer
        Dim pagotarjeta As Integer

        ' For takeaway visits whose delivery type is still "-", the selection dialog must end with
        ' OK, or the payment stops before anything is recorded.
        If ctlVis.GetParaLlevarID > 0 Then
            If (ctlVis.DevolverTipoEnvio(ctlVis.GetID) = "-") Then
                Dim FrmTipo As New frmSeleccionarTipoEnvios1
                FrmTipo._VisitaID = ctlVis.GetID
                FrmTipo.Owner = Me
                FrmTipo.ShowDialog()
                Me.Focus()
                If FrmTipo.DialogResult <> Windows.Forms.DialogResult.OK Then
                    Return False
                End If
            End If

        End If
        ' Counts rows still pending in the order grid. Under style 45 one row is left out of the
        ' count, so a grid holding a single row counts as empty.
        contador = dgvPedido.RowCount
        If configuration.gStyleBoliches1 = 45 Then
            contador = contador - 1
        End If
        ' The cashier message is shown whenever it is non-empty, before any pending-item handling.
        If (_mensajeCajero.Length > 0) Then

            MsgBox(_mensajeCajero)
        End If
        If contador > 0 Then
            ' Style 121 refuses to pay while items are unsent, rather than offering to send them.
            If configuration.gStyleBoliches1 = 121 Then
                MsgBox("Hay productos seleccionados que no se han enviado a la cuenta ")
                Return False

            End If
            Dim enviados As MsgBoxResult
            enviados = MsgBox("Hay productos seleccionados, desea agregarlos a la cuenta?", MsgBoxStyle.YesNo, " Nuevos items ")

            If enviados = MsgBoxResult.Yes Then
                ' Only a successful Enviar lets the payment go on. After it, the account grids are
                ' reloaded and recalculated before the pending rows are cleared.
                If Enviar() = False Then

                    Return False
                Else


                    recargarGrillasData()

                    recalculaEl10()

                    ' Rows are removed one at a time from the front. The grid is emptied whether
                    ' the items were sent or declined, so no unsent rows stay behind once payment
                    ' continues.
                    While dgvPedido.Rows.Count > 0
                        dgvPedido.Rows.RemoveAt(0)
                    End While
                End If
            Else

                While dgvPedido.Rows.Count > 0
                    dgvPedido.Rows.RemoveAt(0)
                End While
            End If
        End If

        ' pagotarjeta starts at 0 and is passed to the QR or PagaTodo collector and to the payment
        ' record. _Cancelada is reset here so that only a cancellation during the payment-method
        ' step below stops the payment.
        pagotarjeta = 0
        _Cancelada = False
        If ctlVis.GetParaLlevarID > 0 Then
            ' Styles 176 and -11 skip the payment-method dialog for takeaway visits. Otherwise it
            ' opens only for a positive total with account type 1 and no dollar payment.
            If configuration.gStyleBoliches1 = 176 Or configuration.gStyleBoliches1 = -11 Then

            Else
                If Convert.ToDouble(txtTotal.Text) > 0 And _pagandoConCuenta = 1 And _pagandoConDolares = False Then
                    pagandoCon(CDbl(txtTotal.Text))
                End If
            End If

        ElseIf configuration.gStyleBoliches1 = 252 Or configuration.gStyleBoliches1 = 247 Or configuration.gStyleBoliches1 = 208 Or
            configuration.gStyleBoliches1 = 121 Or configuration.gStyleBoliches1 = 210 Or configuration.gStyleBoliches1 = 295 Or
            configuration.gStyleBoliches1 = 212 Or configuration.gStyleBoliches1 = 217 Or configuration.gStyleBoliches1 = 213 Or
            configuration.gStyleBoliches1 = 270 Or configuration.gStyleBoliches1 = 458 Or configuration.gStyleBoliches1 = 221 Or
            configuration.gStyleBoliches1 = 80 Or configuration.gStyleBoliches1 = 199 Or configuration.gStyleBoliches1 = 214 Or
            _FacturaExpress = True Then
            ' For non-takeaway visits, only the listed styles or express invoicing open the
            ' payment-method dialog, and here there is no positive-total check.
            If _pagandoConCuenta = 1 And _pagandoConDolares = False Then
                pagandoCon(CDbl(txtTotal.Text))
            End If
        End If

        If _Cancelada = True Then
            Return False
        End If

        ' For QR collection, the provider number picks which credential lookup runs. Only the
        ' banderadelivery flag it fills is used afterwards, to decide whether the delivery fee
        ' joins the charged amount.
        If _pagandoConCuenta = ControlConsumoLib.VariableGeneral.gCobrosQR1 Then
            Dim banderadelivery As Boolean = False
            If ControlConsumoLib.VariableGeneral.gProveedorQR = 1 Then
                Dim CredencialQR As New ControlConsumoLib.clsCredencialesAPI
                Dim xid As Integer = 0
                Dim xbanco As String = ""
                Dim xTokenId As String = ""
                Dim xcodigoEmpresa As Integer = 0
                CredencialQR.DevolverDataQRbnb(xid, xbanco, xTokenId, banderadelivery, xcodigoEmpresa)
            ElseIf ControlConsumoLib.VariableGeneral.gProveedorQR = 2 Then
                Dim CredencialQR As clsCredencialesAPI = New clsCredencialesAPI
                Dim xTokenId As String = ""
                Dim xidempresa As String = ""
                Dim xCodigotransaccion As String = ""
                Dim xFechaVto As Date = Date.Today
                Dim xAutenticacion As String = ""
                Dim xclave As String = ""
                Dim xcodigoEmpresa As Integer = 0
                CredencialQR.DevolverDataQRMSC(xTokenId, xidempresa, xCodigotransaccion, xFechaVto, xAutenticacion, xclave, banderadelivery, xcodigoEmpresa)
            ElseIf ControlConsumoLib.VariableGeneral.gProveedorQR = 3 Then
                Dim CredencialQR As New clsCredencialesAPI
                Dim xapikey As String = ""
                Dim xapiuser As String = ""
                Dim xurl As String = ""
                Dim xcodigoEmpresa As Integer = 0
                CredencialQR.DevolverDataEconomico(xcodigoEmpresa, xapikey, xapiuser, xurl, banderadelivery)
            End If

            ' Example: a total of "120" and a delivery fee of "15" with the flag set give 135.
            ' Text that does not parse adds 0 instead of throwing.
            Dim contadorMontoTot As Double = 0
            Dim NumeroConvertido As Double = 0
            If Double.TryParse(txtTotal.Text, NumeroConvertido) Then
                contadorMontoTot += NumeroConvertido
            End If
            If banderadelivery = True Then
                NumeroConvertido = 0
                If Double.TryParse(txtMontoDelivery.Text, NumeroConvertido) Then
                    contadorMontoTot += NumeroConvertido
                End If
            End If

            ' A failed QR collection aborts before any payment is recorded.
            If pagandoconQR(contadorMontoTot, pagotarjeta) = False Then
                Return False
            End If

        ElseIf _pagandoConCuenta = ControlConsumoLib.VariableGeneral.gCobrosPagaTodo Then
            ' The PagaTodo collector gets the total as text, and a failure aborts before any
            ' payment is recorded.
            If pagandoconPagaTodo(txtTotal.Text, pagotarjeta) = False Then
                Return False
            End If
        End If

        ' Empty change text is replaced with "0".
        If txtCambio2.Text = "" Then
            txtCambio2.Text = "0"
        End If
        If ctlVis.GetParaLlevarID > 0 Then
            Dim ctlPar As New ctlParaLLevar
            Dim pagocondetalle As String = ""

            ctlPar.SetParaLlevarID(ctlVis.GetParaLlevarID)
            ' Account types below 3 and type 4 map to "Efectivo", type 3 maps to "Tarjetero", and
            ' anything else, such as 5, maps to "Tranferencia". The chosen text is stored on the
            ' takeaway record.
            If _pagandoConCuenta < 3 Or _pagandoConCuenta = 4 Then
                pagocondetalle = "Efectivo"
            ElseIf _pagandoConCuenta = 3 Then
                pagocondetalle = "Tarjetero"
            Else
                pagocondetalle = "Tranferencia"
            End If ' PAGOS
            ctlPar.UpdateMetodoPago(pagocondetalle)
        End If
        Dim Cambio As Double

        Cambio = txtCambio.Text
        ' In fast-food mode with a non-fast-food order, the form stays open. After recording and
        ' printing, the account is reset for the next sale instead of the form being closed.
        If configuration.gComidaRapida = True And _PedidoComidaRapida1 = False Then
            ' Both branches make this same recording call. A False result shows the
            ' duplicate-order warning and keeps the payment from being reported as done.
            If ctlDet.PagoTotalCuentaVisita2(ctlVis.GetID, Convert.ToDouble(txtTotal.Text), _pagandoConCuenta, cboCliente.SelectedValue,
                                                pagotarjeta, _meseroIDlogged, False, My.Computer.Name, _NroTarjeta1) = True Then 'Cancela la Orden / Anula la cuenta
                ImprimiendoComandas.imprimirPagandoConOtrasCuentas(_pagandoConCuenta, txtTotal.Text, ctlVis.GetID, txtMesa.Text)
                ' Ocupar1(False) releases the visit. If it fails, the user is warned to check the
                ' accounts so the order is not duplicated, and the account is reset anyway.
                If ctlVis.Ocupar1(False) Then
                    reiniciarCuenta1()
                    Return True
                Else
                    MsgBox("Revise las cuentas, para no duplicar el pedido")
                    reiniciarCuenta1()
                    Return False
                End If


            Else
                MsgBox("Revise las cuentas, para no duplicar el pedido")
                reiniciarCuenta1()
                Return False
            End If

        Else
            ' For style 521 and user type 3, the bill is printed first if it has not yet been
            ' printed for this visit.
            If ConfigToptech.configuration.gStyleBoliches1 = 521 And _tipoUsuarioID = 3 Then
                Dim impresocuenta As Boolean
                impresocuenta = ctlVis.DevolverImprimioCuenta(ctlVis.GetID)
                If impresocuenta = False Then
                    ImprimirCuenta(True)
                End If


            End If

            If ctlDet.PagoTotalCuentaVisita2(ctlVis.GetID, Convert.ToDouble(txtTotal.Text), _pagandoConCuenta, cboCliente.SelectedValue,
                                                pagotarjeta, _meseroIDlogged, False, My.Computer.Name, _NroTarjeta1) = True Then 'Cancela la Orden / Anula la cuenta
                ImprimiendoComandas.imprimirPagandoConOtrasCuentas(_pagandoConCuenta, txtTotal.Text, ctlVis.GetID, txtMesa.Text)
                ' On success, the cash drawer opens and the form closes. Execution still continues
                ' to the invoice printing below, because Close does not leave the function.
                If ctlVis.Ocupar1(False) Then
                    abrirCajaDinero()
                    Me.Close()
                Else
                    ' On failure, the grids are reloaded and the order amount recalculated, so the
                    ' form shows the stored state of the account.
                    recargarGrillasData()
                    CalcularMontoPedido()
                    Return False
                End If

            Else
                recargarGrillasData()
                CalcularMontoPedido()
                Return False

            End If

        End If

        Dim ventas As New ctlImpresoras


        ' Printing needs a physical invoice printer, meaning a non-empty
        ' DevolverImprimirFacturaFisico. It also needs one of: a takeaway visit, express
        ' invoicing, fast-food mode or one of the listed styles. VB's Or and And evaluate every
        ' operand, so the printer lookup always runs.
        If ctlVis.GetParaLlevarID > 0 Or _FacturaExpress = True Or (configuration.gComidaRapida = True Or configuration.gStyleBoliches1 = 208 Or configuration.gStyleBoliches1 = 247 Or
            configuration.gStyleBoliches1 = 220 Or configuration.gStyleBoliches1 = 166 Or
            configuration.gStyleBoliches1 = 45 Or configuration.gStyleBoliches1 = 121 Or
        configuration.gStyleBoliches1 = 109 Or configuration.gStyleBoliches1 = 111 Or
        configuration.gStyleBoliches1 = 134 Or configuration.gStyleBoliches1 = 195 Or
        configuration.gStyleBoliches1 = 210 Or configuration.gStyleBoliches1 = 295 Or
            configuration.gStyleBoliches1 = 212 Or configuration.gStyleBoliches1 = 221 Or
            configuration.gStyleBoliches1 = 213 Or
        configuration.gStyleBoliches1 = 270 Or configuration.gStyleBoliches1 = 458 Or configuration.gStyleBoliches1 = 80 Or
            configuration.gStyleBoliches1 = -10 Or configuration.gStyleBoliches1 = 252 Or
            configuration.gStyleBoliches1 = 214 Or configuration.gStyleBoliches1 = 199 Or configuration.gStyleBoliches1 = 217) And
            ventas.DevolverImprimirFacturaFisico.Length > 0 Then

            If ctlVis.GetParaLlevarID > 0 Then
                Dim fact As New ctlFacturas
                Dim hayfactura As Boolean = False
                Dim X1 As Integer
                ' A takeaway visit gets an invoice only if it has none yet. Style 176 forces X1 to
                ' 1, so it never prints one here.
                X1 = fact.visitatieneFactura(ctlVis.GetID, hayfactura, 0)
                If configuration.gStyleBoliches1 = 176 Then
                    X1 = 1
                End If
                If X1 > 0 Then
                Else

                    Dim impresora As New ctlImpresoras
                    If impresora.DevolverImprimirFacturaFisico.Length > 0 Then
                        funcImprimirFactura2()

                    End If
                End If
            Else
                Dim impresora As New ctlImpresoras
                If impresora.DevolverImprimirFacturaFisico.Length > 0 Then
                    funcImprimirFactura2()

                End If
            End If
        End If
        ' For style 176 takeaway orders with a selected client, the client's NIT, phone and
        ' address are overwritten from the order fields.
        If configuration.gStyleBoliches1 = 176 And ctlVis.GetParaLlevarID > 0 Then

            If cboCliente.SelectedValue > 0 Then
                Dim ctlC As New ctlClientes

                ctlC.SetID(cboCliente.SelectedValue)
                ctlC.ActualizarNITcelularDireccion(txtPedidoNIT.Text, txtPedidoTelefono.Text, txtDireccion.Text)
            End If

        End If
        Return True
    End Function
#End Region

#Region "Como salir"

    Private Sub butPagoParcial_Click(sender As Object, e As EventArgs) Handles butPagoParcial.Click
        LlamarPagoparcial()
    End Sub

    ''' <summary>
    ''' Opens the partial-payment dialog for the current table, extra table and visit, passing the
    ''' 10% flag and user type, then recalculates. Only when the total text is exactly "0" does it
    ''' offer to free the account or table.
    ''' </summary>
    Public Sub LlamarPagoparcial()
        Dim frm As New frmPagoParcial
        frm.ini_(ctlMesa1.GetID, ctlMesA.GetMesaAdicionalID, True, ctlVis.GetID, _tipoUsuarioID, chb10Porcent.Checked, _meseroIDlogged)
        frm.setclienteID(cboCliente.SelectedValue)
        frm.Owner = Me
        frm.ShowDialog()
        Me.Focus()


        recalculaEl10()

        If txtTotal.Text = "0" Then
            Dim descartar As MsgBoxResult
            If configuration.gStyleBoliches1 = 288 Then

                descartar = MsgBox("Desea liberar la Cuenta?", MsgBoxStyle.YesNo, " Pagado Parcial ")

            Else
                descartar = MsgBox("Desea liberar la mesa?", MsgBoxStyle.YesNo, " Pagado Parcial ")

            End If
            ' Freeing the account runs these steps in order: print the bill (except under style
            ' 378), print an invoice if a physical printer is set, check the paid-receipt
            ' printing, release the visit and close the form.
            If descartar = MsgBoxResult.Yes Then
                If configuration.gStyleBoliches1 <> 378 Then
                    ImprimirCuenta(False)
                End If
                Dim ventas As New ctlImpresoras
                If ventas.DevolverImprimirFacturaFisico.Length > 0 Then
                    funcImprimirFactura2()
                End If
                VerificarSiImprimeBoletaCobrada()

                ctlVis.Ocupar1(False)
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Does nothing while invoicing threads are open. _loading stays True while the dialogs run and
    ''' the client combo is refilled, and is cleared before the discount is applied.
    ''' </summary>
    Private Sub butCliente_Click(sender As Object, e As EventArgs) Handles butCliente.Click
        If checkFacturacionHilosopen() Then
            Exit Sub
        End If
        _loading = True
        ' Style 101 uses frmClientes_NT and refills the combo with all clients. Style 198 uses the
        ' same dialog but refills with active clients only.
        If configuration.gStyleBoliches1 = 101 Then

            Dim frm As New frmClientes_NT
            frm.Text = "Clientes - Usuario "
            frm.ini1_(_tipoUsuarioID, True)
            frm.Owner = Me
            frm.ShowDialog()
            Me.Focus()
            Dim ctl As New ctlClientes_NT
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                RellenarComboBox(cboCliente, ctl.DevolverCliente, True, "")
                cboCliente.SelectedValue = frm._ResponsableID
            Else
                RellenarComboBox(cboCliente, ctl.DevolverCliente, True, "")
            End If
        Else
            If configuration.gStyleBoliches1 = 198 Then
                Dim ctlC As New ctlClientes
                Dim frmc As New frmClientes_NT
                frmc.Text = "Clientes - Usuario "
                frmc.ini1_(_tipoUsuarioID, True)
                frmc.Owner = Me
                frmc.ShowDialog()
                Me.Focus()
                If frmc.DialogResult = Windows.Forms.DialogResult.OK Then
                    RellenarComboBox(cboCliente, ctlC.DevolverClienteActivos, True, "")
                    cboCliente.SelectedValue = frmc._ResponsableID
                Else
                    RellenarComboBox(cboCliente, ctlC.DevolverClienteActivos, True, "")

                End If
            Else


                ' Style 542 first tries the search dialog and falls back to the cash-client dialog
                ' only when the search is not confirmed.
                If configuration.gStyleBoliches1 = 542 Then

                    Dim frm As New FormBuscarClientes
                    frm.Text = "Clientes - Usuario "
                    frm.Owner = Me
                    frm.ShowDialog()
                    Me.Focus()
                    If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                        cboCliente.SelectedValue = frm.resultadoID
                    Else

                        Dim ctlC As New ctlClientes

                        Dim frmc As New frmClientesCaja
                        frmc.ini_(ctlVis.GetID, _tipoUsuarioID, _meseroIDlogged)
                        frmc._desdeVentas = True
                        frmc.Owner = Me
                        frmc.ShowDialog()
                        Me.Focus()
                        If frmc.DialogResult = Windows.Forms.DialogResult.OK Then
                            ' User type 1 sees every client, and other users only active ones.
                            If _tipoUsuarioID = 1 Then
                                RellenarComboBox(cboCliente, ctlC.DevolverCliente, True, "")
                            Else
                                RellenarComboBox(cboCliente, ctlC.DevolverClienteActivos, True, "")
                            End If
                            cboCliente.SelectedValue = frmc.ClienteEscogidoID
                        Else
                            RellenarComboBox(cboCliente, ctlC.DevolverClienteActivos, True, "")
                            ' Cancelling the cash-client dialog clears the visit's responsible
                            ' client by passing 0.
                            ctlVis.responsabilizar(0)
                        End If


                    End If

                Else
                    Dim ctlC As New ctlClientes

                    Dim frmc As New frmClientesCaja
                    frmc.ini_(ctlVis.GetID, _tipoUsuarioID, _meseroIDlogged)
                    frmc._desdeVentas = True
                    frmc.Owner = Me
                    frmc.ShowDialog()
                    Me.Focus()
                    If frmc.DialogResult = Windows.Forms.DialogResult.OK Then
                        If _tipoUsuarioID = 1 Then
                            RellenarComboBox(cboCliente, ctlC.DevolverCliente, True, "")
                        Else
                            RellenarComboBox(cboCliente, ctlC.DevolverClienteActivos, True, "")
                        End If
                        cboCliente.SelectedValue = frmc.ClienteEscogidoID


                        'Pensiones
                        If configuration.gPensiones Then
                            Dim ctlPension As New ctlDetalleCuentas_Paquetes
                            Dim ctlCliente1 As New ctlClientes

                            ' When the chosen client has a valid package, the message shows the
                            ' remaining count, or says it is used up once GetCantidadRestante
                            ' reaches 0.
                            If ctlPension.ClienteTienePaqueteVigente(cboCliente.SelectedValue) Then
                                If ctlPension.GetCantidadRestante > 0 Then
                                    MsgBox("Le quedan " & ctlPension.returnCantPensionesVigentes(cboCliente.SelectedValue) & " " & ctlPension.GetProd())

                                Else : MsgBox("A este cliente ya se le acabo")
                                End If
                            End If
                        End If
                    Else
                        RellenarComboBox(cboCliente, ctlC.DevolverClienteActivos, True, "")
                        ctlVis.responsabilizar(0)
                    End If
                End If
            End If
        End If

        _loading = False
        ' After a refill, SelectedValue can still be a DataRowView or Nothing. The discount is
        ' applied only for an actual client value.
        If TypeOf cboCliente.SelectedValue Is DataRowView Then
            Exit Sub
        End If
        If cboCliente.SelectedValue Is Nothing Then
            Exit Sub
        End If
        AplicarDescuento(cboCliente.SelectedValue)

    End Sub

    Private Sub butImprimirCuenta_Click(sender As Object, e As EventArgs) Handles butImprimirCuenta.Click

        ' With head-count entry enabled under styles 24 or 27, printing stops unless a non-zero
        ' count is entered. The count is kept in txtObservaciones.
        If ControlConsumoLib.VariableGeneral.gConCantidadPersonas = True And (configuration.gStyleBoliches1 = 27 Or configuration.gStyleBoliches1 = 24) Then
            Dim frm As New frmTecladoNumerico1
            frm.Text = "Cantidad de personas en mesa"
            frm.txtCodigo.Numerico_EsNumerico = True
            frm.GroupBox1.Visible = False
            frm.txtCodigo.Text = ""
            frm.Owner = Me
            frm.ShowDialog()
            Me.Focus()
            If frm._Observaciones = "0" Or frm._Observaciones = "" Then
                MsgBox("Introduzca un numero valido por favor!")
                Exit Sub
            Else
                txtObservaciones.Text = frm._Observaciones
            End If
        End If
        If configuration.gStyleBoliches1 = 88 Then

            printCuentaProforma(dgvPedido.DataSource)
        Else

            ' The large-format proforma is used only when CryProforma.rpt exists in the working
            ' directory. It asks for a client name if none is selected, and then skips all other
            ' printing.
            If (configuration.gFormatoFacturaGrande Or configuration.gSoloFacturacionGrande) And System.IO.File.Exists("CryProforma.rpt") Then
                Dim NombreCliente As String
                If cboCliente.Text.Length = 0 Then
                    NombreCliente = InputBox("Nombre del cliente")
                Else : NombreCliente = cboCliente.Text
                End If
                Dim f As New clsFacturaGrande
                f.imprimirProforma(dgvPedido.DataSource, NombreCliente, txtMontoPedido.Text)
                Exit Sub

            End If

            ' Style 246 prints a delivery note. Each detail row adds Precio×Cantidad to the
            ' ordered amount and Pago+Debe to the collected amount. Example: price 10, quantity 3,
            ' Pago 20 and Debe 5 give 30 ordered, 25 collected and 5 pending.
            If configuration.gStyleBoliches1 = 246 Then
                Dim notasEntg As New FrmInforme
                Dim ctlMe As New ctlMeseros
                Dim ctlc As New ctlCuentas
                Dim dtdetCuenta As Data.DataTable
                Dim Montopedido As Double
                Dim montocobrado As Double
                Dim dt As Data.DataTable

                dt = dgvTotal.DataSource
                Dim fila As Integer

                fila = dt.Rows.Count - 1
                For i = 0 To fila
                    Montopedido += dt.Rows(i)("Precio") * dt.Rows(i)("Cantidad")
                    montocobrado = montocobrado + dt.Rows(i)("Pago") + dt.Rows(i)("Debe")
                Next
                'obtener la ultima  nota de entrega 

                dtdetCuenta = BD.ConsultaVer("select  orden from DetalleCuenta where VisitaID = " & ctlVis.GetID)
                Dim ultimaordenventa As Integer
                ultimaordenventa = 0
                If dt.Rows.Count > 0 Then
                    ' The note number is taken from the first orden value returned for this visit,
                    ' and is 0 when the detail grid is empty.
                    ultimaordenventa = dtdetCuenta.Rows(0)("orden")
                End If
                ctlMe.SetMeseroID(_meseroIDlogged)
                notasEntg.rptNotaEntregaIxlerex(ctlVis.GetID, cboCliente.Text, Now, ultimaordenventa, montocobrado, ctlMe.devolverNombre, ctlc.DevolverCuenta(_pagandoConCuenta), txtObservaciones.Text, Montopedido - montocobrado)
                ' The order number and observations are cleared after the note, so they do not
                ' carry over to the next print.
                _nroOrden = 0
                txtObservaciones.Text = ""
            Else
                ImprimirCuenta(False)
                ' Style 230 also reprints the full order as comandas after the bill.
                If (configuration.gStyleBoliches1 = 230) Then
                    Dim dt As Data.DataTable
                    dt = ctlDet.DevolverPedidoTotal(ctlVis.GetID)
                    ImprimiendoComandas.printComandas(dt, False, 0, "", False, ctlMesero1.devolverNombre, lblMesa.Text, txtMesa.Text, chbImprimir.Checked, ctlVis.GetID, "", "")
                End If
            End If

        End If

    End Sub
#End Region


End Class
