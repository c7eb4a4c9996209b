' Lets the operator settle part or all of a client's or visit's account, then records the payments
' and opens the invoicing form. Button2 spreads a typed amount, converted from dollars at the
' exchange rate when needed, over the detail rows in grid order, filling Pago and Debe and marking
' each touched row with Change1 = 1. Ticking Pagar on an account row, or chbTodo for every row,
' settles or reopens the matching detail rows. butFactura then checks each row marked Change1,
' inserts one payment per affected row under a shared group ID, and passes that ID to
' frmFacturacion1. txtTotalParcial carries the amount to invoice between these steps.
Imports System.Data.OleDb
Imports ControlConsumoLib.ctlCuentas
Imports ControlConsumoLib
Imports TipoSistema = ConfigRennelor.configuration.styleBolichesId

Partial Public Class frmPagoParcial
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click_1(sender As Object, e As EventArgs)
        For D = 0 To dgvDetalle.Rows.Count - 1
            If Not dgvDetalle.Rows(D).Cells("Cerrada").Value Then
                Dim nro As Double = dgvDetalle.Rows(D).Cells("Total").Value
            End If
        Next
    End Sub

    ''' <summary>
    ''' Spreads the amount in PagoCuadroDeTexto over the detail rows and puts any leftover in
    ''' CambioCuadroDeTexto as change.
    ''' </summary>
    Private Sub Button2_Click_2(sender As Object, e As EventArgs) Handles Button2.Click
        CambioCuadroDeTexto.Text = "0"

        If PagoCuadroDeTexto.Text = "" Then
            PagoCuadroDeTexto.Text = "0"
        End If


        ' Points are swapped for commas before the text is converted to Double below, and that
        ' conversion follows the current culture's decimal separator.
        PagoCuadroDeTexto.Text = PagoCuadroDeTexto.Text.Replace(".", ",")


        If dgvDetalle.Rows.Count = 0 Then Exit Sub

        Dim aPagar As Double
        ' A dollar payment is first recorded as an exchange movement in a modal dialog. It is then
        ' rewritten in Bolivianos, and the account is switched to Bolivianos, so everything after
        ' this block works in one currency. For example, 10 at a rate of 6.96 becomes 69.6.
        If cboCuentas.SelectedValue = CuentaID.Dolares Then
            Dim f As frmEntMovimientos = New frmEntMovimientos
            f.Text = "Insertar cambio de dolares"
            f.txtDescripcion.ReadOnly = True 'HABILITARLO PARA PODER CARGAR VARIAS COSAS SOLO EN DOLARES

            f.CargarDatos(0, Now, Convert.ToDouble(PagoCuadroDeTexto.Text) * Convert.ToDouble(txtTipoCambio.Text), "Cambio de dolares", "", 0, False, txtTipoCambio.Text, 1)
            f.ShowDialog()
            aPagar = Convert.ToDouble(PagoCuadroDeTexto.Text) * Convert.ToDouble(txtTipoCambio.Text)
            PagoCuadroDeTexto.Text = aPagar

            cboCuentas.SelectedValue = CuentaID.Bolivianos
        Else
            aPagar = PagoCuadroDeTexto.Text
        End If
        ' The grid is re-bound before the amount is distributed, so the loop works on the rows as
        ' just returned rather than on a previous click's figures. The rows come from the visit
        ' when one is loaded, otherwise from the client.
        If ctlVis.GetID() > 0 Then
            dgvDetalle.DataSource = PonerdeUltimoelServicio(ctlDet.ToReturnDetalleCuentaFromVisitaID(ctlVis.GetID()))
        Else
            dgvDetalle.DataSource = PonerdeUltimoelServicio(ctlDet.ToReturnDetalleCuentaFromClienteWithChangeDeuda(clienteID))
        End If

        Dim contado As Integer = 0
        Dim total As Double = 0
        If aPagar > "0" And dgvDetalle.Rows.Count > contado Then
            ' Rows are paid in grid order until the money runs out. With 100 to pay and Debe
            ' values of 30, 50 and 40, the rows get Pago 30, 50 and 20, and the last row keeps
            ' Debe 20. Every visited row gets Change1 = 1, including a row whose Debe was already
            ' 0.
            Do While aPagar > 0 And dgvDetalle.Rows.Count > contado
                ' When Debe equals the remaining amount, the Else branch runs: Debe becomes 0 and
                ' nothing remains to pay.
                If dgvDetalle.Rows(contado).Cells("Debe").Value < aPagar Then
                    aPagar = Math.Round(aPagar - dgvDetalle.Rows(contado).Cells("Debe").Value, 2)
                    dgvDetalle.Rows(contado).Cells("Pago").Value = dgvDetalle.Rows(contado).Cells("Debe").Value
                    dgvDetalle.Rows(contado).Cells("Debe").Value = 0
                    dgvDetalle.Rows(contado).Cells("Change1").Value = 1


                Else
                    dgvDetalle.Rows(contado).Cells("Debe").Value = dgvDetalle.Rows(contado).Cells("Debe").Value - aPagar
                    dgvDetalle.Rows(contado).Cells("Pago").Value = aPagar

                    dgvDetalle.Rows(contado).Cells("Change1").Value = 1
                    aPagar = 0
                End If
                total = total + dgvDetalle.Rows(contado).Cells("Pago").Value
                contado = contado + 1
            Loop
        End If
        txtTotalParcial.Text = total


        ' Money left after every row is paid is shown as change. For example, 150 against debts
        ' totalling 120 leaves 30.
        If (aPagar > 0) Then
            CambioCuadroDeTexto.Text = aPagar
        End If
    End Sub

    ''' <summary>
    ''' A checkbox edit is committed at once, so the Pagar value read below is the new state rather
    ''' than the one before the click. Any exception raised here is swallowed.
    ''' </summary>
    Private Sub dgvCuenta_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvCuenta.CurrentCellDirtyStateChanged
        Try
            If dgvCuenta.Columns(dgvCuenta.CurrentCellAddress.X).Name = "Pagar" Then
                If dgvCuenta.IsCurrentCellDirty Then
                    dgvCuenta.CommitEdit(DataGridViewDataErrorContexts.Commit)

                    If dgvCuenta.CurrentRow.Cells("Pagar").Value = True Then
                        For D = 0 To dgvDetalle.Rows.Count - 1
                            If dgvDetalle.Rows(D).Cells("VisitaID").Value = dgvCuenta.CurrentRow.Cells("Cuenta").Value Then
                                dgvDetalle.Rows(D).Cells("Cerrada").Value = True
                                dgvDetalle.Rows(D).Cells("Change1").Value = 1

                                ' Settling a row pays whatever was still unpaid. For example,
                                ' Total 80 with HabiaPagado 30 gives Pago 50 and Debe 0. Both
                                ' branches keep HabiaPagado + Pago + Debe = Total, the rule that
                                ' butFactura checks.
                                dgvDetalle.Rows(D).Cells("Pago").Value = dgvDetalle.Rows(D).Cells("Total").Value - dgvDetalle.Rows(D).Cells("HabiaPagado").Value
                                dgvDetalle.Rows(D).Cells("Debe").Value = 0

                            End If
                        Next
                    Else
                        For D = 0 To dgvDetalle.Rows.Count - 1
                            If dgvDetalle.Rows(D).Cells("VisitaID").Value = dgvCuenta.CurrentRow.Cells("Cuenta").Value Then
                                dgvDetalle.Rows(D).Cells("Cerrada").Value = False
                                dgvDetalle.Rows(D).Cells("Change1").Value = 1
                                dgvDetalle.Rows(D).Cells("Pago").Value = 0


                                ' Reopening a row undoes the settlement: Pago goes back to 0 and
                                ' Debe back to 50 in the example above.
                                dgvDetalle.Rows(D).Cells("Debe").Value = dgvDetalle.Rows(D).Cells("Total").Value - dgvDetalle.Rows(D).Cells("HabiaPagado").Value
                            End If
                        Next
                    End If

                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Change is the payment minus the sum of the Pago column, never below zero. For example, a
    ''' payment of 100 against Pago totalling 70 gives 30. PagoCuadroDeTexto must hold numeric text
    ''' for CDbl.
    ''' </summary>
    Public Sub ActualizarCambio()
        Dim TotalPago As Double
        ' With a payment of 0 or less the sum stays 0, so the change equals the payment itself.
        If CDbl(PagoCuadroDeTexto.Text) > 0 Then
            For A = 0 To dgvDetalle.Rows.Count - 1
                TotalPago = TotalPago + (dgvDetalle.Rows(A).Cells("Pago").Value)
            Next
        End If
        If TotalPago <= PagoCuadroDeTexto.Text Then
            CambioCuadroDeTexto.Text = CDbl(PagoCuadroDeTexto.Text) - TotalPago
        Else
            CambioCuadroDeTexto.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Applies the same settle or reopen rules as the dgvCuenta handler, but to every account row
    ''' and every detail row whatever its VisitaID.
    ''' </summary>
    Private Sub chbTodo_CheckedChanged(sender As Object, e As EventArgs) Handles chbTodo.CheckedChanged
        If chbTodo.Checked = True Then
            For j As Integer = 0 To dgvCuenta.Rows.Count - 1

                dgvCuenta.Rows(j).Cells("Pagar").Value = True
            Next

            For D = 0 To dgvDetalle.Rows.Count - 1
                dgvDetalle.Rows(D).Cells("Cerrada").Value = True
                dgvDetalle.Rows(D).Cells("Change1").Value = 1

                dgvDetalle.Rows(D).Cells("Pago").Value = dgvDetalle.Rows(D).Cells("Total").Value - dgvDetalle.Rows(D).Cells("HabiaPagado").Value
                dgvDetalle.Rows(D).Cells("Debe").Value = 0
            Next
        Else
            For j As Integer = 0 To dgvCuenta.Rows.Count - 1
                dgvCuenta.Rows(j).Cells("Pagar").Value = False
            Next
            For D = 0 To dgvDetalle.Rows.Count - 1
                dgvDetalle.Rows(D).Cells("Cerrada").Value = False
                dgvDetalle.Rows(D).Cells("Change1").Value = 1

                dgvDetalle.Rows(D).Cells("Pago").Value = 0
                dgvDetalle.Rows(D).Cells("Debe").Value = dgvDetalle.Rows(D).Cells("Total").Value - dgvDetalle.Rows(D).Cells("HabiaPagado").Value
            Next

        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        ' Runs only when no visit is loaded and a physical invoice printer is configured.
        If ctlVis.GetID > 0 Then
            Exit Sub
        End If

        Dim impresoras As New ControlConsumoLib.ctlImpresoras
        Dim vimpresora As String = impresoras.DevolverImprimirFacturaFisico

        If vimpresora = "" Then
            Exit Sub
        End If


        Dim f As frmFacturacion1 = New frmFacturacion1
        ' Takes the visit from the first detail row, so the grid must have at least one row. The
        ' amount is the figure Button2 left in txtTotalParcial.
        f.ini_(dgvDetalle.Rows(0).Cells("VisitaID").Value, 0, Convert.ToDouble(txtTotalParcial.Text), 0, 0, _meseroID1, "", "", 0,
               _TipoUsuarioID1, cboCuentas.SelectedValue, 0)

        f.ShowDialog()
    End Sub


    Private Sub butFactura_Click(sender As Object, e As EventArgs) Handles butFactura.Click
        ' For every style except BolichesJJ, at least one account must be ticked, and ticked
        ' accounts that already have an invoice need confirmation before invoicing again.
        If Not ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.BolichesJJ Then
            Dim Ctl As New ControlConsumoLib.ctlFacturas
            Dim t As Boolean = False
            Dim doy As Boolean = False  'Verifica si hay cuenta seleccionada como para emitir factura

            Dim visitaID As Integer = 0
            Dim stdVisitaID As String = ""
            Dim stdFacturaID As String = ""
            For j As Integer = 0 To dgvCuenta.RowCount - 1
                If VariableGeneral.NZ(dgvCuenta.Rows(j).Cells("Pagar").Value, False) = True Then
                    doy = True
                    ' The value returned here is shown as the existing invoice number in the
                    ' prompt below. A value above zero means the account was already invoiced.
                    visitaID = Ctl.visitatieneSoloFactura(VariableGeneral.NZ(dgvCuenta.Rows(j).Cells("Cuenta").Value, 0), t, 0) 'OBTIENE LA SOLA FACTURA PARA VER SI JA TIENE FACTURA EMITIDO
                    If (visitaID > 0) Then
                        stdVisitaID += dgvCuenta.Rows(j).Cells("Cuenta").Value.ToString + ", "
                        If Not stdFacturaID.Contains(visitaID.ToString) Then
                            stdFacturaID += visitaID.ToString + ", "
                        End If
                    End If
                End If
            Next
            If Not doy Then
                MsgBox("No se puede emitir factura con monto 0", MsgBoxStyle.Information, " Facturar")
                Exit Sub
            End If
            If stdVisitaID.Length > 0 Then
                stdVisitaID = stdVisitaID.Trim.TrimEnd(",")
                stdFacturaID = stdFacturaID.Trim.TrimEnd(",")
                ' The prompt defaults to No. Choosing Yes logs the re-invoicing against the waiter
                ' ID before the code continues.
                Dim R = MsgBox("La cuenta " + stdVisitaID + " ya tiene asignada la factura nro " + stdFacturaID + vbCr + vbCr + "Desea emitir una nueva factura?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, " Factura ya Emitida ")
                If R = MsgBoxResult.No Then
                    Exit Sub
                Else
                    Dim LoggC As New clsLogg
                    LoggC.Insertar("Facturas", "Se refacturo la visita " + stdVisitaID, _meseroID1)
                End If
            End If

        End If

        Dim nroTarjeta1 As String = ""
        Dim nroTarjeta2 As String = ""
        Dim bc As New ControlConsumoLib.ctlCuentas

        ' When paying by card under billing type 2, the first and last four card digits are
        ' required. Cancelling an input box gives an empty string and stops the payment.
        If bc.esTarjetaMetodoPagoSIN(cboCuentas.SelectedValue) And ConfigToptech.configuration.gTipoFacturacion = 2 Then
            nroTarjeta1 = InputBox("Primeros 4 numeros de tarjeta").ToString().Trim()
            If Not nroTarjeta1.Length = 4 Then
                MsgBox("Es obligatorio especificar el nro de la tarjeta")
                Exit Sub
            End If
            nroTarjeta2 = InputBox("Ultimos 4 numeros de tarjeta").ToString().Trim()
            If Not nroTarjeta2.Length = 4 Then
                MsgBox("Es obligatorio especificar el nro de la tarjeta")
                Exit Sub
            End If
        End If

        Dim vVisita As New List(Of Integer)
        ' In "Pago Total" mode every row is marked changed and paid its full Debe, and
        ' txtTotalParcial is set to the sum of those payments.
        If butPagoParcial.Text = "Pago Total" Then
            Dim toalt As Double = 0
            For j As Integer = 0 To dgvDetalle.Rows.Count - 1
                dgvDetalle.Rows(j).Cells("Change1").Value = 1
                dgvDetalle.Rows(j).Cells("Pago").Value = dgvDetalle.Rows(j).Cells("Debe").Value


                toalt += dgvDetalle.Rows(j).Cells("Pago").Value


            Next
            txtTotalParcial.Text = toalt

        End If

        If txtTotalParcial.Text = "0" Then
            MsgBox("Venta con monto cero")
            Exit Sub
        End If

        'validaciones
        If txtTotalParcial.Text.Length = 0 Then
            txtTotalParcial.Text = "0"
        End If

        'validaciones
        For j As Integer = 0 To dgvDetalle.Rows.Count - 1
            ' All changed rows are checked before anything is saved, so one bad row stops the
            ' whole batch. Closed rows skip the balance checks but their visits are still
            ' collected.
            If dgvDetalle.Rows(j).Cells("Change1").Value = 1 Then
                If Not dgvDetalle.Rows(j).Cells("Cerrada").Value Then
                    If dgvDetalle.Rows(j).Cells("Debe").Value < 0 Then
                        MsgBox("Hay algo mal en " & dgvDetalle.Rows(j).Cells("Producto").Value & ", por favor revise" _
                               & ", no puede ser negativo")
                        Exit Sub
                    End If
                    ' HabiaPagado + Pago + Debe must equal Total, the balance kept by the settle
                    ' and distribute code above.
                    If dgvDetalle.Rows(j).Cells("HabiaPagado").Value + dgvDetalle.Rows(j).Cells("Pago").Value + dgvDetalle.Rows(j).Cells("Debe").Value <> dgvDetalle.
                                Rows(j).Cells("Total").Value Then

                        MsgBox("Hay algo mal en " & dgvDetalle.Rows(j).Cells("Producto").Value & ", por favor revise")
                        Exit Sub
                    End If
                End If
                If Not vVisita.Contains(dgvDetalle.Rows(j).Cells("VisitaID").Value) Then
                    vVisita.Add(dgvDetalle.Rows(j).Cells("VisitaID").Value)
                End If

            End If
        Next

        Dim grabo As Boolean = False

        Dim objClsPago As ControlConsumoLib.clsPagos = New ControlConsumoLib.clsPagos
        ' Every payment inserted in this click shares this group ID, and the invoicing form
        ' receives it to find the batch.
        Dim AgruparPagoID = objClsPago.getMaxAgruparPagoID
        'esta funcion graba las diferencias
        For j As Integer = 0 To dgvDetalle.Rows.Count - 1
            If dgvDetalle.Rows(j).Cells("Change1").Value = 1 Then
                ' A changed row is saved only if it carries a payment, was closed, or has a
                ' comment.
                If (dgvDetalle.Rows(j).Cells("Pago").Value > 0 Or dgvDetalle.Rows(j).Cells("Cerrada").Value _
                Or dgvDetalle.Rows(j).Cells("Comentarios").Value.ToString.Length > 0) Then
                    grabo = True
                    Dim ClsPagos As New ControlConsumoLib.clsPagos
                    ClsPagos._DetalleCuentaID = dgvDetalle.Rows(j).Cells("ID").Value
                    ClsPagos._Fecha = Now
                    ClsPagos._MaquinaPago = "Solo Factura"
                    ClsPagos._DetalleCuentaID = dgvDetalle.Rows(j).Cells("ID").Value
                    If nroTarjeta1.Length > 0 Then
                        ' The stored card number keeps the first and last four digits, with eight
                        ' zeros between them.
                        ClsPagos._nroTarjeta = nroTarjeta1 + "00000000" + nroTarjeta2
                    End If
                    ClsPagos._MontoBs = dgvDetalle.Rows(j).Cells("Pago").Value
                    ClsPagos._cuentaID = cboCuentas.SelectedValue
                    ClsPagos.Insertar(AgruparPagoID, _meseroID1)
                End If
            End If
        Next
        Dim dd = String.Join("- ", vVisita.ToArray())


        Dim impresoras As New ControlConsumoLib.ctlImpresoras
        Dim vimpresora As String = impresoras.DevolverImprimirFacturaFisico

        ' The invoicing form opens only when a physical printer is configured, but the payments
        ' are already saved and the form closes either way.
        If Not vimpresora = "" Then
            Dim f As frmFacturacion1 = New frmFacturacion1
            f.ini_(0, AgruparPagoID, Convert.ToDouble(txtTotalParcial.Text), 0, 0, _meseroID1, "", "", 0, _TipoUsuarioID1, cboCuentas.SelectedValue, 0)
            f.ShowDialog()
        End If
        Close()
        Exit Sub

    End Sub

    Private Sub butDescuento_Click(sender As Object, e As EventArgs) Handles butDescuento.Click
        ' Numeric input is passed to DescuentoEnFactura as typed. An empty answer, including a
        ' cancelled input box, passes 0 instead, and any other text is rejected with a message.
        Dim b = InputBox("Cuanto descuento quiere darle?")
        If b.Length > 0 Then
            If IsNumeric(b) Then
                ctlVis.DescuentoEnFactura(b)
                MsgBox("Descuento guardado")
            Else
                MsgBox("Puso mal el numero")
            End If
        Else
            ctlVis.DescuentoEnFactura(0)
        End If
    End Sub

End Class
