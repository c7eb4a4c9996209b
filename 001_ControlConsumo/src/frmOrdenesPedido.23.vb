' Handles the order form's events for client choice, order-grid tooltips, delivery and shipping
' data, payment undo, loyalty and coupon benefits, complimentary closing, and panel layout. Most
' handlers open a modal dialog owned by this form, return focus to the form, then copy the
' dialog's result into form controls or pass it to ctlVis, ctlDet or ctlPro. Those objects hold
' the current visit, and most writes are keyed by ctlVis.GetID(). The flag _loading holds back
' client side effects while the form is being filled. Benefits add rows through AdicionarProd and
' then rewrite the price of the last grid row, so they depend on AdicionarProd appending at the
' end.
Imports ControlConsumoLib

Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm


    Private Sub cboCliente_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboCliente.SelectedValueChanged
        ' While the combo is being bound, SelectedValue can briefly hold the row object instead of
        ' the client ID, so the handler returns rather than pass that object on as an ID.
        If TypeOf cboCliente.SelectedValue Is DataRowView Then
            Exit Sub
        End If

        If cboCliente.SelectedValue Is Nothing Then
            Exit Sub

        End If
        ' The responsible client and the discount are only changed when the form is not loading.
        ' The responsible client is only changed when a visit already exists (ID above zero).
        If _loading = False Then
            If ctlVis.GetID() > 0 Then
                ctlVis.responsabilizar(cboCliente.SelectedValue)
            End If
            AplicarDescuento(cboCliente.SelectedValue)
        End If


        ' This compares with late binding on the selected ID. A positive ID fills Label15 with the
        ' client's comments, but only when the style setting equals 323; any other ID resets the
        ' label to "...".
        If cboCliente.SelectedValue > 0 Then
            If (ConfigRennelor.configuration.gStyleBoliches1 = 323) Then
                Dim Comentarios As String = ""
                ctlClie.SetID(cboCliente.SelectedValue)
                ctlClie.getClientCursoByIDComentarios(Comentarios)
                Label15.Text = Comentarios
            End If
        Else
            Label15.Text = "..."
        End If


    End Sub

    Private Sub txtObservaciones_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObservaciones.Leave
        ' Only periods and commas are removed, so "1.200" becomes "1200"; any other non-digit
        ' characters stay.
        If gConCantidadPersonas Then
            ' só numeros
            txtObservaciones.Text = txtObservaciones.Text.Replace(",", "")
            txtObservaciones.Text = txtObservaciones.Text.Replace(".", "")
        End If

    End Sub


    Private Sub txtCambio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCambio.TextChanged
        Dim Ta1 As String = txtCambio.Text

    End Sub

    ''' <summary>
    ''' The loop looks at rows in grid order and stops at the first one whose ProductoID is 1. If
    ''' that row already has a nonzero Pago, the change is sent to the partial payment screen
    ''' instead. Rows after the first match are never checked.
    ''' </summary>
    Private Sub chb10Porcent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chb10Porcent.Click
        For i As Integer = 0 To dgvDetalle.Rows.Count - 1
            If dgvDetalle.Rows(i).Cells("ProductoID").Value = 1 Then
                If Not (dgvDetalle.Rows(i).Cells("Pago").Value = 0) Then
                    MsgBox("Ya ha realizado un pago de servicio, este cambio lo debe hacer desde el pago parcial")
                    LlamarPagoparcial()
                End If
                Exit For

            End If
        Next

    End Sub


    ''' <summary>
    ''' The tooltip is rebuilt on every mouse move over a cell. Any exception inside the two Try
    ''' blocks is swallowed, which leaves the tooltip as it was at that moment.
    ''' </summary>
    Private Sub dgvPedido_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvPedido.CellMouseMove
        If e.RowIndex >= 0 Then

            If e.ColumnIndex = dgvPedido.Columns("Producto").Index Then
                Dim cell = dgvPedido.Rows(e.RowIndex).Cells(e.ColumnIndex)
                'ver si tiene productos de combos y listar los mismos en el texto de cofd
                Try
                    ' ProductosCombo holds comma-separated "productID-flag" pairs. Only pairs
                    ' whose flag is "1" are listed, one name per line. For example, "12-1,15-0"
                    ' shows only the name of product 12. A pair without "-" throws on dt(1), so
                    ' the loop stops and the names already added stay.
                    If (dgvPedido.Columns.Contains("ProductosCombo")) Then
                        If Not dgvPedido.Rows(e.RowIndex).Cells("ProductosCombo").Value Is Nothing Then

                            Dim TieneCombos As String = NZ(dgvPedido.Rows(e.RowIndex).Cells("ProductosCombo").Value, "")
                            cell.ToolTipText = ""

                            If (NZ(TieneCombos, "").ToString.Length > 0) Then
                                Dim ProdIDs() As String = TieneCombos.ToString.Split(",")
                                For Each itm As String In ProdIDs
                                    ' A new ctlProductos is created and loaded for each pair on
                                    ' each mouse move, so a combo with many items costs one lookup
                                    ' per item each time.
                                    Dim ctlPro = New ctlProductos
                                    Dim dt() = itm.ToString.Split("-")
                                    'mostar si la visibilidad es hacia el cliente
                                    If dt(1) = "1" Then
                                        ctlPro.SetProductoID(dt(0))
                                        ctlPro.cargarDatosCombo("")
                                        cell.ToolTipText = cell.ToolTipText + ctlPro.getNombre + vbCr
                                    End If

                                Next
                            End If
                        End If
                    End If
                Catch ex As Exception

                End Try

            ElseIf e.ColumnIndex = dgvPedido.Columns("ObservacionesButton").Index Then
                Dim cell = dgvPedido.Rows(e.RowIndex).Cells(e.ColumnIndex)
                Try
                    ' A Nothing value in Observaciones throws on ToString. The Catch then leaves
                    ' the button's previous tooltip in place.
                    If dgvPedido.Rows(e.RowIndex).Cells("Observaciones").Value.ToString.Length > 0 Then
                        cell.ToolTipText = dgvPedido.Rows(e.RowIndex).Cells("Observaciones").Value
                    Else
                        cell.ToolTipText = ""
                    End If
                Catch ex As Exception

                End Try

            End If
        End If
    End Sub


    ''' <summary>
    ''' The notes editor is seeded with the current notes. Its _Observaciones always overwrites
    ''' txtNotas, whatever the dialog result.
    ''' </summary>
    Private Sub ButtonAdv1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdv1.Click
        Dim frm As New frmObservacionesPedido()
        frm.txtCodigo.Text = txtNotas.Text
        frm.Owner = Me
        frm.ShowDialog()
        Me.Focus()
        txtNotas.Text = frm._Observaciones
        txtNotas.Focus()
    End Sub

    ''' <summary>
    ''' The keypad result is saved to the takeaway record of the current visit. Empty input is
    ''' stored as 0, and any other text is passed to UpdateMontoDelivery as it is. txtMontoDelivery2
    ''' mirrors the value, and it is also a trigger for this handler.
    ''' </summary>
    Private Sub butCambiarMontoDelivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCambiarMontoDelivery.Click, txtMontoDelivery2.Click
        Dim frm As New frmTecladoNumerico1
        frm.txtCodigo.Text = ""
        frm.txtCodigo.Numerico_EsNumerico = True
        frm.Owner = Me
        frm.ShowDialog()
        Me.Focus()
        txtMontoDelivery.Text = frm._Observaciones
        Dim llevar As New ctlParaLLevar
        llevar.SetParaLlevarID(ctlVis.GetParaLlevarID())
        If txtMontoDelivery.Text.Length = 0 Then
            llevar.UpdateMontoDelivery(0)
        Else
            llevar.UpdateMontoDelivery(txtMontoDelivery.Text)
        End If
        txtMontoDelivery2.Text = txtMontoDelivery.Text
    End Sub


    ''' <summary>
    ''' The shipping type and its label change only when the picker closes with OK. Any other result
    ''' leaves _TipoEnvio untouched.
    ''' </summary>
    Private Sub lblTipoEnvio_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTipoEnvio.DoubleClick
        Dim framen As New frmSeleccionarTipoEnvios1
        framen._VisitaID = ctlVis.GetID()
        framen.Owner = Me
        framen.ShowDialog()
        Me.Focus()
        If framen.DialogResult <> Windows.Forms.DialogResult.OK Then Exit Sub
        _TipoEnvio = framen._TipoEnvioID
        lblTipoEnvio.Text = ctlVis.DevolverTipoEnvioxTipoID(_TipoEnvio)
    End Sub

    Private Sub dgvFamilia_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFamilia.CellClick

        Dim Row_Id As Integer
        Dim Col_Id As Integer
        ' The clicked family comes from CurrentRow and CurrentCell, not from e. An empty cell
        ' becomes family 0 through NZ before the product types are reloaded.
        Row_Id = dgvFamilia.CurrentRow.Index
        Col_Id = dgvFamilia.CurrentCell.ColumnIndex

        Familiaselected = ControlConsumoLib.VariableGeneral.NZ(dgvFamilia.Rows(Row_Id).Cells(Col_Id).Value, 0)
        cargarTipoProductos(Familiaselected)

    End Sub

    ''' <summary>
    ''' The "Termino" message at the end shows whether or not the user confirmed.
    ''' </summary>
    Private Sub butDehacerPago_Click(sender As Object, e As EventArgs) Handles butDehacerPago.Click
        Dim Ta1 = MsgBox("Desea deshacer el pago?", vbYesNo, " Deshacer ")
        If (Ta1 = vbYes) Then
            'aca se deben recuperar los pagos por DetalleCuentaID
            Dim ctlDe1 As New ctlDetalleCuenta
            Dim dt1 As DataTable = ctlDe1.ToReturnDetalleCuentaFromVisitaIDparaBorrar1(ctlVis.GetID, "")
            ' Each payment tied to a detail row of this visit is deleted one by one through
            ' clsPagos, and the logged waiter is recorded as the one who undid it.
            For i As Integer = 0 To dt1.Rows.Count - 1
                Dim ctlPa1 As New clsPagos
                ctlPa1._DetalleCuentaID = dt1.Rows(i).Item("ID")
                ctlPa1.EliminarXDetalleCuentaID1("deshacer el pago", _meseroIDlogged)

            Next
            ' The order matters. Pago must be added back into debe before it is reset. For
            ' example, Pago 30 and debe 20 end as debe 50 and Pago 0. Reversing these two updates
            ' would add zero and lose the payment amount.
            BD.ConsultaModificar("DetalleCuenta", "debe=debe+Pago", "Pago>0 and VisitaID=" & ctlVis.GetID())
            BD.ConsultaModificar("DetalleCuenta", "Pago=0", "  VisitaID=" & ctlVis.GetID())
            ' After the amounts are restored, the service percentage is recalculated over the new
            ' balances.
            recalculaEl10()
        End If
        MsgBox("Termino")
    End Sub

    ''' <summary>
    ''' The visit ID is sent as both the order number and _carrera, along with the customer,
    ''' address, coordinates, invoice data and totals.
    ''' </summary>
    Private Sub butPedirMoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPedirMoto.Click
        Dim frm As New frmSolicitarMoto()
        frm._ordenNro = ctlVis.GetID
        frm._carrera = ctlVis.GetID
        frm.txtPedidoNombre.Text = txtPedidoNombre.Text
        frm.txtPedidoTelefono.Text = txtPedidoTelefono.Text
        frm.txtDireccion.Text = txtDireccion.Text
        frm.txtxMontoPEdido.Text = txtTotal.Text
        frm.txtMontoDelivery.Text = txtMontoDelivery.Text
        frm.txtLat.Text = _laty_num
        frm.txtLon.Text = _lonx_num
        frm.txtFactura.Text = txtPedidoNombreFactura.Text
        frm.txtNIT.Text = txtPedidoNIT.Text
        frm.Owner = Me
        frm.ShowDialog()
        Me.Focus()
        ' The delivery amount is read back from the dialog whatever its result, so any edit made
        ' there replaces both delivery fields.
        txtMontoDelivery.Text = frm.txtMontoDelivery.Text
        txtMontoDelivery2.Text = frm.txtMontoDelivery.Text

    End Sub

    Private Sub butFidelizacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butFidelizacion.Click

        ' gQRupones picks which benefit flow runs: QR coupons or the frmBenefy loyalty dialog.
        ' Nothing changes unless the chosen dialog returns OK.
        If gQRupones Then
            Dim frm As New frmQRuponesCanjear
            frm.Owner = Me
            frm.ShowDialog()
            Me.Focus()
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                ResultadoQrupones = frm.ResultadoQrupones
                If ResultadoQrupones Is Nothing Then
                    Exit Sub

                End If

                ' Campaign types 1 and 2 both go to AplicarDescuento with -1, and types 4 and 5
                ' change nothing here.
                Select Case ResultadoQrupones.TipoCampanaID
                    Case 1
                        AplicarDescuento(-1)
                    Case 2
                        AplicarDescuento(-1)
                    Case 3
                        'cada uno de los productos
                        Dim ProductosGratis() As String = ResultadoQrupones.TipoCampanaDetalle.Split(";")
                        For Each Prod_ID In ProductosGratis
                            Dim Cod As String = ""
                            Dim PreBase As Double = 0
                            Dim A_ = Prod_ID.ToString.Split("-")
                            If (A_.Length = 2) Then
                                Cod = A_(0)
                                PreBase = Convert.ToDouble(A_(1))

                            Else
                                Cod = A_(0)
                            End If


                            ' Each code found is appended, and its last-row price is overwritten.
                            ' The total is recalculated after each item. A code that is not found
                            ' plays the failure sound if the file exists and names the code in a
                            ' message.
                            If ctlPro.verificarCodigo(Cod, 0) Then
                                AdicionarProd(Cod, False)
                                dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value = PreBase
                                If System.IO.File.Exists(System.IO.Directory.GetCurrentDirectory() & "/" & "beep.wav") Then
                                    My.Computer.Audio.Play(System.IO.Directory.GetCurrentDirectory() & "/" & "beep.wav")
                                End If
                                CalcularMontoPedido()

                            Else

                                If System.IO.File.Exists(System.IO.Directory.GetCurrentDirectory() & "/" & "No.wav") Then
                                    My.Computer.Audio.Play(System.IO.Directory.GetCurrentDirectory() & "/" & "No.wav")
                                End If
                                MsgBox("No hay el producto con codigo " + Cod)
                            End If


                        Next


                    Case 4

                    Case 5


                End Select

            End If



        Else

            Dim frmBenefy As New frmBenefy
            frmBenefy.Owner = Me
            frmBenefy.ShowDialog()
            Me.Focus()

            If frmBenefy.DialogResult = Windows.Forms.DialogResult.OK Then

                If frmBenefy.tipoDescuentoCode1 = "4" Then
                    For i = 0 To dgvPedido.RowCount - 1
                    Next

                Else
                    'descuento por fidelizacion, beneficio 1
                    If frmBenefy.prodSKU1 Is Nothing Then frmBenefy.prodSKU1 = ""
                    ' Up to three benefits are handled the same way, in order. Each one either
                    ' maps a SKU to a product name or, when only a category is given, lets the
                    ' user pick a product from that category. An empty name means nothing was
                    ' found or picked, and a message is shown.
                    If frmBenefy.prodSKU1.Length > 0 Or frmBenefy.Categoria1.Length > 0 Then
                        Dim cocktell As String = ""
                        If frmBenefy.prodSKU1.Length > 0 Then
                            cocktell = ctlPro.DevolverNombreXcodigo(frmBenefy.prodSKU1)
                        Else
                            Dim frmSelProd = New frmSeleccionarProducto
                            'por ver si esta en la categoria q recibe
                            frmSelProd.setCategoria(ctlPro.devolverTipoProductoPorCodigo(frmBenefy.Categoria1))
                            frmSelProd.Owner = Me
                            frmSelProd.ShowDialog()
                            Me.Focus()
                            cocktell = frmSelProd._ItemNombre


                        End If

                        If (cocktell.Length > 0) Then
                            AdicionarProd(cocktell, False)
                            ' The new item is assumed to be the last row. It is tagged "Fid. "
                            ' plus the loyalty code so its origin shows in the grid.
                            If dgvPedido.RowCount > 0 Then
                                dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Observaciones").Value = "Fid. " & frmBenefy.txtCodigo.Text
                                ' Type 1 subtracts the gap between the real and the discounted
                                ' price. Type 2 applies a percentage, so price 50 with Valor 20
                                ' becomes 40. Type 3 subtracts a fixed amount but never goes below
                                ' 0, so price 50 with Valor 60 becomes 0.
                                Select Case frmBenefy.tipoDescuentoCode1
                                    Case 1
                                        dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value = dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value - (frmBenefy.precioReal - frmBenefy.precioDesc)
                                    Case 2
                                        dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value = dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value * (1 - (frmBenefy.Valor1 / 100))
                                    Case 3
                                        If (dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value < frmBenefy.Valor1) Then
                                            dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value = 0
                                        Else
                                            dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value = dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value - frmBenefy.Valor1
                                        End If
                                End Select

                            End If


                        Else
                            MsgBox("No existe un producto con ese codigo " & frmBenefy.prodSKU1)
                        End If

                    End If

                    ' The second benefit takes its discount type from tipoDescuentoCode1 but its
                    ' amount from Valor2.
                    If frmBenefy.prodSKU2.Length > 0 Or frmBenefy.Categoria2.Length > 0 Then
                        Dim cocktell As String = ""
                        If frmBenefy.prodSKU2.Length > 0 Then
                            cocktell = ctlPro.DevolverNombreXcodigo(frmBenefy.prodSKU2)
                        Else
                            Dim frmSelProd = New frmSeleccionarProducto
                            'por ver si esta en la categoria q recibe
                            frmSelProd.setCategoria(ctlPro.devolverTipoProductoPorCodigo(frmBenefy.Categoria2))
                            frmSelProd.Owner = Me
                            frmSelProd.ShowDialog()
                            Me.Focus()
                            cocktell = frmSelProd._ItemNombre


                        End If
                        If (cocktell.Length > 0) Then
                            AdicionarProd(cocktell, False)
                            If dgvPedido.RowCount > 0 Then
                                dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Observaciones").Value = "Fid. " & frmBenefy.txtCodigo.Text
                                Select Case frmBenefy.tipoDescuentoCode1
                                    Case 1
                                        dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value = dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value - (frmBenefy.precioReal - frmBenefy.precioDesc)
                                    Case 2
                                        dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value = dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value * (1 - (frmBenefy.Valor2 / 100))
                                    Case 3
                                        If (dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value < frmBenefy.Valor2) Then
                                            dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value = 0
                                        Else
                                            dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value = dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value - frmBenefy.Valor2
                                        End If

                                End Select

                            End If


                        Else
                            MsgBox("No existe un producto con ese codigo " & frmBenefy.prodSKU2)
                        End If

                    End If
                    ' The third benefit also reads tipoDescuentoCode1 for its type and uses Valor3
                    ' for the amount.
                    If frmBenefy.prodSKU3.Length > 0 Or frmBenefy.Categoria3.Length > 0 Then
                        Dim cocktell As String = ""
                        If frmBenefy.prodSKU3.Length > 0 Then
                            cocktell = ctlPro.DevolverNombreXcodigo(frmBenefy.prodSKU3)
                        Else
                            Dim frmSelProd = New frmSeleccionarProducto
                            'por ver si esta en la categoria q recibe
                            frmSelProd.setCategoria(ctlPro.devolverTipoProductoPorCodigo(frmBenefy.Categoria3))
                            frmSelProd.Owner = Me
                            frmSelProd.ShowDialog()
                            Me.Focus()
                            cocktell = frmSelProd._ItemNombre


                        End If
                        If (cocktell.Length > 0) Then
                            AdicionarProd(cocktell, False)
                            If dgvPedido.RowCount > 0 Then
                                dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Observaciones").Value = "Fid. " & frmBenefy.txtCodigo.Text
                                Select Case frmBenefy.tipoDescuentoCode1
                                    Case 1
                                        dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value = dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value - (frmBenefy.precioReal - frmBenefy.precioDesc)
                                    Case 2
                                        dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value = dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value * (1 - (frmBenefy.Valor3 / 100))
                                    Case 3
                                        If (dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value < frmBenefy.Valor3) Then
                                            dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value = 0
                                        Else
                                            dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value = dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Precio").Value - frmBenefy.Valor3
                                        End If

                                End Select

                            End If

                        Else
                            MsgBox("No existe un producto con ese codigo " & frmBenefy.prodSKU3)
                        End If

                    End If
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Choosing a client is optional. Whatever the answer, the visit is then discounted, printed as
    ''' "CORTESIA", released and closed.
    ''' </summary>
    Private Sub butCortesia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCortesia.Click
        Dim tacortesia = MsgBox("Desea escoger al cliente?", vbYesNo, " Cortesia ")
        If tacortesia = vbYes Then
            'cambiar de responsable
            Dim ctlClientes As New ctlClientes

            Dim frmClientesCaja As New frmClientesCaja
            frmClientesCaja.ini_(ctlVis.GetID, _tipoUsuarioID, _meseroIDlogged)
            frmClientesCaja._desdeVentas = True
            frmClientesCaja.Owner = Me
            frmClientesCaja.ShowDialog()
            Me.Focus()
            ' Users of type 1 see every client, and others see only active ones. Setting
            ' SelectedValue fires cboCliente_SelectedValueChanged, which makes the chosen client
            ' responsible when the form is not loading.
            If frmClientesCaja.DialogResult = Windows.Forms.DialogResult.OK Then
                If _tipoUsuarioID = 1 Then
                    PropiedadesGenerales.RellenarComboBox(cboCliente, ctlClientes.DevolverCliente(), True, "")
                Else
                    PropiedadesGenerales.RellenarComboBox(cboCliente, ctlClientes.DevolverClienteActivos(), True, "")
                End If
                cboCliente.SelectedValue = frmClientesCaja.ClienteEscogidoID
            Else
                ' A cancelled choice reloads the active clients and clears the responsible client
                ' by passing 0.
                PropiedadesGenerales.RellenarComboBox(cboCliente, ctlClientes.DevolverClienteActivos(), True, "")
                ctlVis.responsabilizar(0)
            End If

        End If

        ' The discount value passed here is 0.0, and then the service percentage is recalculated
        ' before printing.
        Dim desc = 0.0

        ctlDet.AplicarDescuento(ctlVis.GetID(), desc)
        recalculaEl10()
        printCuenta(True, "CORTESIA", 0, "", "")

        ' Releasing the visit with Ocupar1(False) has to happen before closing, because the form
        ' is disposed right after.
        ctlVis.Ocupar1(False)

        Me.Close()
    End Sub

    Private Sub butOcultarProductos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOcultarProductos.Click
        'oculatr panel1 de los productos
        SplitContainer1.Panel1.Visible = False
        SplitContainer1.SplitterDistance = 0
        butAddOne.Visible = False
    End Sub

    Private Sub butMostrarProductos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMostrarProductos.Click
        SplitContainer1.Panel1.Visible = True
        ' 315 restores the product panel's width after it was hidden.
        SplitContainer1.SplitterDistance = 315
        butAddOne.Visible = True
    End Sub

    Private Sub butMeterGastos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMeterGastos.Click

        Dim frm As New frmEntGastos()
        frm.Text = "Insertar Gastos"
        ' The expense dialog is opened as a new entry with the current time and the logged waiter.
        ' Nothing from it is read back afterwards.
        frm.CargarDatos(0, 0, Now, Now, True, False, 0, False, "", 0, 0, _meseroIDlogged, 0, False, 1, 0)
        frm.Owner = Me
        frm.ShowDialog()
        Me.Focus()
    End Sub

    Private Sub txtObservaciones_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObservaciones.TextChanged
        ' The notes are mirrored into a shared field on each keystroke, so later order printing
        ' uses the current text without reading this control.
        ImprimiendoComandas._ImprimiendoObs = txtObservaciones.Text

    End Sub

    Private Sub txtPedidoEmail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPedidoEmail.TextChanged
        ' The two domain shortcut buttons are shown only while there is some address text. The
        ' order details are saved again on every change.
        If txtPedidoEmail.Text.Length > 0 Then
            butcorreoGmail.Visible = True
            butCorreoHotmail.Visible = True
        Else
            butcorreoGmail.Visible = False
            butCorreoHotmail.Visible = False
        End If
        guardarDetalles()
    End Sub

    Private Sub butcorreoGmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcorreoGmail.Click
        ' Everything from the first "@" on is dropped before the fixed domain is added. For
        ' example, "ana@x" becomes "ana" followed by that domain. Each change also fires the
        ' TextChanged handler, which saves the details.
        If txtPedidoEmail.Text.Contains("@") Then
            txtPedidoEmail.Text = txtPedidoEmail.Text.Substring(0, txtPedidoEmail.Text.IndexOf("@"))
            txtPedidoEmail.Text += "@gmail.com"
        Else
            txtPedidoEmail.Text += "@gmail.com"
        End If



    End Sub


    Private Sub butCorreoHotmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCorreoHotmail.Click
        ' The domain is swapped the same way as the other shortcut button, only with a different
        ' fixed domain.
        If txtPedidoEmail.Text.Contains("@") Then
            txtPedidoEmail.Text = txtPedidoEmail.Text.Substring(0, txtPedidoEmail.Text.IndexOf("@"))
            txtPedidoEmail.Text += "@hotmail.com"
        Else
            txtPedidoEmail.Text += "@hotmail.com"
        End If
    End Sub


    Private Sub tsmPonerDescripcion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPonerDescripcion.Click
        ' Whatever the dialog leaves in _Observaciones is stored as the table's description
        ' through ctlMesa1, even if the dialog was cancelled.
        Dim frm As New frmObservacionesPedido()
        frm.ini_(True)
        frm.Text = "Especifique la descripción de la mesa"
        frm.txtCodigo.Text = ""
        frm.Owner = Me
        frm.ShowDialog()
        Me.Focus()
        ctlMesa1.setDescripcion(frm._Observaciones)
    End Sub


End Class
