' Settles a table's visit from the order form: full payment, partial payment through a separate
' dialog, choosing a customer, printing the bill, opening the cash drawer and putting an order on
' credit. Full and partial payment share one sequence. Rows still pending in dgvPedido are saved
' against the current visit under a newly reserved order number, the service charge is
' recalculated, and the amount owed is rebuilt by summing the Debe column of dgvTotal into
' txtMontoPedido. That text box then feeds the payment calls, so it must be refreshed before any
' of them run.
Option Explicit On
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports ControlConsumoLib

Partial Public Class frmOrdenesPedidoExpress
    Inherits Syncfusion.Windows.Forms.MetroForm

#Region "Variables"

#End Region


#Region "Pago"
    ''' <summary>
    ''' Pays the whole balance of the visit. It goes on only on a machine set up as cash register
    ''' and only with a table chosen in txtMesa.Tag. In BoliMinuto style, pending items block
    ''' payment until they are sent; in other styles the user may add them to the account first.
    ''' </summary>
    Public Sub PagoTotal()
        If My.MySettingsProperty.Settings.SettingEsCaja = False Then Exit Sub

        If txtMesa.Tag = 0 Then
            MsgBox("Escoger Mesa")
            Exit Sub
        End If
        ' Taken before any payment rows are written and later passed to DeshacerMovimientos, so it
        ' marks the moment just before this payment.
        Dim fechaFin = Now()

        If dgvPedido.RowCount > 0 Then
            If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.BoliMinuto Then
                MsgBox("Por Favor Envie el pedido Pendiente")
                If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.BoliMinuto Then txtProducto.Focus()
                Exit Sub
            End If
            Dim resMsg As MsgBoxResult
            resMsg = MsgBox("Hay productos seleccionados, desea agregarlos a la cuenta?", MsgBoxStyle.YesNo, " Nuevo items ")
            If resMsg = MsgBoxResult.Yes Then
                Dim bo10Porciento As Boolean = False
                Dim ctlConfig As New ctlConfiguraciones
                ' The order number is read and the next one stored at once, so every row saved in
                ' this batch shares one number; e.g. a stored 41 gives this batch 41 and leaves 42
                ' for the next.
                Dim ultimoNroOrdenDeCobro = ctlConfig.devolverNroOrden()
                ctlConfig.GuardarNroOrden(ultimoNroOrdenDeCobro + 1)
                For i = 0 To dgvPedido.RowCount - 1
                    ' Rows whose quantity is zero or negative are not saved.
                    If dgvPedido.Rows(i).Cells("Cantidad").Value > 0 Then
                        ctlDet.SetID(dgvPedido.Rows(i).Cells("ID").Value)
                        ' The line total is quantity times price, e.g. 3 at 12.5 gives 37.5. The
                        ' take-away flag is true when the visit's ParaLlevar ID is above zero.
                        ctlDet.Save1(dgvPedido.Rows(i).Cells("Cantidad").Value, Now, ctlVis.GetID, dgvPedido.Rows(i).Cells("ProductoID").Value, dgvPedido.Rows(i).Cells("Precio").Value, 0, dgvPedido.Rows(i).Cells("Cantidad").Value * dgvPedido.Rows(i).Cells("Precio").Value, False, ctlMese.GetMeseroID, CType(dgvPedido.Rows(i).Cells("ManejarStock").Value, Boolean), dgvPedido.Rows(i).Cells("ProductosCombo").Value, False, _pagandoConCuenta, _meseroIDlogged, VariableGeneral.NZ(dgvPedido.Rows(i).Cells("Observaciones").Value, ""), cboCliente.SelectedValue, bo10Porciento, 0, ultimoNroOrdenDeCobro, 0, dgvPedido.Rows(i).Cells("AlmacenID").Value, ctlVis.GetParaLlevarID() > 0, 0, _NroTarjeta)
                    End If
                Next
                Dim ServicioAgregado As Double
                Dim ServicioAcumulado As Double
                ' The service charge is recomputed over the whole visit after the new rows exist,
                ' using the 10 percent check box. Its two output values are not read here.
                Call ctlDet.recalcularElServicio(ctlVis.GetID, chb10Porcent.Checked, ServicioAgregado, ServicioAcumulado)
                dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
                dgvTotal.Columns("ProductoID").Visible = False
                Dim total As Double = 0
                ' The balance is the sum of Debe over the rows the visit still owes; e.g. rows
                ' owing 20 and 15.5 set txtMontoPedido to 35.5.
                For i = 0 To dgvTotal.Rows.Count - 1
                    total = total + dgvTotal.Rows(i).Cells("Debe").Value
                Next
                txtMontoPedido.Text = total

                ' Kitchen tickets print for the rows just saved, under the same order number. The
                ' result is ignored.
                If ImprimiendoComandas.printComandas(dgvPedido.DataSource, False, ultimoNroOrdenDeCobro, "", False, txtMesero.Text, lblMesa.Text, ctlMes.getCodigo, chbImprimir.Checked, ctlVis.GetID, "", "") Then
                End If
            End If
            Me.Refresh()
        End If
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.BoliMinuto Then pagandoCon()

        ' QR and PagaTodo accounts go through their own step first. A False result abandons the
        ' payment before anything is recorded.
        If _pagandoConCuenta = VariableGeneral.gCobrosQR1 Then
            If pagandoconQR(CDbl(txtMontoPedido.Text), 0) = False Then
                Exit Sub
            End If
        ElseIf _pagandoConCuenta = VariableGeneral.gCobrosPagaTodo Then
            If pagandoconPagaTodo(CDbl(txtMontoPedido.Text), 0) = False Then
                Exit Sub
            End If
        End If
        ' An empty change box counts as zero so the conversion below does not fail.
        If txtCambio.Text = "" Then txtCambio.Text = "0"

        Dim cambio As Double = CType(txtCambio.Text, Double)
        Dim imprimio As Boolean = False

        ' In fast-food mode, outside a fast-food order, the table is freed and the form reset
        ' right after payment. The other branch also opens the drawer and handles the BoliMinuto
        ' invoice.
        If ConfigToptech.configuration.gComidaRapida = True And _PedidoComidaRapida = False Then
            ' Pays the amount shown in txtMontoPedido, so that text must hold the visit's current
            ' balance.
            If ctlDet.PagoTotalCuentaVisita2(ctlVis.GetID(), Convert.ToDouble(txtMontoPedido.Text), _pagandoConCuenta, cboCliente.SelectedValue, 0, _meseroIDlogged, False, My.Computer.Name, _NroTarjeta) = True Then
                ImprimiendoComandas.imprimirPagandoConOtrasCuentas(_pagandoConCuenta, CDbl(txtMontoPedido.Text), ctlVis.GetID(), txtMesa.Text)
                ctlVis.Ocupar1(False)
                reiniciarCuenta()
            End If
        Else
            If ctlDet.PagoTotalCuentaVisita2(ctlVis.GetID(), Convert.ToDouble(txtMontoPedido.Text), _pagandoConCuenta, cboCliente.SelectedValue, 0, _meseroIDlogged, False, My.Computer.Name, _NroTarjeta) = True Then
                ImprimiendoComandas.imprimirPagandoConOtrasCuentas(_pagandoConCuenta, CDbl(txtMontoPedido.Text), ctlVis.GetID(), txtMesa.Text)
                abrirCajaDinero()
                Me.Refresh()

                If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.BoliMinuto Then
                    Dim adm As New ControlConsumoLib.ctlImpresoras
                    ' An invoice prints only when a physical invoice printer is configured.
                    ' imprimirFactura reports through imprimio whether it printed.
                    If adm.DevolverImprimirFacturaFisico.Length > 0 Then
                        imprimirFactura(cambio, imprimio)
                    Else
                        MsgBox("Pagando")
                    End If

                    ' After a printed invoice the table stays occupied: movements since fechaFin
                    ' are undone for the visit, and the grids and balance reload. If nothing
                    ' printed, the table is freed.
                    If imprimio = True Then
                        Dim ctlMov As New ControlConsumoLib.ctlMovimientos
                        ctlMov.DeshacerMovimientos(fechaFin, ctlVis.GetID)
                        dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
                        dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)
                        dgvTotal.Columns("ProductoID").Visible = False

                        Dim total As Double = 0
                        For i = 0 To dgvTotal.Rows.Count - 1
                            total = total + dgvTotal.Rows(i).Cells("Debe").Value
                        Next
                        txtMontoPedido.Text = total
                    Else
                        ctlVis.Ocupar1(False)
                    End If
                Else
                    ctlVis.Ocupar1(False)
                    reiniciarCuenta()
                End If

                ' Outside BoliMinuto style, reiniciarCuenta has already run above, so in that case
                ' it runs twice.
                If imprimio = False Then
                    reiniciarCuenta()
                End If
            End If
        End If
        LbTarjeta.Visible = False
    End Sub
    Private Sub butPagoParcial_Click(sender As Object, e As EventArgs) Handles butPagoParcial.Click
        LlamarPagoparcial()
    End Sub
    ''' <summary>
    ''' Opens the partial-payment dialog for the current visit, optionally saving pending items
    ''' first, then rebuilds the balance from what the dialog left owing.
    ''' </summary>
    Public Sub LlamarPagoparcial()
        If dgvPedido.RowCount > 0 And ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.BoliMinuto Then
            MsgBox("Por Favor Envie el pedido Pendiente")
            If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.BoliMinuto Then txtProducto.Focus()
            Exit Sub
        End If


        ' With no table chosen, the form is reset and focus returns to the table field.
        If txtMesa.Tag = 0 Then
            MsgBox("Seleccione la mesa")
            reiniciarCuenta()
            txtMesa.Focus()
            Exit Sub
        End If

        If dgvPedido.RowCount > 0 Then
            Dim resMsg As MsgBoxResult
            resMsg = MsgBox("Hay productos seleccionados, desea agregarlos a la cuenta?", MsgBoxStyle.YesNo, " Nuevo items ")
            If resMsg = MsgBoxResult.Yes Then
                Dim bo10Porciento As Boolean = False
                Dim ctlConfig As New ctlConfiguraciones
                Dim ultimoNroOrdenDeCobro = ctlConfig.devolverNroOrden()
                ' Reserves the order number the same way as in PagoTotal: the value read is used
                ' for this batch and one higher is stored.
                ctlConfig.GuardarNroOrden(ultimoNroOrdenDeCobro + 1)
                For i = 0 To dgvPedido.RowCount - 1
                    If dgvPedido.Rows(i).Cells("Cantidad").Value > 0 Then
                        ctlDet.SetID(dgvPedido.Rows(i).Cells("ID").Value)
                        ctlDet.Save1(dgvPedido.Rows(i).Cells("Cantidad").Value, Now, ctlVis.GetID, dgvPedido.Rows(i).Cells("ProductoID").Value, dgvPedido.Rows(i).Cells("Precio").Value, 0, dgvPedido.Rows(i).Cells("Cantidad").Value * dgvPedido.Rows(i).Cells("Precio").Value, False, ctlMese.GetMeseroID, dgvPedido.Rows(i).Cells("ManejarStock").Value, dgvPedido.Rows(i).Cells("ProductosCombo").Value, False, _pagandoConCuenta, _meseroIDlogged, VariableGeneral.NZ(dgvPedido.Rows(i).Cells("Observaciones").Value, ""), cboCliente.SelectedValue, bo10Porciento, 0, ultimoNroOrdenDeCobro, 0, dgvPedido.Rows(i).Cells("AlmacenID").Value, ctlVis.GetParaLlevarID() > 0, 0, _NroTarjeta)
                    End If
                Next

                Dim ServicioAgregado As Double
                Dim ServicioAcumulado As Double
                Call ctlDet.recalcularElServicio(ctlVis.GetID, chb10Porcent.Checked, ServicioAgregado, ServicioAcumulado)
                dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
                dgvTotal.Columns("ProductoID").Visible = False
                Dim total As Double = 0
                For i = 0 To dgvTotal.Rows.Count - 1
                    total = total + dgvTotal.Rows(i).Cells("Debe").Value
                Next
                txtMontoPedido.Text = total

            End If

            ' These reloads run whether or not the user agreed to add the items, so the grids show
            ' the saved state before the dialog opens.
            dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
            dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)
            If dgvDetalle.Rows.Count > 0 Then dgvDetalle.FirstDisplayedScrollingRowIndex = dgvDetalle.Rows.Count - 1
            CalcularRecipienteLlevar()
            CalcularMontoPedido()
        End If

        Dim frm As frmPagoParcial
        frm = New frmPagoParcial
        frm._TipoUsuarioID1 = _tipoUsuarioID
        frm.ini_(ctlMes.GetID, ctlMesA.GetMesaAdicionalID, True, ctlVis.GetID, _tipoUsuarioID, chb10Porcent.Checked, _meseroIDlogged)
        frm.ShowDialog(Me)

        ' The balance is recomputed after the dialog closes, because the dialog may have paid some
        ' lines.
        dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
        dgvTotal.Columns("ProductoID").Visible = False

        Dim total1 As Double = 0
        For i = 0 To dgvTotal.Rows.Count - 1
            total1 = total1 + dgvTotal.Rows(i).Cells("Debe").Value
        Next

        txtMontoPedido.Text = total1

        ' This compares text, so only an exact "0" counts as fully paid. The user then chooses
        ' whether to free the table.
        If txtMontoPedido.Text = "0" Then

            Dim resMsg1 As MsgBoxResult
            resMsg1 = MsgBox("Desea liberar la mesa?", MsgBoxStyle.YesNo, " Pagado Parcial ")
            If resMsg1 = MsgBoxResult.Yes Then
                ctlVis.Ocupar1(False)
                reiniciarCuenta()
            Else
                dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)
                If dgvDetalle.Rows.Count > 0 Then dgvDetalle.FirstDisplayedScrollingRowIndex = dgvDetalle.Rows.Count - 1
            End If
        Else
            dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)
            If dgvDetalle.Rows.Count > 0 Then dgvDetalle.FirstDisplayedScrollingRowIndex = dgvDetalle.Rows.Count - 1

        End If
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.BoliMinuto Then txtProducto.Focus()

    End Sub

    ''' <summary>
    ''' In fast-food mode a visit is created first when none exists, so the customer dialog gets a
    ''' real visit ID.
    ''' </summary>
    Private Sub butCliente_Click(sender As Object, e As EventArgs) Handles butCliente.Click
        If ConfigToptech.configuration.gComidaRapida = True Then
            If ctlVis.GetID = 0 Then
                ctlVis.SetID(0)
                ctlVis.Save(Now, ctlMes.GetID, 0, 0, 0, txtObs.Text, ctlMese.GetMeseroID)
            End If
        End If


        Dim frmCliente As New frmClientesCaja()

        frmCliente.ini_(ctlVis.GetID, _tipoUsuarioID, _meseroIDlogged)
        frmCliente.ShowDialog(Me)

        Dim ctlclientes As New ctlClientes
        Dim cliID As Integer
        If frmCliente.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The flag is True only while the combo is being refilled.
            recargandoComboCliente = True
            PropiedadesGenerales.RellenarComboBox(cboCliente, ctlclientes.DevolverCliente, True, "")
            cliID = 0
            ' cliID starts at 0 and is passed to llenarclase before it is selected in the combo.
            ctlVis.llenarclase(0, cliID, "")
            cboCliente.SelectedValue = cliID
            recargandoComboCliente = False
        Else
            recargandoComboCliente = True
            PropiedadesGenerales.RellenarComboBox(cboCliente, ctlclientes.DevolverCliente, True, "")
            recargandoComboCliente = False
        End If
        ' The discount is reapplied whatever the dialog result, since the selected customer may
        ' have changed.
        AplicarDescuento()

    End Sub
#End Region

#Region "ImprimiendoCuentaPedido"
    Private Sub butImprimirCuenta_click(sender As Object, e As EventArgs) Handles butImprimirCuenta.Click
        imprimirCuenta()
    End Sub
#End Region


    ' The drawer opens through the printer it is wired to (ESC p, the ESC/POS drawer pulse).
    Sub abrirCajaDinero()
        Dim oimp As New ctlImpresoras
        Dim nombreImpresora As String = oimp.DevolverAbrirCaja
        ' Nothing is sent when no drawer printer is configured or the named printer is not
        ' installed.
        If nombreImpresora.Length = 0 OrElse Not VariableGeneral.ExisteImpresora(nombreImpresora) Then Exit Sub
        RawPrinterHelper1.SendStringToPrinter(nombreImpresora, Chr(27) & "p" & Chr(0) & Chr(25) & Chr(250))
    End Sub

    ' The order goes on the chosen customer's account unpaid; its kitchen tickets print as usual.
    Sub pagarAlCredito()
        ' NZ turns a null selection into 0, so no customer selected stops here just like a
        ' customer ID of 0.
        If VariableGeneral.NZ(cboCliente.SelectedValue, 0) = 0 Then
            MsgBox("Por favor seleccione el cliente")
            Exit Sub
        End If
        ' A visit is created if needed so the customer can be made responsible for it.
        If ctlVis.GetID = 0 Then ctlVis.Save(Now, ctlMes.GetID, 0, 0, 0, txtObs.Text, ctlMese.GetMeseroID)
        ctlVis.responsabilizar(cboCliente.SelectedValue)
        Dim ctlConf As New ctlConfiguraciones
        ' One reserved order number is shared by the account entry and the kitchen tickets below,
        ' and the stored value moves one higher.
        Dim nroOrden As Integer = ctlConf.devolverNroOrden()
        ctlConf.GuardarNroOrden(nroOrden + 1)
        MeterAcuenta(True, nroOrden)
        ImprimiendoComandas.printComandas(dgvPedido.DataSource, False, nroOrden, cboCliente.Text, False, txtMesero.Text, lblMesa.Text, ctlMes.getCodigo, chbImprimir.Checked, ctlVis.GetID, "", "")
        reiniciarCuenta()
    End Sub
End Class
