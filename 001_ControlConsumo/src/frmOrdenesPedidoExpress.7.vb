' Handles three end actions of the order screen: printing a table's bill, taking a cash payment,
' and printing a deletion slip for a removed product. The bill and cash paths share one sequence:
' read the next order number from ctlConfiguraciones, store it plus one, then save every dgvPedido
' row with a positive quantity through ctlDet.Save1 against the current ctlVis visit, so all rows
' from one press share that number. Afterwards the bill path recalculates the service charge and
' totals the remaining debt, while the cash path prints, may open invoicing, and releases the
' visit. configuration.gStyleBoliches1 and configuration.gComidaRapida decide which prints and
' screen resets happen.
Imports ConfigRennelor
Imports ControlConsumoLib

Partial Public Class frmOrdenesPedidoExpress
    Inherits Syncfusion.Windows.Forms.MetroForm

    ''' <summary>
    ''' Saves any pending items to the visit, prints the bill and marks the visit as billed. A table
    ''' must be chosen first, and what happens to the screen afterwards depends on the configured
    ''' style.
    ''' </summary>
    Public Sub imprimirCuenta()
        ' A Tag of 0 means no table is chosen, so the screen is reset and nothing is saved or
        ' printed.
        If txtMesa.Tag = 0 Then
            MsgBox("Seleccione la mesa")
            reiniciarCuenta()
            txtMesa.Focus()

            Exit Sub
        End If

        Dim hsm As Boolean = False
        ' A non-zero Tag means a product is picked but not yet in dgvPedido. Answering No skips
        ' all saving, but the bill is still printed further down.
        If txtProducto.Tag <> 0 Then
            If MsgBox("Desea agregar " & txtProducto.Text & " a la cuenta?", vbYesNo, " Productos ") = vbYes Then

                ' An empty quantity becomes 1 so that MeterProducto has a count to add with.
                If txtCantidad.Text = String.Empty Then
                    txtCantidad.Text = 1
                End If

                MeterProducto()


                Dim ctlconfi As New ctlConfiguraciones
                Dim nroOrden As Integer
                ' Reserves an order number: if 41 is stored, this batch uses 41 and the next
                ' caller gets 42. The number is used up even if no row turns out to have a
                ' positive quantity.
                nroOrden = ctlconfi.devolverNroOrden()
                ctlconfi.GuardarNroOrden(nroOrden + 1)


                For a As Integer = 0 To dgvPedido.RowCount - 1
                    ' Rows with a quantity of zero or less are not saved.
                    If dgvPedido.Rows(a).Cells("Cantidad").Value > 0 Then

                        ctlDet.SetID(dgvPedido.Rows(a).Cells("ID").Value)
                        ' In this path the sixth argument is 0, the seventh is quantity times
                        ' price (3 × 12.5 = 37.5), and the eighth is False. The cash path swaps
                        ' the first two and passes True.
                        ctlDet.Save1(dgvPedido.Rows(a).Cells("Cantidad").Value,
                                       Now,
                                       ctlVis.GetID(),
                                       dgvPedido.Rows(a).Cells("ProductoID").Value,
                                       dgvPedido.Rows(a).Cells("Precio").Value,
                                       0,
                                       dgvPedido.Rows(a).Cells("Cantidad").Value * dgvPedido.Rows(a).Cells("Precio").Value,
                                       False,
                                       ctlMese.GetMeseroID(),
                                       dgvPedido.Rows(a).Cells("ManejarStock").Value,
                                        dgvPedido.Rows(a).Cells("ProductosCombo").Value,
                                       False,
                                       _pagandoConCuenta,
                                       _meseroIDlogged,
                                         NZ(dgvPedido.Rows(a).Cells("Observaciones").Value, ""),
                                        cboCliente.SelectedValue,
                                        hsm,
                                         0,
                                         nroOrden,
                                         0,
                                         dgvPedido.Rows(a).Cells("AlmacenID").Value,
                                         (ctlVis.GetParaLlevarID > 0),
                                          0, _NroTarjeta)



                    End If
                Next

                ' Runs after the rows are saved so the service charge, switched by chb10Porcent,
                ' covers the new items.
                ctlDet.recalcularElServicio(ctlVis.GetID, chb10Porcent.Checked, 0, 0)

                dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
                dgvTotal.Columns("ProductoID").Visible = False
                Dim total As Double = 0
                ' Sums the Debe column of the remaining debt. For example, rows owing 20 and 15.5
                ' put 35.5 in txtMontoPedido.
                For a As Integer = 0 To dgvTotal.Rows.Count - 1
                    total = total + dgvTotal.Rows(a).Cells("Debe").Value
                Next
                txtMontoPedido.Text = total
            End If
        Else


            ' With no product pending, saving is offered only when dgvPedido already has rows,
            ' using the same reservation and save steps as above.
            If dgvPedido.RowCount > 0 Then
                If MsgBox("Hay productos seleccionados, desea agregarlos a la cuenta?", vbYesNo, " Nuevo items ") = vbYes Then

                    Dim ctlconfi As New ctlConfiguraciones
                    Dim nroOrden As Integer
                    nroOrden = ctlconfi.devolverNroOrden()
                    ctlconfi.GuardarNroOrden(nroOrden + 1)


                    For a As Integer = 0 To dgvPedido.RowCount - 1
                        If dgvPedido.Rows(a).Cells("Cantidad").Value > 0 Then

                            ctlDet.SetID(dgvPedido.Rows(a).Cells("ID").Value)
                            ctlDet.Save1(dgvPedido.Rows(a).Cells("Cantidad").Value,
                                           Now,
                                           ctlVis.GetID(),
                                           dgvPedido.Rows(a).Cells("ProductoID").Value,
                                           dgvPedido.Rows(a).Cells("Precio").Value,
                                           0,
                                           dgvPedido.Rows(a).Cells("Cantidad").Value * dgvPedido.Rows(a).Cells("Precio").Value,
                                           False,
                                           ctlMese.GetMeseroID(),
                                           dgvPedido.Rows(a).Cells("ManejarStock").Value,
                                            dgvPedido.Rows(a).Cells("ProductosCombo").Value,
                                           False,
                                           _pagandoConCuenta,
                                           _meseroIDlogged,
                                             NZ(dgvPedido.Rows(a).Cells("Observaciones").Value, ""),
                                            cboCliente.SelectedValue,
                                            hsm,
                                            0,
                                            nroOrden,
                                            0,
                                            dgvPedido.Rows(a).Cells("AlmacenID").Value,
                                             (ctlVis.GetParaLlevarID > 0),
                                            0, _NroTarjeta)

                        End If
                    Next

                    ctlDet.recalcularElServicio(ctlVis.GetID, chb10Porcent.Checked, 0, 0)

                    dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
                    dgvTotal.Columns("ProductoID").Visible = False
                    Dim total As Double = 0
                    For a As Integer = 0 To dgvTotal.Rows.Count - 1
                        total = total + dgvTotal.Rows(a).Cells("Debe").Value
                    Next
                    txtMontoPedido.Text = total
                End If
            End If
        End If

        ' Printing happens whichever branch ran, including when the user declined to add items.
        printCuenta1()


        ' Records that the bill was printed for this visit, together with the logged-in waiter.
        ctlVis.UpdateImprimioCuenta(ctlVis.GetID, _meseroIDlogged)
        ' SYVERIO keeps the screen open for more orders. VALNENIX leaves it as it is, and every
        ' other style resets it.
        If configuration.gStyleBoliches1 = configuration.styleBolichesId.SYVERIO Then
            dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)


            dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)
            ' FirstDisplayedScrollingRowIndex needs an existing row, so an empty detail grid is
            ' not scrolled.
            If dgvDetalle.Rows.Count > 0 Then
                dgvDetalle.FirstDisplayedScrollingRowIndex = dgvDetalle.Rows.Count - 1
            End If

            ' Empties dgvPedido so the next order starts clean. Each pass removes the row under
            ' the current cell, once for each row present when the loop began. The counter is not
            ' used as an index.
            For y As Integer = dgvPedido.RowCount - 1 To 0 Step -1
                dgvPedido.Rows.RemoveAt(dgvPedido.CurrentCell.RowIndex)
            Next


            txtProducto.Focus()
        Else
            If configuration.gStyleBoliches1 <> configuration.styleBolichesId.VALNENIX Then
                reiniciarCuenta()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Cash payment: handles any existing invoice, saves pending rows, optionally settles history
    ''' rows, prints, may open invoicing, then frees the visit and resets the screen.
    ''' </summary>
    Private Sub butPagoContado_Click(sender As Object, e As EventArgs) Handles butPagoalcontado.Click
        Dim facturando As Boolean = True
        Dim nroOrden As Integer = 0
        Dim ctlfac As New ctlFacturas
        Dim factura1 As Boolean = False

        Dim nroFact As Integer
        ' Returns the existing invoice number for the visit, or 0 if there is none. factura1 and
        ' nroFact are filled by reference and then passed on to the cancellation.
        Dim factu As Integer = ctlfac.visitatieneFactura(ctlVis.GetID, factura1, nroFact)
        If factu > 0 And ctlVis.GetID > 0 Then

            ' No is the default button. Answering No clears facturando, so the invoice form is not
            ' opened later. Answering Yes cancels the current invoice so a new one can be issued.
            If MsgBox("Esta cuenta ya tiene una factura con el nro " & factu & ", desea anularla y crear una nueva? (sino no se podra imprimir otra factura)", vbYesNo + vbDefaultButton2, " con factura ") = vbYes Then
                Dim ctlanularFac As New clsAnularFacturas
                ctlanularFac.AnularFactura1(ctlfac.GetFacturaID, True, Now, True, ctlMese.GetMeseroID, "Esta cuenta tiene una nueva factura", factura1, 0, nroFact)

            Else
                facturando = False
            End If
        End If

        If dgvPedido.RowCount > 0 Then

            ' In fast-food mode a visit is created when none exists, so the saved rows have a
            ' visit ID to attach to.
            If configuration.gComidaRapida Then
                If ctlVis.GetID = 0 Then
                    ctlVis.SetID(0)
                    ctlVis.Save(Now, ctlMes.GetID, 0, 0, 0, txtObs.Text, ctlMese.GetMeseroID)
                End If
            End If

            Dim hsm As Boolean = False

            If dgvPedido.RowCount > 0 Then


                Dim ctlconfi As New ctlConfiguraciones
                ' Same order-number reservation as the bill path. When dgvPedido is empty,
                ' nroOrden stays 0, and that 0 reaches the prints and the invoice.
                nroOrden = ctlconfi.devolverNroOrden()
                ctlconfi.GuardarNroOrden(nroOrden + 1)

                For i As Integer = 0 To dgvPedido.RowCount - 1
                    If dgvPedido.Rows(i).Cells("Cantidad").Value > 0 Then
                        ctlDet.SetID(dgvPedido.Rows(i).Cells("ID").Value)
                        ' Here the sixth argument is quantity times price, the seventh is 0 and
                        ' the eighth is True. ProductosCombo also goes through NZ, which the bill
                        ' path does not do.
                        ctlDet.Save1(dgvPedido.Rows(i).Cells("Cantidad").Value,
                      Now,
                      ctlVis.GetID(),
                      dgvPedido.Rows(i).Cells("ProductoID").Value,
                      dgvPedido.Rows(i).Cells("Precio").Value,
                      dgvPedido.Rows(i).Cells("Cantidad").Value * dgvPedido.Rows(i).Cells("Precio").Value,
                      0,
                      True,
                       ctlMese.GetMeseroID(),
                       dgvPedido.Rows(i).Cells("ManejarStock").Value,
                       NZ(dgvPedido.Rows(i).Cells("ProductosCombo").Value, ""),
                       False,
                       _pagandoConCuenta,
                       _meseroIDlogged,
                       NZ(dgvPedido.Rows(i).Cells("Observaciones").Value, ""),
                                         cboCliente.SelectedValue,
                                         hsm,
                                         0,
                                         nroOrden,
                                         0,
                                         dgvPedido.Rows(i).Cells("AlmacenID").Value,
                                         (ctlVis.GetParaLlevarID > 0),
                                         0, _NroTarjeta)

                    End If
                Next
            End If
        End If


        If _desdeHistorico Then
            Dim clspago As New clsPagos
            ' A single grouping value is taken once and passed to every payment inserted in the
            ' loop below.
            Dim max As Integer = clspago.getMaxAgruparPagoID()
            Dim descuento As Double = 0
            Dim ctlProduc As New ctlProductos
            For i As Integer = 0 To dgvDetalle.RowCount - 1
                ctlProduc.SetProductoID(dgvDetalle.Rows(i).Cells("ProductoID").Value)
                ctlProduc.CargarPrecio()
                ' Uses the product's current catalog price. At price 10 and quantity 3 this gives
                ' 30; if the row owes 25, the payment's discount at the line below becomes 5.
                descuento = ctlProduc.getPrecio * dgvDetalle.Rows(i).Cells("Cantidad").Value

                If dgvDetalle.Rows(i).Cells("Debe").Value > 0 Then
                    ctlDet.SetID(dgvDetalle.Rows(i).Cells("ID").Value)
                    ' Marks the row as fully paid before the payment record exists. If the insert
                    ' returns an ID of 0 or less, the else branch restores the previous Pago and
                    ' Debe.
                    ctlDet.PagoParcialCuenta(dgvDetalle.Rows(i).Cells("Pago").Value + dgvDetalle.Rows(i).Cells("Debe").Value, 0, True, "")

                    Dim Pa_ As New clsPagos
                    Pa_._Fecha = Now
                    Pa_._MaquinaPago = My.Computer.Name
                    Pa_._DetalleCuentaID = dgvDetalle.Rows(i).Cells("ID").Value


                    ' Account 3 asks for a card number through an InputBox and records account 3;
                    ' every other value records account 1.
                    If _pagandoConCuenta = 3 Then
                        Pa_._MontoBs = Convert.ToDouble(dgvDetalle.Rows(i).Cells("Debe").Value)
                        Pa_._nroTarjeta = InputBox("Nro de tarjeta")
                        Pa_._cuentaID = 3
                    Else
                        Pa_._MontoBs = dgvDetalle.Rows(i).Cells("Debe").Value
                        Pa_._cuentaID = 1
                    End If

                    Pa_._Descuento = descuento - dgvDetalle.Rows(i).Cells("Debe").Value

                    Dim devuelveID As Integer = Pa_.Insertar(max, _meseroIDlogged)

                    If devuelveID > 0 Then

                    Else
                        ctlDet.PagoParcialCuenta(dgvDetalle.Rows(i).Cells("Pago").Value, dgvDetalle.Rows(i).Cells("Debe").Value, False, "")
                    End If


                End If

            Next
        End If


        ' Any exception from printing or invoicing is shown and then execution continues to the
        ' reset below, so rows already saved stay saved.
        Try
            If configuration.gComidaRapida = False Then

                Dim ds As DataTable = dgvPedido.DataSource
                printComandas(ds, False, nroOrden, "", False, ctlMese.devolverNombre, lblMesa.Text, txtMesa.Text, chbImprimir.Checked, ctlVis.GetID, "", "")

                ' Take-away visits get a second comanda with the take-away flag set.
                If ctlVis.GetParaLlevarID > 0 Then
                    Dim dsllevar As DataTable = dgvPedido.DataSource
                    printComandas(dsllevar, False, nroOrden, "", True, ctlMese.devolverNombre, lblMesa.Text, txtMesa.Text, chbImprimir.Checked, ctlVis.GetID, "", "")
                End If


                abrirCajaDinero()
            Else

                Dim nombre1 As String = ""
                ' Optionally asks who will collect the order. Name and phone are stored on the
                ' visit, and the name goes on the prints. Cancelling leaves the name empty.
                If configuration.gIdentificadorPersonaRecoge = True Then
                    Dim frm As New frmRecoge
                    If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        nombre1 = frm._nombre1
                        ctlVis.ModificarIdentificador(frm._nombre1 & " " & frm._celular)
                    End If
                End If

                ' SYRITEC2 skips the ticket and PIZZAS_NORVENEX skips the comanda. An unchecked
                ' chbEnMesa is passed as the take-away flag.
                If configuration.gStyleBoliches1 <> configuration.styleBolichesId.SYRITEC2 Then
                    printTicketComidaRapida(dgvPedido.DataSource, False, nroOrden, nombre1, chbEnMesa.Checked = False, ctlMese.devolverNombre, lblMesa.Text, txtMesa.Text, chbImprimir.Checked, txtMontoPedido.Text, False, False, False, ctlVis.GetID)
                End If


                If configuration.gStyleBoliches1 <> configuration.styleBolichesId.PIZZAS_NORVENEX Then


                    Dim ds As DataTable = dgvPedido.DataSource
                    printComandas(ds, False, nroOrden, nombre1, chbEnMesa.Checked = False, ctlMese.devolverNombre, lblMesa.Text, txtMesa.Text, chbImprimir.Checked, ctlVis.GetID, "", "")
                End If

                abrirCajaDinero()
                If facturando = True Then
                    Dim ctlimpreso As New ctlImpresoras

                    ' The invoice form opens only when a physical invoice printer is configured;
                    ' otherwise only a message is shown.
                    If ctlimpreso.DevolverImprimirFacturaFisico.Length > 0 Then
                        Dim fac As New frmFacturacion1
                        ' TIO_DALMERO invoices get 0 instead of the order number.
                        If configuration.gStyleBoliches1 = configuration.styleBolichesId.TIO_DALMERO Then
                            fac.ini_(ctlVis.GetID, 0, CalcularMontoFactura(), 0, 0, ctlMese.GetMeseroID, "", "", txtCambio.Text, _tipoUsuarioID, _pagandoConCuenta, ctlMes.GetID)
                        Else
                            fac.ini_(ctlVis.GetID, 0, CalcularMontoFactura(), nroOrden, 0, ctlMese.GetMeseroID, "", "", txtCambio.Text, _tipoUsuarioID, _pagandoConCuenta, ctlMes.GetID)
                        End If

                        fac.ShowDialog(Me)
                    Else
                        MsgBox("Pagando....")
                    End If
                End If

                ' Restores the dine-in default for the next order.
                chbEnMesa.Checked = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' History, secondary and waiting orders reset and leave here. Only waiting orders release
        ' the visit first.
        If _desdeHistorico Or _pedidoSecundario Or _pedidoEspera Then
            If _pedidoEspera Then
                ctlVis.Ocupar1(False)
            End If
            reiniciarCuenta()

            Exit Sub
        End If

        ' Fast-food mode only resets the screen; other modes free the table and then reset.
        If configuration.gComidaRapida Then
            reiniciarCuenta()
        Else
            ctlVis.Ocupar1(False)
            reiniciarCuenta()
        End If


    End Sub


    ''' <summary>
    ''' Moves the product list selection up one place. Nothing happens at the first item or when
    ''' nothing is selected.
    ''' </summary>
    Private Sub butUp_Click(sender As Object, e As EventArgs)
        If lbProductos.SelectedIndex > 0 Then
            Dim ind As Integer = lbProductos.SelectedIndex
            lbProductos.SelectedIndex = -1
            ' Selection is cleared before the neighbour is chosen.
            lbProductos.SelectedIndex = ind - 1
        End If
    End Sub

    Private Sub butDown_Click(sender As Object, e As EventArgs)
        ' Also covers an empty list, where the index -1 equals Count - 1.
        If lbProductos.SelectedIndex >= lbProductos.Items.Count - 1 Then
            Exit Sub
        End If
        If lbProductos.Items.Count > 0 Then
            Dim ind As Integer = lbProductos.SelectedIndex
            lbProductos.SelectedIndex = -1
            ' With items but no selection, -1 + 1 selects the first item.
            lbProductos.SelectedIndex = ind + 1
        End If
    End Sub


    ''' <summary>
    ''' Prints a deletion slip showing the quantity and product name, on the printer assigned to the
    ''' product's type. It does nothing when printing is unchecked or the type has no printer name.
    ''' </summary>
    Public Sub Borrando(ByVal Cant As Integer, ProductoID As Integer)
        If chbImprimir.Checked = False Then
            Exit Sub
        End If
        Dim ctlImpresora As New ctlImpresoras
        Dim ctlp As New ctlProductos
        ctlp.SetProductoID(ProductoID)
        Dim clsp As clsProductos = ctlp.LlenarClase
        ' The type ID read from the loaded product selects the type class, whose ImpresoraID picks
        ' the printer.
        ctlp.setTipoProductos(ctlp.getProductoTipoProductoID)
        Dim clsTipos As clsTiposProductos = ctlp.LlenarClaseTiposProductos

        ctlImpresora.SetImpresora(clsTipos._ImpresoraID)
        Dim impresoraScript As String = ctlImpresora.devolverNombreFisicoPorID()
        Dim creado As Boolean = False

        If impresoraScript.Length = 0 Then
            Exit Sub
        End If


        ' creado is set by reference and reports whether the printer could be opened.
        Dim Pr As New PrinterClass(Application.StartupPath, impresoraScript, creado, "Welravio Borrar", False)

        If creado = False Then
            MsgBox("No puedo encontrar la impresora " & impresoraScript)
        Else
            With Pr
                .AlignCenter()
                ' PIZZAS_NORVENEX uses one font size smaller at each step and prefixes the date
                ' with "Fecha:".
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.PIZZAS_NORVENEX Then
                    .BigFont()
                Else
                    .MaxFont()
                End If
                .Bold = True

                .WriteLine("BORRANDO")

                ' GotoSixth(1) and GotoSixth(2) place the quantity and description columns, which
                ' are reused for the data row below.
                .GotoSixth(1)
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.PIZZAS_NORVENEX Then
                    .NormalFont()
                    .WriteLine("Fecha:" & DateTime.Now.ToString())
                Else
                    .NormalBiggerFont()
                    .WriteLine(DateTime.Now.ToString())
                End If

                .DrawLine()
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.PIZZAS_NORVENEX Then
                    .NormalBiggerFont()
                Else
                    .BigFont()
                End If

                .GotoSixth(1)
                .WriteChars("")
                .GotoSixth(1)
                .WriteChars("Cant.")

                .GotoSixth(2)
                .WriteChars("Descripcion")
                .WriteLine("")
                .DrawLine()
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.PIZZAS_NORVENEX Then
                    .NormalBiggerFont()
                Else
                    .BigFont()
                End If

                .GotoSixth(1)
                .WriteChars(Cant)


                .GotoSixth(2)
                .WriteChars(clsp._Nombre)

                .WriteLine("")
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.PIZZAS_NORVENEX Then
                    .BigFont()
                Else
                    .MaxFont()
                End If
                .DrawLine()

                .GotoSixth(1)

                ' Fast-food slips leave out the table and user lines.
                If configuration.gComidaRapida Then

                Else
                    .WriteChars("Mesa: " & txtMesa.Text)
                    .WriteLine("")
                    .WriteChars("Usuario: " & txtMesero.Text)
                End If

                ' The paper is cut before EndDoc closes the document.
                .CutPaper()

                .EndDoc()

            End With

        End If

    End Sub

End Class
