' Keeps a partial-payment grid consistent while the user edits payments, changes the discount or
' toggles the percentage checkbox, and also handles closing, opening the cash drawer and printing
' the account. Editing a row's Pago recomputes that row's Debe and Cerrada. A discount change
' flows through trabajarDescuento into ActualizarPorcentaje, which fills every row's payment. A
' discount of "0" instead flows into recalculaEl10, which reloads the debt rows and rebuilds the
' ProductoID 1 row from the consumption total. Rows touched by these paths get Change1 set to 1,
' and txtTotalParcial always shows the latest payment sum.
Imports ControlConsumoLib

Partial Public Class frmPagoParcial
    Inherits System.Windows.Forms.Form

    '----------------------------- PRIVATE ------------------------------
    '----------------------------- PRIVATE ------------------------------
    '----------------------------- PRIVATE ------------------------------
    '----------------------------- PRIVATE ------------------------------

    '----------------------------- PUBLIC ------------------------------
    '----------------------------- PUBLIC ------------------------------
    '----------------------------- PUBLIC ------------------------------
    '----------------------------- PUBLIC ------------------------------

    Private Sub dgvDetalle_CellValueChange1d(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetalle.CellValueChanged
        With dgvDetalle
            ' The header row raises this event with RowIndex -1, so it is ignored.
            If e.RowIndex = -1 Then Exit Sub

            Dim Porcentaje As Double = 0
            If .Columns(e.ColumnIndex).Name = "Pago" Then
                ' The discount is left out of the row whose ProductoID is 1. Both sides of And are
                ' evaluated, and Double.Parse throws if txtDescuento does not hold a number.
                If (txtDescuento.Text <> "" And txtDescuento.Text <> "0") And .Rows(e.RowIndex).Cells("ProductoID").Value <> 1 Then

                    Porcentaje = (1 - (Double.Parse(txtDescuento.Text)) / 100)

                    ' For example, a 10 discount, Total 100, HabiaPagado 20 and Pago 70 give 100 *
                    ' 0.9 - 20 - 70 = 0, so the row becomes Cerrada.
                    .Rows(e.RowIndex).Cells("Debe").Value = (.Rows(e.RowIndex).Cells("Total").Value * Porcentaje) - .Rows(e.RowIndex).Cells("HabiaPagado").Value - .Rows(e.RowIndex).Cells("Pago").Value
                Else

                    .Rows(e.RowIndex).Cells("Debe").Value = .Rows(e.RowIndex).Cells("Total").Value - .Rows(e.RowIndex).Cells("HabiaPagado").Value - .Rows(e.RowIndex).Cells("Pago").Value
                End If

                '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>  Si ya se pago todo , va en 0 la columna debe
                '                                    ' y la columna cerrada marcada 
                If .Rows(e.RowIndex).Cells("Debe").Value = 0 Then
                    ' Only an exact zero closes the row, so an overpayment that leaves Debe
                    ' negative keeps Cerrada False.
                    .Rows(e.RowIndex).Cells("Cerrada").Value = True
                Else
                    .Rows(e.RowIndex).Cells("Cerrada").Value = False
                End If

                '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>  Sumar la columna de pagos y mostrar en txtTotalParcial
                Dim SumaTotalPago As Double = 0
                ' Only rows flagged with Change1 = 1 count toward the partial total.
                For i = 0 To dgvDetalle.Rows.Count - 1
                    If dgvDetalle.Rows(i).Cells("Change1").Value = 1 Then
                        SumaTotalPago += dgvDetalle.Rows(i).Cells("Pago").Value
                    End If
                Next

                txtTotalParcial.Text = SumaTotalPago
            End If

            ' Writing Debe above re-raises this event for the Debe column, which sets Cerrada
            ' again to the same value.
            If .Columns(e.ColumnIndex).Name = "Debe" Then
                If .Rows(e.RowIndex).Cells("Debe").Value = 0 Then
                    .Rows(e.RowIndex).Cells("Cerrada").Value = True
                Else
                    .Rows(e.RowIndex).Cells("Cerrada").Value = False
                End If
            End If
        End With


    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, e As System.EventArgs) Handles Button5.Click
        For i = 0 To dgvDetalle.Rows.Count - 1
            ' The first changed row triggers the confirmation. Yes closes the form and No keeps it
            ' open. With no changed rows the form closes directly.
            If dgvDetalle.Rows(i).Cells("Change1").Value = 1 Then
                Dim answer As Microsoft.VisualBasic.MsgBoxResult
                answer = MsgBox("Quiere salir sin grabar??", vbYesNo, " Hay cambios ")
                If answer = vbYes Then
                    Me.Close()
                Else
                    Exit Sub
                End If
                Exit For
            End If
        Next

        Me.Close()
    End Sub

    Private Sub chb10Porcent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chb10Porcent.CheckedChanged
        ' The percentage row is rebuilt first, and a non-zero discount is applied again afterward,
        ' because recalculaEl10 reloads the rows.
        recalculaEl10()

        If txtDescuento.Text.Length = 0 Then Exit Sub
        If txtDescuento.Text <> "0" Then

            trabajarDescuento()
        End If
    End Sub

    Public Sub ActualizarPorcentaje()
        Dim SumaTotalPago As Double = 0

        ' A discount of "0" does not zero the payments. It reloads the debt through recalculaEl10.
        If txtDescuento.Text = "0" Then
            recalculaEl10()
        Else
            If ConfigRennelor.configuration.styleBolichesId.Estilo86 = ConfigRennelor.configuration.gStyleBoliches1 Or CInt(ConfigRennelor.configuration.gStyleBoliches1) = 554 Then
                If txtDescuento.Text = "100" Then
                    If _TipoUsuarioID1 = 3 Then
                        MsgBox("Un cajero no puede dar cortesias del 100%")
                        ' Setting the text raises TextChanged, which runs this method again with
                        ' "0" before the loop below continues, and the loop then parses "0".
                        txtDescuento.Text = "0"
                    End If
                End If
            End If

            For i = 0 To dgvDetalle.Rows.Count - 1
                Dim Porcentaje As Double
                Dim Total As Double
                ' COVER rows keep their current Pago and are left out of the sum.
                If dgvDetalle.Rows(i).Cells("Producto").Value.ToString().Contains("COVER") Then
                    Continue For
                End If
                Porcentaje = (Double.Parse(txtDescuento.Text)) / 100
                Total = 0
                ' The row whose ProductoID is 1 is paid in full, minus what was already paid and
                ' rounded to one decimal, with no discount.
                If dgvDetalle.Rows(i).Cells("ProductoID").Value = 1 Then
                    Total = ((dgvDetalle.Rows(i).Cells("Total").Value) - (dgvDetalle.Rows(i).Cells("HabiaPagado").Value))

                    Total = Math.Round(Total, 1)
                Else
                    Total = ((dgvDetalle.Rows(i).Cells("Total").Value - (dgvDetalle.Rows(i).Cells("Total").Value * Porcentaje)) - (dgvDetalle.Rows(i).Cells("HabiaPagado").Value))

                    ' The amount is rounded to the nearest 0.5. With Total 33, discount 15 and
                    ' nothing paid, 33 - 4.95 = 28.05, and 56.1 rounds to 56, giving 28.
                    ' Math.Round rounds halves to even, so 28.25 gives 28.
                    Total = FormatNumber(Math.Round(Total * 2) / 2, 1)
                End If
                ' Rows already paid beyond their discounted total get a payment of 0 rather than a
                ' refund.
                If Total < 0 Then
                    Total = 0
                End If
                ' Writing Pago raises CellValueChanged, so Cerrada and Debe are set afterward to
                ' override what that handler computed.
                dgvDetalle.Rows(i).Cells("Pago").Value = Total
                dgvDetalle.Rows(i).Cells("Cerrada").Value = True
                dgvDetalle.Rows(i).Cells("Debe").Value = 0
                dgvDetalle.Rows(i).Cells("Change1").Value = "1"

                SumaTotalPago += (dgvDetalle.Rows(i).Cells("Pago").Value)
            Next
            txtTotalParcial.Text = SumaTotalPago
        End If
    End Sub

    Public Sub recalculaEl10()
        Dim SumaTotalPago As Double = 0

        ' In this case only the final sum below runs.
        If fromGrid = True Then
            MsgBox("no deberia estar aqui")
        Else
            ' The rows are reloaded, either from the visit's debt or from the client's debt, so
            ' any unsaved edits in the grid are replaced.
            If DetalleDeuda = True Then
                If ctlVis.GetID > 0 Then
                    ctlMes.loadMesaPorID()
                    txtMesa.Text = ctlMes.GetNombre
                    txtDescripcion.Text = ctlMes.GetDescripcion
                    butPagoTotal.Enabled = False
                    buscarDeudaVisita(ctlVis.GetID)

                Else
                    buscarDeudaClienteID(clienteID)
                End If


                Dim SumaTotalConsumo As Double = 0
                ' Consumption is Cantidad * Precio over every row except the ProductoID 1 row.
                ' With 200 of consumption and a factor of 0.1, that row's total becomes 20.
                For i = 0 To dgvDetalle.Rows.Count - 1
                    If dgvDetalle.Rows(i).Cells("ProductoID").Value <> 1 Then
                        SumaTotalConsumo = SumaTotalConsumo + (dgvDetalle.Rows(i).Cells("Cantidad").Value * dgvDetalle.Rows(i).Cells("Precio").Value)
                    End If
                Next
                Dim PagarConDescuentoEl10 As Double = SumaTotalConsumo * gProductoServicioPorcentaje

                PagarConDescuentoEl10 = (PagarConDescuentoEl10)

                If Not chb10Porcent.Checked Then

                    ' With the box unchecked, the first ProductoID 1 row is cancelled. Its Total
                    ' becomes 0 and its Pago becomes the negative of HabiaPagado, so the earlier
                    ' payment is reversed.
                    For i = 0 To dgvDetalle.Rows.Count - 1
                        If dgvDetalle.Rows(i).Cells("ProductoID").Value = 1 Then
                            dgvDetalle.Rows(i).Cells("Total").Value = 0
                            dgvDetalle.Rows(i).Cells("Change1").Value = 1
                            dgvDetalle.Rows(i).Cells("Pago").Value = dgvDetalle.Rows(i).Cells("HabiaPagado").Value * -1
                            dgvDetalle.Rows(i).Cells("Debe").Value = 0
                            Exit For
                        End If
                    Next
                Else

                    For i = 0 To dgvDetalle.Rows.Count - 1
                        If dgvDetalle.Rows(i).Cells("ProductoID").Value = 1 Then
                            dgvDetalle.Rows(i).Cells("Total").Value = PagarConDescuentoEl10
                            dgvDetalle.Rows(i).Cells("Change1").Value = 1

                            ' With no discount, the remainder is left as Debe. With a discount, it
                            ' is entered as Pago. Either way it is written only when positive, and
                            ' only the first ProductoID 1 row is handled.
                            If txtDescuento.Text = "0" Then

                                If (PagarConDescuentoEl10 - dgvDetalle.Rows(i).Cells("HabiaPagado").Value) > 0 Then
                                    dgvDetalle.Rows(i).Cells("Debe").Value = (PagarConDescuentoEl10 - dgvDetalle.Rows(i).Cells("HabiaPagado").Value)
                                End If
                                Exit For

                            Else
                                If (PagarConDescuentoEl10 - dgvDetalle.Rows(i).Cells("HabiaPagado").Value) > 0 Then
                                    dgvDetalle.Rows(i).Cells("Pago").Value = (PagarConDescuentoEl10 - dgvDetalle.Rows(i).Cells("HabiaPagado").Value)
                                End If
                                Exit For

                            End If
                        End If
                    Next
                End If
            End If
        End If

        '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>  Sumar la columna de pagos y mostrar en txtTotalParcial
        For i = 0 To dgvDetalle.Rows.Count - 1
            ' This sum includes every row regardless of Change1, unlike the one in the cell
            ' handler.
            SumaTotalPago += (dgvDetalle.Rows(i).Cells("Pago").Value)
        Next
        txtTotalParcial.Text = SumaTotalPago
    End Sub

    Private Sub txtDescuento_TextChanged(sender As Object, e As EventArgs) Handles txtDescuento.TextChanged
        'si (hay descuento) luego de cambiar el descuento , recalcular producto de consumo
        trabajarDescuento()
    End Sub

    Public Sub trabajarDescuento()
        ' An empty box or an empty grid stops the recalculation, so clearing the text does not
        ' reset the payments.
        If txtDescuento.Text = "" Then Exit Sub
        If dgvDetalle.Rows.Count = 0 Then Exit Sub

        ActualizarPorcentaje()
    End Sub

    Private Sub txtDescuento_Leave(sender As Object, e As EventArgs) Handles txtDescuento.Leave
        ' Restoring "0" raises TextChanged, so leaving an empty box triggers recalculaEl10.
        If txtDescuento.Text.Length = 0 Then
            txtDescuento.Text = "0"
        End If
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles butAplicarDscto.Click
        ' Aplicar Descuento

        Dim frmObser As New ControlConsumo.frmObservacionesPedido
        ' The dialog starts with the current discount. Its result replaces the text, and any
        ' change to that text starts the recalculation chain through TextChanged.
        frmObser.txtCodigo.Text = Me.txtDescuento.Text
        frmObser.ShowDialog()
        txtDescuento.Text = frmObser._Observaciones
        txtDescuento.Focus()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles butAbrirCaja.Click
        abrirCajaDinero()
    End Sub

    Public Sub abrirCajaDinero()


        Dim Cortar As Boolean = False
        Dim MiImpresora As New ctlImpresoras
        Dim impresora As String

        ' The drawer printer comes from ctlImpresoras. An empty name or a printer that
        ' ExisteImpresora rejects ends the method without sending anything.
        impresora = MiImpresora.DevolverAbrirCaja
        If impresora.Length = 0 Then Exit Sub

        If Not (ExisteImpresora(impresora)) Then
            Exit Sub
        End If

        ' ABRIR CAJA FISICA button
        RawPrinterHelper1.SendStringToPrinter(impresora, Chr(27) & "p" & Chr(0) & Chr(25) & Chr(250))
    End Sub

    Private Sub chbConTarjeta_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub butImprimirCuenta_Click(sender As Object, e As EventArgs) Handles butImprimirCuenta.Click
        Try
            ' The account for the current visit is printed. Any exception is caught and discarded,
            ' so no error is shown to the user.
            printCuenta1(ctlVis.GetID, 0)

        Catch ex As Exception

        End Try
    End Sub

End Class
