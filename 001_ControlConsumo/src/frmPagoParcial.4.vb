' Records a partial or total payment for the rows of a bill grid, then handles printing and
' invoicing. The payment click checks each marked row, optionally spends the client's advance
' balance, writes one payment per row under a shared group ID, and closes the form.
' ReducirAnticipos draws that spent amount down across advance records one record at a time. The
' grid handlers set the Pago, Debe, Comentarios and Cerrada cells and flag each touched row in
' Change1, which is the only marker the payment click reads to decide which rows to process.
Imports ConfigRennelor
Imports ControlConsumoLib

Partial Public Class frmPagoParcial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows with Change1 = 1 are processed in three passes: validation, a logging check, then the
    ''' writes. Most failures show a message and exit before anything is saved. Once the write pass
    ''' starts, a failed insert exits at that row, and payments already inserted for earlier rows
    ''' stay in place.
    ''' </summary>
    Private Sub butPagoParcial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPagoParcial.Click

        Dim listaVisitas As New List(Of Integer)
        ' Account 2 is rejected before any work, so that account can never be used from this
        ' button.
        If cboCuentas.SelectedValue = CType(2, ctlCuentas.CuentaID) Then
            MsgBox("Debe aplicar el pago primero, para realizar la compra/venta de dolares, en Pagó y en [...]")
            Exit Sub
        End If

        Dim tarjeta1 As String = ""
        Dim tarjeta2 As String = ""
        Dim ctlCu1 As New ctlCuentas
        ' Card digits are asked for only when the selected account is a card method and the
        ' billing type is 2. InputBox returns an empty string on cancel, and the trimmed text must
        ' be exactly 4 characters. Both cancelling and a wrong length stop the payment.
        If ctlCu1.esTarjetaMetodoPagoSIN(cboCuentas.SelectedValue) = True And configuration.gTipoFacturacion = 2 Then
            tarjeta1 = InputBox("Primeros 4 numeros de tarjeta").ToString.Trim
            If tarjeta1.Length <> 4 Then
                MsgBox("Es obligatorio especificar el nro de la tarjeta")
                Exit Sub
            End If
            tarjeta2 = InputBox("Ultimos 4 numeros de tarjeta").ToString.Trim
            If tarjeta2.Length <> 4 Then
                MsgBox("Es obligatorio especificar el nro de la tarjeta")
                Exit Sub
            End If
        End If

        ' This call runs before the row checks below, so it happens even when a later check exits.
        abrirCajaDinero()

        ' In total mode, every row is marked and fully paid. For example, rows with Debe 30 and 20
        ' each get Pago equal to Debe and a total of 50.
        If butPagoParcial.Text = "Pago Total" Then
            Dim TotalCambiar As Double = 0
            For fila1 As Integer = 0 To dgvDetalle.Rows.Count - 1
                dgvDetalle.Rows(fila1).Cells("Change1").Value = 1
                dgvDetalle.Rows(fila1).Cells("Pago").Value = dgvDetalle.Rows(fila1).Cells("Debe").Value
                TotalCambiar = TotalCambiar + dgvDetalle.Rows(fila1).Cells("Pago").Value


            Next

            txtTotalParcial.Text = TotalCambiar

        End If

        ' An empty total becomes "0". Later numeric conversions of this text and the "0"
        ' comparison before invoicing rely on that.
        If txtTotalParcial.Text.Length = 0 Then
            txtTotalParcial.Text = "0"
        End If

        For fila As Integer = 0 To dgvDetalle.Rows.Count - 1
            If dgvDetalle.Rows(fila).Cells("Change1").Value = 1 Then
                'Validando que no paguen de mas
                If Not dgvDetalle.Rows(fila).Cells("Cerrada").Value Then
                    If dgvDetalle.Rows(fila).Cells("Debe").Value < 0 Then
                        MsgBox("Hay algo mal en " & dgvDetalle.Rows(fila).Cells("Producto").Value & ", por favor revise, no puede ser negativo")
                        Exit Sub
                    End If

                    ' A factor of 1 means no discount. A non-empty, non-"0" discount percentage
                    ' applies to every product except ProductoID 1.
                    Dim descuento As Double = 1

                    If txtDescuento.Text <> "" And txtDescuento.Text <> "0" And dgvDetalle.Rows(fila).Cells("ProductoID").Value <> 1 Then
                        descuento = (1 - Double.Parse(txtDescuento.Text) / 100)
                    End If

                    ' Paid before, plus this payment, plus what is still owed must equal the
                    ' discounted total exactly, with Double equality. For example, Total 100 with
                    ' a 10% discount gives 90, so 40 + 30 + 20 passes and 40 + 30 + 25 stops the
                    ' whole payment. Closed rows skip this check.
                    If dgvDetalle.Rows(fila).Cells("HabiaPagado").Value + dgvDetalle.Rows(fila).Cells("Pago").Value + dgvDetalle.Rows(fila).Cells("Debe").Value <> dgvDetalle.Rows(fila).Cells("Total").Value * descuento Then
                        MsgBox("Hay algo mal en " & dgvDetalle.Rows(fila).Cells("Producto").Value & ", por favor revise")
                        Exit Sub
                    End If
                End If
                ' Collects each distinct visit among marked rows, closed ones included. This list
                ' is later joined for the invoice form.
                If Not listaVisitas.Contains(dgvDetalle.Rows(fila).Cells("VisitaID").Value) Then
                    listaVisitas.Add(dgvDetalle.Rows(fila).Cells("VisitaID").Value)
                End If

            End If
        Next

        Dim cambiosRealizados As Boolean = False
        Dim cambiosRealizadosParaHacerPagoAnticipo As Boolean = False
        Dim AnticipoSaldo As Double = 0
        Dim ctlAnt As New ctlAnticipos
        ' The advance balance is offered only for a known client with a positive balance. A Yes
        ' answer only sets the flag, and the balance is consumed row by row in the write pass.
        If clienteID > 0 Then
            AnticipoSaldo = ctlAnt.devolverSaldo(clienteID)
            If AnticipoSaldo > 0 Then
                Dim TotalAPagarCuentasSeleccionadas As Double = Convert.ToDouble(txtTotalParcial.Text)
                Dim ret As MsgBoxResult = MsgBox("El cliente tiene " & AnticipoSaldo & " Bs de anticipo, desea utilizarlo?", MsgBoxStyle.YesNo, " Anticipos ")
                If ret = MsgBoxResult.Yes Then
                    cambiosRealizadosParaHacerPagoAnticipo = True
                End If
            End If

        End If
        Dim clsPag As New clsPagos
        Dim ctlProd1 As New ctlProductos
        ' One group ID is shared by every payment inserted in this click, including both halves of
        ' a split advance payment. It is also passed to printing and invoicing.
        Dim agruparPagoID As Integer = clsPag.getMaxAgruparPagoID()
        Dim precioProductoCant As Double = 0
        Dim clsLogg1 As New clsLogg
        clsLogg1.Insertar("Pago Parcial", "De " & txtMesa.Text & "/" & ctlVis.GetID & " - " & txtTotalParcial.Text & " " & cboCuentas.Text, _meseroID1)

        ' This pass only logs rows where Pago + Debe exceeds the undiscounted total. It never
        ' stops the payment, and any exception here is swallowed.
        Try
            For recorridoFilas As Integer = 0 To dgvDetalle.Rows.Count - 1
                If dgvDetalle.Rows(recorridoFilas).Cells("Change1").Value = 1 Then
                    If (dgvDetalle.Rows(recorridoFilas).Cells("pago").Value + dgvDetalle.Rows(recorridoFilas).Cells("debe").Value) > dgvDetalle.Rows(recorridoFilas).Cells("total").Value Then
                        Dim clsLogg111 As New clsLogg
                        clsLogg111.Insertar("Pago Parcial", "Quiso cobrar de mas, De " & txtMesa.Text & "/" & ctlVis.GetID & "/" & dgvDetalle.Rows(recorridoFilas).Cells("ID").Value, _meseroID1)

                    End If
                End If

            Next

        Catch ex As Exception

        End Try

        For realizandoCambios As Integer = 0 To dgvDetalle.Rows.Count - 1
            ' The list price times Cantidad is loaded for every row, marked or not. It is used
            ' only for the discount of a row that ends with Debe = 0.
            ctlProd1.SetProductoID(dgvDetalle.Rows(realizandoCambios).Cells("ProductoID").Value)
            ctlProd1.CargarPrecio()
            precioProductoCant = ctlProd1.getPrecio * dgvDetalle.Rows(realizandoCambios).Cells("Cantidad").Value
            If dgvDetalle.Rows(realizandoCambios).Cells("Change1").Value = 1 Then

                ' A marked row is written only if it carries an amount, is closed, or has a
                ' comment. A marked row with none of these keeps Change1 = 1 and gets no payment.
                If NZ(dgvDetalle.Rows(realizandoCambios).Cells("Pago").Value, 0) > 0 Or NZ(dgvDetalle.Rows(realizandoCambios).Cells("Cerrada").Value, False) Or NZ(dgvDetalle.Rows(realizandoCambios).Cells("Comentarios").Value, "").ToString.Length > 0 Then

                    cambiosRealizados = True

                    Dim dPago As New ctlDetalleCuenta
                    dPago.SetID(dgvDetalle.Rows(realizandoCambios).Cells("ID").Value)
                    ' The detail is updated before the payment record is inserted. It stores the
                    ' new cumulative paid amount (HabiaPagado + Pago), the remaining Debe, the
                    ' closed flag and the comment.
                    dPago.PagoParcialCuenta(NZ(dgvDetalle.Rows(realizandoCambios).Cells("HabiaPagado").Value, 0) + NZ(dgvDetalle.Rows(realizandoCambios).Cells("Pago").Value, 0), NZ(dgvDetalle.Rows(realizandoCambios).Cells("Debe").Value, 0), NZ(dgvDetalle.Rows(realizandoCambios).Cells("Cerrada").Value, False), NZ(dgvDetalle.Rows(realizandoCambios).Cells("Comentarios").Value, ""))

                    Dim pagomio As New clsPagos

                    pagomio._DetalleCuentaID = dgvDetalle.Rows(realizandoCambios).Cells("ID").Value
                    pagomio._Fecha = Now
                    pagomio._MaquinaPago = My.Computer.Name
                    pagomio._DetalleCuentaID = dgvDetalle.Rows(realizandoCambios).Cells("ID").Value
                    ' For account 3, the stored card number is the first 4 digits, eight zeros,
                    ' then the last 4, giving 16 characters.
                    If cboCuentas.SelectedValue = CType(3, ctlCuentas.CuentaID) Then
                        pagomio._MontoBs = NZ(dgvDetalle.Rows(realizandoCambios).Cells("Pago").Value, 0)
                        pagomio._cuentaID = 3
                        pagomio._nroTarjeta = tarjeta1 & "00000000" & tarjeta2
                    Else
                        pagomio._MontoBs = NZ(dgvDetalle.Rows(realizandoCambios).Cells("Pago").Value, 0)
                        pagomio._cuentaID = cboCuentas.SelectedValue
                    End If

                    ' The advance is used only while some balance is left. Once AnticipoSaldo
                    ' reaches 0, later rows go straight to the selected account.
                    If AnticipoSaldo > 0 And cambiosRealizadosParaHacerPagoAnticipo Then
                        ' A row larger than the remaining balance is split. For example, with a
                        ' balance of 50 and a Pago of 80, a payment of 50 on account 4 is inserted
                        ' here, _PagoID is reset to 0, and the same object is reused for the 30
                        ' remainder on the original account.
                        If AnticipoSaldo < dgvDetalle.Rows(realizandoCambios).Cells("Pago").Value Then
                            Dim montoRestante As Double = 0
                            montoRestante = pagomio._MontoBs - AnticipoSaldo
                            Dim cuentaASeleccionada As Integer = pagomio._cuentaID
                            pagomio._cuentaID = 4
                            pagomio._MontoBs = AnticipoSaldo
                            AnticipoSaldo = 0
                            pagomio.Insertar(agruparPagoID, _meseroID1)
                            pagomio._PagoID = 0
                            pagomio._cuentaID = cuentaASeleccionada
                            pagomio._MontoBs = montoRestante

                        Else
                            ' If the balance covers the whole row, the full Pago goes to account 4
                            ' and the balance shrinks by that amount.
                            pagomio._cuentaID = 4
                            AnticipoSaldo -= dgvDetalle.Rows(realizandoCambios).Cells("Pago").Value
                            pagomio._MontoBs = dgvDetalle.Rows(realizandoCambios).Cells("Pago").Value

                        End If

                        ' The detail ID is set on the shared link object before ReducirAnticipos,
                        ' so every link row that call inserts, including recursive ones, refers to
                        ' this detail. The full Pago is passed, and ReducirAnticipos spends only
                        ' what the advance records hold.
                        clsAntCuenta._DetalleCuentaID = dgvDetalle.Rows(realizandoCambios).Cells("ID").Value
                        ReducirAnticipos(dgvDetalle.Rows(realizandoCambios).Cells("Pago").Value, clienteID)

                    End If


                    ' Only a row left with nothing owed gets a discount: list value minus
                    ' everything paid, rounded to 2 decimals. For example, a price of 25 ×
                    ' quantity 4 = 100 with 40 + 50 paid gives a discount of 10.
                    If dgvDetalle.Rows(realizandoCambios).Cells("Debe").Value = 0 Then
                        pagomio._Descuento = Math.Round(precioProductoCant - (NZ(dgvDetalle.Rows(realizandoCambios).Cells("HabiaPagado").Value, 0) + NZ(dgvDetalle.Rows(realizandoCambios).Cells("Pago").Value, 0)), 2)
                    End If

                    Dim PagoID As Integer = pagomio.Insertar(agruparPagoID, _meseroID1)
                    ' Clearing Change1 after a successful insert marks the row as done.
                    If PagoID > 0 Then
                        dgvDetalle.Rows(realizandoCambios).Cells("Change1").Value = 0
                    Else
                        ' On a failed insert, the form's ctlDet receives the pre-payment
                        ' HabiaPagado and Debe, with the row not closed and an empty comment, and
                        ' the click stops here.
                        ctlDet.PagoParcialCuenta(dgvDetalle.Rows(realizandoCambios).Cells("HabiaPagado").Value, dgvDetalle.Rows(realizandoCambios).Cells("Debe").Value, False, "")
                        MsgBox("No guardo el pago, deshaciendo el pago")
                        Exit Sub
                    End If
                End If
            End If

        Next


        ImprimiendoComandas.imprimirPagandoConOtrasCuentas(cboCuentas.SelectedValue, CDbl(txtTotalParcial.Text), ctlVis.GetID, txtMesa.Text)

        ' Styles 107 and 217 also print the account for the shared payment group.
        If configuration.gStyleBoliches1 = CType(107, configuration.styleBolichesId) Or
           CInt(configuration.gStyleBoliches1) = 217 Then printCuenta1(0, agruparPagoID)

        ' For example, visits 12 and 15 give "12- 15".
        Dim ivisitas As String = String.Join("- ", listaVisitas.ToArray)

        ' Invoicing runs only when ctlVis has no positive ID and the style is none of 166, 198,
        ' 239 or 302. It also needs a non-empty invoice-printer setting.
        If ctlVis.GetID <= 0 Then
            If CInt(configuration.gStyleBoliches1) <> 166 And
               CInt(configuration.gStyleBoliches1) <> 198 And
               CInt(configuration.gStyleBoliches1) <> 239 And
               CInt(configuration.gStyleBoliches1) <> 302 Then
                Dim ctlImp1 As New ctlImpresoras
                Dim imprimirF As String = ctlImp1.DevolverImprimirFacturaFisico
                If imprimirF <> "" Then
                    ' The comparison is against the exact text "0", which is what an empty total
                    ' was turned into earlier.
                    If txtTotalParcial.Text = "0" Then
                        MsgBox("Venta con monto cero, no se emitira factura")
                        Me.Close()
                        Exit Sub

                    End If
                    Dim ctlF As New ctlFacturas

                    Dim tieneSoloFact As Boolean = False
                    Dim ventassinfact As Integer = 0
                    Dim nrosfacturas As String = ""
                    Dim cuentas As String = ""

                    ' For each account row ticked in Pagar, a positive return value is treated as
                    ' an invoice number already issued. Account numbers are listed, and each
                    ' invoice number is added once.
                    For recFilasCuenta As Integer = 0 To dgvCuenta.RowCount - 1
                        If NZ(dgvCuenta.Rows(recFilasCuenta).Cells("Pagar").Value, False) = True Then
                            ventassinfact = ctlF.visitatieneSoloFactura(NZ(dgvCuenta.Rows(recFilasCuenta).Cells("Cuenta").Value, 0), tieneSoloFact, 0)
                            If ventassinfact > 0 Then
                                cuentas += dgvCuenta.Rows(recFilasCuenta).Cells("Cuenta").Value.ToString & ", "
                                If nrosfacturas.Contains(ventassinfact.ToString) Then
                                Else
                                    nrosfacturas += ventassinfact.ToString & ", "
                                End If

                            End If
                        End If

                    Next
                    If cuentas.Length > 0 Then
                        cuentas = cuentas.Trim.TrimEnd(",")
                        nrosfacturas = nrosfacturas.Trim.TrimEnd(",")
                        ' The second button, No, is the default, so a second invoice for
                        ' already-invoiced accounts needs an explicit Yes, which is logged as
                        ' re-invoicing.
                        Dim ret As MsgBoxResult = MsgBox("La cuenta " & cuentas & " ya tiene asignada la factura nro " & nrosfacturas & vbCr & vbCr & "Desea emitir una nueva factura?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, " Factura ya Emitida ")
                        If ret = MsgBoxResult.Yes Then
                            Dim frmf As New frmFacturacion1
                            frmf._ClientID = clienteID
                            frmf.ini_(0, agruparPagoID, Convert.ToDouble(txtTotalParcial.Text), 0, 0, _meseroID1, "", "", 0, _TipoUsuarioID1, cboCuentas.SelectedValue, 0)
                            frmf._Visitas = ivisitas
                            frmf.ShowDialog()
                            clsLogg1.Insertar("Facturas", "Se refacturo la visita " & cuentas, _meseroID1)
                        End If

                    Else
                        Dim frmf As New frmFacturacion1
                        frmf._ClientID = clienteID
                        frmf.ini_(0, agruparPagoID, Convert.ToDouble(txtTotalParcial.Text), 0, 0, _meseroID1, "", "", 0, _TipoUsuarioID1, cboCuentas.SelectedValue, 0)
                        frmf._Visitas = ivisitas
                        frmf.ShowDialog()
                    End If

                End If
            End If
        End If

        ' Style 246 prints the payment note twice with identical arguments.
        If configuration.gStyleBoliches1 = 246 Then
            Dim frm As New FrmInforme
            Dim ctlm1 As New ctlMeseros
            ctlm1.SetMeseroID(_meseroID1)
            frm.rptNotaPagoIxlerex(agruparPagoID, txtCliente.Text, Convert.ToDouble(txtTotalParcial.Text), cboCuentas.Text, "", ctlm1.devolverNombre)
            frm.rptNotaPagoIxlerex(agruparPagoID, txtCliente.Text, Convert.ToDouble(txtTotalParcial.Text), cboCuentas.Text, "", ctlm1.devolverNombre)
        End If

        Me.Close()

    End Sub
    ''' <summary>
    ''' Recursively draws monto from the client's advance records. Each call reads one record's ID
    ''' and its remaining amount through montoRestante, consumes up to that amount, and inserts a
    ''' link row for it. For example, for 80 against records holding 50 and then 100, the first call
    ''' takes 50 and recurses with 30, and the next call takes 30. The recursion stops when monto
    ''' reaches 0 or no remaining amount is reported.
    ''' </summary>
    Public Sub ReducirAnticipos(ByVal monto As Double, ByVal idcliente As Integer)
        Dim montoRestante As Double = 0
        Dim id = ctlAnt.DevolverMontoRestante(idcliente, montoRestante)


        If montoRestante > 0 And monto > 0 Then
            If montoRestante >= monto Then
                ctlAnt.ReducirAnticipo(idcliente, monto)
                clsAntCuenta._AnticipoID = id
                clsAntCuenta._Monto = monto
                clsAntCuenta.Insertar()

            Else
                ctlAnt.ReducirAnticipo(idcliente, montoRestante)
                clsAntCuenta._AnticipoID = id
                clsAntCuenta._Monto = montoRestante
                clsAntCuenta.Insertar()
                ReducirAnticipos(monto - montoRestante, idcliente)

            End If

        End If

    End Sub

    Private Sub dgvDetalle_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDetalle.CellDoubleClick

        Try
            ' Only the Pago, Debe and Comentarios columns react to a double click. Any error shows
            ' its message instead of propagating.
            Dim numFila As Integer = dgvDetalle.CurrentRow.Index
            If numFila < 0 Then
                MsgBox("Seleccione alguna celda")
                Exit Sub
            End If
            If dgvDetalle.Columns(dgvDetalle.CurrentCell.ColumnIndex).Name = "Pago" Then
                Dim txtUser As New frmTecladoNumerico1
                txtUser.ShowDialog()
                ' Empty keypad input sets the cell to 0. Otherwise "." is replaced by "," before
                ' CDbl, so the parse depends on the current culture using a comma as decimal
                ' separator. For example, "12.5" becomes "12,5".
                If txtUser._Observaciones.Length = 0 Then
                    dgvDetalle.Rows(dgvDetalle.CurrentRow.Index).Cells(dgvDetalle.CurrentCell.ColumnIndex).Value = 0


                Else
                    Dim igual As String = txtUser._Observaciones.Replace(".", ",")
                    Dim igualno As Double = CDbl(igual)

                    dgvDetalle.Rows(dgvDetalle.CurrentRow.Index).Cells(dgvDetalle.CurrentCell.ColumnIndex).Value = igualno
                End If
                ' The string "1" still matches the numeric check for Change1 = 1 in the payment
                ' click, so this row will be processed.
                dgvDetalle.Rows(numFila).Cells("Change1").Value = "1"
                dgvDetalle.EndEdit()

            End If

            If dgvDetalle.Columns(dgvDetalle.CurrentCell.ColumnIndex).Name = "Debe" Then
                Dim txtUser As New frmTecladoNumerico1
                txtUser.ShowDialog()
                If txtUser._Observaciones.Length = 0 Then
                    dgvDetalle.Rows(dgvDetalle.CurrentRow.Index).Cells(dgvDetalle.CurrentCell.ColumnIndex).Value = 0


                Else
                    Dim igual As String = txtUser._Observaciones.Replace(".", ",")
                    Dim igualno As Double = CDbl(igual)

                    dgvDetalle.Rows(dgvDetalle.CurrentRow.Index).Cells(dgvDetalle.CurrentCell.ColumnIndex).Value = igualno
                End If
                dgvDetalle.Rows(numFila).Cells("Change1").Value = "1"
                dgvDetalle.EndEdit()

            End If

            If dgvDetalle.Columns(dgvDetalle.CurrentCell.ColumnIndex).Name = "Comentarios" Then

                Dim frmm As New frmObservacionesPedido
                ' The comment editor starts with the current cell text, and whatever it returns
                ' replaces the comment, which also marks the row.
                frmm.txtCodigo.Text = dgvDetalle.Rows(dgvDetalle.CurrentRow.Index).Cells(dgvDetalle.CurrentCell.ColumnIndex).Value
                frmm.ShowDialog()
                dgvDetalle.Rows(dgvDetalle.CurrentRow.Index).Cells(dgvDetalle.CurrentCell.ColumnIndex).Value = frmm._Observaciones
                dgvDetalle.EndEdit()
                dgvDetalle.Rows(numFila).Cells("Change1").Value = "1"

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub DataGridView1_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDetalle.CurrentCellDirtyStateChanged

        Try


            ' A checkbox change stays pending until the cell loses focus, so the edit is committed
            ' here to make Value reflect the new state immediately.
            If dgvDetalle.Columns(dgvDetalle.CurrentCellAddress.X).Name = "Cerrada" Then
                If dgvDetalle.IsCurrentCellDirty = True Then
                    'Wake up the cell.
                    dgvDetalle.CommitEdit(DataGridViewDataErrorContexts.Commit)
                    ' Closing a row pays off its remainder. For example, Total 100 with
                    ' HabiaPagado 60 gives Pago 40 and Debe 0.
                    If dgvDetalle.CurrentRow.Cells("Cerrada").Value = True Then
                        'agregando lo que quedó pendiente ya que se cerro la visita 24-04-2020(version 4.03)
                        dgvDetalle.CurrentRow.Cells("Pago").Value = dgvDetalle.CurrentRow.Cells("Total").Value - dgvDetalle.CurrentRow.Cells("HabiaPagado").Value
                        dgvDetalle.CurrentRow.Cells("Debe").Value = 0
                    Else
                        ' Reopening a row clears its payment flag and moves the whole unpaid
                        ' remainder back into Debe.
                        dgvDetalle.CurrentRow.Cells("Change1").Value = 0
                        dgvDetalle.CurrentRow.Cells("Pago").Value = 0
                        dgvDetalle.CurrentRow.Cells("Debe").Value = dgvDetalle.CurrentRow.Cells("Total").Value - dgvDetalle.CurrentRow.Cells("HabiaPagado").Value
                    End If

                End If

            End If

            ' Runs after every dirty-state change, whichever column changed. Exceptions in this
            ' handler are swallowed silently.
            ActualizarCambio()
        Catch ex As Exception

        End Try

    End Sub

End Class
