' Handles the express-order screen's account work: deleting already-sent detail lines, sending the
' pending order grid to the current visit, printing order tickets, and showing the QR and PagaTodo
' payment dialogs. Sending runs from enviar, which checks table, waiter, visit and invoice,
' reserves an order number, and then has MeterAcuenta save each pending row through ctlDet. It
' then prints and either reloads or resets the account. All methods share the form-level ctlVis,
' ctlDet, ctlMese and ctlMes objects, so the current visit and table must already be loaded before
' any of them runs.
Imports ControlConsumoLib
Imports ConfigRennelor
Imports VB = Microsoft.VisualBasic

Partial Public Class frmOrdenesPedidoExpress
    Inherits Syncfusion.Windows.Forms.MetroForm

    ''' <summary>
    ''' Only clicks on the "Borrar" column do anything; row-header clicks arrive with ColumnIndex -1
    ''' and are skipped.
    ''' </summary>
    Private Sub dgvDetalle_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetalle.CellClick
        Try
            Dim dg As New DataGridView
            dg = CType(sender, DataGridView)

            Dim ColIndex As Integer = e.ColumnIndex
            If ColIndex > -1 Then
                Dim colName As String = dg.Columns(e.ColumnIndex).Name
                Select Case colName
                    Case "Borrar" 'borrando
                        ' A row already marked as deleted is ignored, so the stock reversal, the
                        ' removal log and the payment removal never run twice for it.
                        If CBool(dg.Rows(e.RowIndex).Cells("Borrada").Value) = True Then Exit Sub

                        ' A line with a payment takes a separate path: the user is warned that it
                        ' was paid, and its payments are also removed and its Pago cell is zeroed.
                        If dg.Rows(e.RowIndex).Cells("Pago").Value > 0 Then
                            Dim YesNo1 As MsgBoxResult = MsgBox("ya pago... Seguro que quiere borrar?", _
                                         MsgBoxStyle.YesNo, " Borrar ")
                            If YesNo1 = MsgBoxResult.Yes Then
                                Dim obs As String = ""
                                ' In the paid branch the reason is always asked for. In the unpaid
                                ' branch it is skipped in the ego style, leaving obs empty.
                                obs = InputBox("Porque lo esta borrando?", "Borrando")
                                ctlDet.SetID(dg.Rows(e.RowIndex).Cells("ID").Value)
                                ' The last argument is True when the visit is takeaway, that is,
                                ' when ParaLlevarID is above 0.
                                ctlDet.Eliminar1(dg.Rows(e.RowIndex).Cells("Cantidad").Value, dg.Rows(e.RowIndex).Cells("ProductoID").Value, obs, (ctlVis.GetParaLlevarID > 0))

                                ctlBorr.SetBorradoID(0)
                                ' The logged amount is the line's full value, Debe + Pago. For
                                ' example, Debe 20 and Pago 30 logs 50.
                                ctlBorr.GuardarBorrados(Now(), dg.Rows(e.RowIndex).Cells("ID").Value, dg.Rows(e.RowIndex).Cells("Debe").Value + dg.Rows(e.RowIndex).Cells("Pago").Value, dg.Rows(e.RowIndex).Cells("Cantidad").Value, obs)
                                Borrando(dg.Rows(e.RowIndex).Cells("Cantidad").Value, dg.Rows(e.RowIndex).Cells("ProductoID").Value)

                                Dim cp5 As New clsPagos
                                ' ctlDet still holds the row ID set just above, so only the
                                ' payments of this detail line are removed.
                                cp5._DetalleCuentaID = ctlDet.GetID
                                cp5.EliminarXDetalleCuentaID1("borrar ordenes express", _meseroIDlogged)

                                ' The grid cells are changed in place so that the row shows as
                                ' deleted without reloading the grid.
                                dg.Rows(e.RowIndex).Cells("Pago").Value = 0
                                dg.Rows(e.RowIndex).Cells("Debe").Value = 0
                                dg.Rows(e.RowIndex).Cells("Borrada").Value = 1
                            End If
                        Else
                            Dim YesNo1 As MsgBoxResult = MsgBox("Seguro que quiere borrar?", _
                                         MsgBoxStyle.YesNo, " Borrar ")
                            If YesNo1 = MsgBoxResult.Yes Then
                                Dim obs As String = ""
                                If (configuration.gStyleBoliches1 <> configuration.styleBolichesId.ego) Then obs = InputBox("Porque lo esta borrando?", "Borrando")
                                ctlDet.SetID(dg.Rows(e.RowIndex).Cells("ID").Value)
                                ctlDet.Eliminar1(dg.Rows(e.RowIndex).Cells("Cantidad").Value, dg.Rows(e.RowIndex).Cells("ProductoID").Value, obs, (ctlVis.GetParaLlevarID > 0))
                                ctlBorr.SetBorradoID(0)
                                ctlBorr.GuardarBorrados(Now(), dg.Rows(e.RowIndex).Cells("ID").Value, dg.Rows(e.RowIndex).Cells("Debe").Value + dg.Rows(e.RowIndex).Cells("Pago").Value, dg.Rows(e.RowIndex).Cells("Cantidad").Value, obs)
                                Borrando(dg.Rows(e.RowIndex).Cells("Cantidad").Value, dg.Rows(e.RowIndex).Cells("ProductoID").Value)

                                dg.Rows(e.RowIndex).Cells("Debe").Value = 0
                                dg.Rows(e.RowIndex).Cells("Borrada").Value = 1
                            End If
                        End If
                        ' These steps sit outside the Yes checks, so totals are recalculated and
                        ' reloaded even when the user answers No.
                        recalculaEl10()
                        dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
                        CalcularMontoPedido()

                End Select
            End If
        Catch ex As Exception
            ' Any step that finished before an exception is not undone; only the message is shown.
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub DataGridView1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvDetalle.CellFormatting
        If dgvDetalle.Columns(e.ColumnIndex).Name = "Hora" Then
            ' The "T" format shows the time with the current culture's long time pattern.
            e.Value = (String.Format("{0:T}", e.Value))
        End If


    End Sub
    Private Sub butEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butEnviar.Click
        enviar()
        ' After every send, the "in table" option is checked again for the next order.
        chbEnMesa.Checked = True
    End Sub
    Sub enviar()
        ' A product typed but not yet added (non-zero Tag) is offered first. An empty quantity
        ' defaults to 1.
        If txtProducto.Tag <> 0 Then
            Dim YesNo1 As MsgBoxResult = MsgBox("Desea agregar " & txtProducto.Text & " a la cuenta?", _
                                                        MsgBoxStyle.YesNo, " Productos ")
            If YesNo1 = MsgBoxResult.Yes Then
                If txtCantidad.Text = String.Empty Then txtCantidad.Text = 1
                MeterProducto()
            End If
        End If

        ' A Tag of 0 means no table is selected. The account is reset and nothing is sent.
        If (txtMesa.Tag = 0) Then
            MsgBox("Seleccione la mesa")
            reiniciarCuenta()
            txtMesa.Focus()
            Exit Sub
        End If
        ' A waiter is required only while the waiter field is visible.
        If (txtMesero.Tag = 0) And (txtMesero.Visible = True) Then
            MsgBox("Seleccione el mesero")
            Exit Sub
        End If
        If ctlVis.estaenMesa = False Then
            MsgBox("esta cuenta ya no esta vigente, intente de nuevo")
            Exit Sub
        End If

        ' Records whether the account already had sent lines before this order. printComandas
        ' receives this flag.
        Dim queryhayunacomdia As Boolean = False
        If dgvDetalle.Rows.Count > 0 Then queryhayunacomdia = True
        If dgvPedido.Rows.Count > 0 Then
            Dim cf As New ctlFacturas
            Dim esConRucViejo As Boolean = False
            Dim rucs As Integer = 0
            ' visitatieneFactura returns the invoice number, and a value above 0 means the visit
            ' is invoiced. Only user type 1 with an invoice whose state is not 1 may go on after
            ' confirming; every other invoiced case stops here.
            Dim fac As Integer = cf.visitatieneFactura(ctlVis.GetID, esConRucViejo, rucs)
            If fac > 0 And ctlVis.GetID > 0 Then
                If cf.getEstado <> 1 And _tipoUsuarioID = 1 Then
                    Dim YesNo1 As MsgBoxResult = MsgBox("Esta venta ya se facturo, seguro quiere seguir enviando productos??", _
                                                        MsgBoxStyle.YesNo, "Venta")
                    If YesNo1 = MsgBoxResult.Yes Then
                    Else
                        Exit Sub
                    End If
                Else
                    MsgBox("Esta cuenta ya tiene una factura con el nro " & fac & ", debe anular esa factura primero si desea hacer cambios en la cuenta")
                    Exit Sub
                End If
            End If
            Dim cConfiguraciones1 As New ctlConfiguraciones
            ' The next number is saved before the lines are stored, so this order keeps
            ' actualNroOrden. Example: with 57 current, 58 is saved and the lines carry 57. If no
            ' ticket prints, the counter goes back to 57.
            Dim actualNroOrden As Integer = cConfiguraciones1.devolverNroOrden
            cConfiguraciones1.GuardarNroOrden(actualNroOrden + 1)


            ' aCredito is False, so a bar-table order may be paid and the table freed inside
            ' MeterAcuenta.
            MeterAcuenta(False, actualNroOrden)

            Dim pudoImprimir As Boolean
            Try
                pudoImprimir = False
                ' Takeaway visit path. The new Caribbean style uses the logged-in waiter's name,
                ' "ENTREGAR" when pick-up is checked, and 0 or 1 from the "in table" option.
                If ctlVis.GetParaLlevarID > 0 Then

                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.newCaribbean Then
                        ctlMese.SetMeseroID(_meseroIDlogged)

                        ImprimiendoComandas._ImprimiendoObs = txtObs.Text

                        If printComandas(dgvPedido.DataSource, queryhayunacomdia, actualNroOrden, IIf(chbRecoge.Checked, "ENTREGAR", ""), CInt(IIf(chbEnMesa.Checked, 0, 1)), ctlMese.devolverNombre, lblMesa.Text, ctlMes.getCodigo, chbImprimir.Checked, ctlVis.GetID, "", "") Then pudoImprimir = True

                    Else


                        If printComandas(dgvPedido.DataSource, queryhayunacomdia, actualNroOrden, txtPedidoNombre.Text, True, txtMesero.Text, lblMesa.Text, ctlMes.getCodigo, chbImprimir.Checked, ctlVis.GetID, "", "") Then pudoImprimir = True
                    End If

                    dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
                    ' Outside fast-food mode, styles other than new Caribbean print a second
                    ' ticket with the boolean argument False. The account is then printed.
                    If configuration.gComidaRapida Then
                        printCuenta1()
                    Else
                        If configuration.gStyleBoliches1 <> configuration.styleBolichesId.newCaribbean Then
                            If printComandas(dgvPedido.DataSource, queryhayunacomdia, actualNroOrden, txtPedidoNombre.Text, False, txtMesero.Text, lblMesa.Text, ctlMes.getCodigo, chbImprimir.Checked, ctlVis.GetID, "", "") Then pudoImprimir = True
                        End If
                    End If
                    printCuenta1()
                Else
                    ' For table visits the ticket always shows the logged-in waiter in the new
                    ' Caribbean style, and the typed waiter name otherwise.
                    ctlMese.SetMeseroID(_meseroIDlogged)

                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.newCaribbean Then
                        ImprimiendoComandas._ImprimiendoObs = txtObs.Text
                        If printComandas(dgvPedido.DataSource, queryhayunacomdia, actualNroOrden, "", False, ctlMese.devolverNombre, lblMesa.Text, ctlMes.getCodigo, chbImprimir.Checked, ctlVis.GetID, "", "") Then pudoImprimir = True
                    Else
                        If printComandas(dgvPedido.DataSource, queryhayunacomdia, actualNroOrden, "", False, txtMesero.Text, lblMesa.Text, ctlMes.getCodigo, chbImprimir.Checked, ctlVis.GetID, "", "") Then pudoImprimir = True
                    End If
                    ' The ego style prints the same ticket a second time.
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.ego Then
                        If printComandas(dgvPedido.DataSource, queryhayunacomdia, actualNroOrden, "", False, txtMesero.Text, lblMesa.Text, ctlMes.getCodigo, chbImprimir.Checked, ctlVis.GetID, "", "") Then pudoImprimir = True
                    End If

                End If
                If pudoImprimir = False Then
                    cConfiguraciones1.GuardarNroOrden(actualNroOrden)
                End If

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            ' The new Caribbean style stores the visit with a fourth argument of 2 when pick-up is
            ' checked, 1 when not in table, and 0 otherwise, plus the observation text.
            If CInt(configuration.gStyleBoliches1) = configuration.styleBolichesId.newCaribbean And ctlVis.GetID > 0 Then
                If chbRecoge.Checked Then
                    ctlVis.Save(Now, ctlMes.GetID, 0, 2, 0, txtObs.Text, ctlMese.GetMeseroID)
                Else
                    If chbEnMesa.Checked = False Then
                        ctlVis.Save(Now, ctlMes.GetID, 0, 1, 0, txtObs.Text, ctlMese.GetMeseroID)
                    Else
                        ctlVis.Save(Now, ctlMes.GetID, 0, 0, 0, txtObs.Text, ctlMese.GetMeseroID)
                    End If
                End If
            End If
            If configuration.gStyleBoliches1 = configuration.styleBolichesId.galeon Then
                ctlVis.Save(Now, ctlMes.GetID, 0, 0, 0, TxtObservacionMesa.Text, ctlMese.GetMeseroID)
            End If
            ' The galeon style keeps the account on screen. It reloads totals and details, scrolls
            ' to the last line, empties the pending grid and returns focus to the product box.
            ' Other styles reset the account.
            If configuration.gStyleBoliches1 = configuration.styleBolichesId.galeon Then
                dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
                dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)
                If dgvDetalle.Rows.Count > 0 Then dgvDetalle.FirstDisplayedScrollingRowIndex = dgvDetalle.Rows.Count - 1

                ' Runs once per row present at the start, each time removing the row of the
                ' current cell.
                For i As Integer = dgvPedido.RowCount - 1 To 0 Step -1
                    dgvPedido.Rows.RemoveAt(dgvPedido.CurrentCell.RowIndex)
                Next
                txtProducto.Focus()

            Else
                reiniciarCuenta()
            End If
        Else
            reiniciarCuenta()
        End If
        ' Runs after every path that does not exit early, so the pending total matches the grid.
        CalcularMontoPedido()
    End Sub
    ''' <summary>
    ''' Stores each pending row with a quantity above 0 under the current visit and the order number
    ''' nro. The subtotal is Cantidad × Precio, for example 3 × 12.5 = 37.5. The service charge is
    ''' then recalculated from the 10% checkbox.
    ''' </summary>
    Public Sub MeterAcuenta(ByVal aCredito As Boolean, ByVal nro As Integer)
        Try
            ' esenMesa1 is False for every row saved here.
            Dim esenMesa1 = False

            ctlMese.SetMeseroID(_meseroIDlogged)
            For i As Integer = 0 To dgvPedido.RowCount - 1
                If dgvPedido.Rows(i).Cells("Cantidad").Value > 0 Then
                    ' The row's ID is set before Save1 so that the save applies to that row's
                    ' detail ID.
                    ctlDet.SetID(dgvPedido.Rows(i).Cells("ID").Value)
                    ctlDet.Save1(dgvPedido.Rows(i).Cells("Cantidad").Value, Now, ctlVis.GetID, dgvPedido.Rows(i).Cells("ProductoID").Value, dgvPedido.Rows(i).Cells("Precio").Value, 0, _
                             dgvPedido.Rows(i).Cells("Cantidad").Value * dgvPedido.Rows(i).Cells("Precio").Value, False, txtMesero.Tag, dgvPedido.Rows(i).Cells("ManejarStock").Value, NZ(dgvPedido.Rows(i).Cells("ProductosCombo").Value, ""), _
                             _pedidoEspera, _pagandoConCuenta, _meseroIDlogged, NZ(dgvPedido.Rows(i).Cells("Observaciones").Value, ""), cboCliente.SelectedValue, esenMesa1, 0, nro, 0, dgvPedido.Rows(i).Cells("AlmacenID").Value, _
                             (ctlVis.GetParaLlevarID > 0), 0, _NroTarjeta)
                End If
            Next
            ctlDet.recalcularElServicio(ctlVis.GetID, (chb10Porcent.Checked), 0, 0)


            ' Outside fast-food mode, a bar-table order that is not on credit is paid at once for
            ' the amount in txtMontoPedido. When that payment succeeds, the table is released.
            If Not configuration.gComidaRapida Then
                If (txtMesa.Tag = ctlMesas.Mesas.Barra) And aCredito = False Then
                    If ctlDet.PagoTotalCuentaVisita2(ctlVis.GetID, Convert.ToDouble(txtMontoPedido.Text), _pagandoConCuenta, cboCliente.SelectedValue, 0, _meseroIDlogged, False, My.Computer.Name, _NroTarjeta) Then
                        ctlVis.Ocupar1(False)
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Delegates to PagoTotal.
    ''' </summary>
    Private Sub butPagoTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPagoTotal.Click
        PagoTotal()
    End Sub

    ''' <summary>
    ''' In the galeon style, or when the style value is -10, the user may replace the amount with a
    ''' value typed on the numeric keypad. This happens only if the keypad closes with OK. The QR
    ''' form then shows that amount, and the function returns True only when the form ends with
    ''' _estado equal to 2.
    ''' </summary>
    Function pagandoconQR(ByVal total As Double, ByRef transaccionID As Integer) As Boolean
        If configuration.gStyleBoliches1 = configuration.styleBolichesId.galeon Or configuration.gStyleBoliches1 = -10 Then
            Dim YesNo1 As MsgBoxResult
            YesNo1 = MsgBox("Monto  por " & total & " Bs. bs, desea modificar el monto ?", _
                                MsgBoxStyle.YesNo, " Cambiar Monto de cobro? ")
            If YesNo1 = MsgBoxResult.Yes Then
                Dim t1 As New frmTecladoNumerico1
                If t1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim obss As Double = t1._Observaciones
                    total = obss
                End If
            End If
        End If

        Dim pagarConQR As New frmQRmostrar
        pagarConQR.txtMonto.Text = total
        pagarConQR._VisitaID = ctlVis.GetID
        pagarConQR.ShowDialog(Me)
        If pagarConQR._estado = 2 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Shows the PagaTodo form for the given total with no amount change, owned by this form. Focus
    ''' is returned to this form afterwards, and the function returns True only when _estado is 2.
    ''' </summary>
    Function pagandoconPagaTodo(ByVal total As Double, ByRef transaccionID As Integer) As Boolean
        Dim pagarConQR As New frmPagaTodoMostrar
        pagarConQR.txtMonto.Text = total
        pagarConQR._VisitaID = ctlVis.GetID
        pagarConQR.Owner = Me
        pagarConQR.ShowDialog()
        Me.Focus()
        If pagarConQR._estado = 2 Then
            Return True
        Else
            Return False
        End If
    End Function


End Class
