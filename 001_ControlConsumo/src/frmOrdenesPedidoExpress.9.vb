' Code-behind for the express order screen. It resets the current account view, toggles the
' service charge, shows stock tooltips over the product list, and turns selected products into
' priced rows in tbPedido. It also saves take-away and waiting-customer details as they are typed.
' Products flow one way: a click in dgvTiposProductos loads names into lbProductos through
' recargarProductos, and a double-click sends the selected ones through enviarOrdenPedido. Saving
' is controlled by the shared flagLoading field. The delivery time lives in the hr and min fields
' and is kept in step with dtpFechaEntrega by the keypad buttons and the picker events.
Imports ControlConsumoLib
Imports ConfigRennelor
Imports System.IO.Ports

Partial Public Class frmOrdenesPedidoExpress
    Inherits Syncfusion.Windows.Forms.MetroForm

    Private Sub butAlCredito_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles butAlCredito.Click
        pagarAlCredito()
    End Sub

    ''' <summary>
    ''' Returns the screen to a state with no visit selected, then clears the table, waiter and
    ''' input boxes, calls volverTodo, focuses the table box, sets _pagandoConCuenta back to 1 and
    ''' reloads the tables.
    ''' </summary>
    Public Sub reiniciarCuenta()
        chbImprimir.Checked = True

        ' The visit ID is zeroed first, so the grid queries below run against visit 0 and not the
        ' previous visit.
        ctlVis.SetID(0)
        If Not configuration.gComidaRapida Then
            dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID())
            dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID())
            ' When gStyleBoliches1 is 150, the two checkboxes follow GetParaLlevarID: 1 clears
            ' both, 2 checks only chbRecoge, and any other value checks only chbEnMesa.
            If configuration.gStyleBoliches1 = 150 Then
                Dim laid As Integer
                laid = ctlVis.GetParaLlevarID


                If laid = 1 Then
                    chbEnMesa.Checked = False
                    chbRecoge.Checked = False

                ElseIf laid = 2 Then
                    chbEnMesa.Checked = False
                    chbRecoge.Checked = True

                Else
                    chbEnMesa.Checked = True
                    chbRecoge.Checked = False
                End If
            End If

            ' Scrolls so the newest line is visible. The guard is needed because an empty grid
            ' would give index -1, which FirstDisplayedScrollingRowIndex rejects.
            If dgvDetalle.Rows.Count > 0 Then
                dgvDetalle.FirstDisplayedScrollingRowIndex = dgvDetalle.Rows.Count - 1
            End If
        End If

        ctlMes.SetID(0)
        txtMesa.Tag = 0
        lblMesero.Text = "-"

        ' With the waiter box visible, the waiter is chosen each time and starts at 0. Otherwise
        ' the logged-in waiter in _meseroIDlogged becomes the default for both the controller and
        ' the Tag.
        If txtMesero.Visible = True Then
            ctlMese.SetMeseroID(0)
            txtMesero.Tag = 0
        Else
            ctlMese.SetMeseroID(_meseroIDlogged)
            txtMesero.Tag = _meseroIDlogged
        End If

        txtCambio.Text = ""
        txtMesero.Text = ""
        txtMesa.Text = ""
        txtProducto.Text = ""
        txtCantidad.Text = ""
        txtObs.Text = ""
        txtPagandoCon.Text = "0"
        cboCliente.SelectedValue = 0

        volverTodo()
        txtMesa.Focus()

        _pagandoConCuenta = 1
        recargarMesas()
    End Sub

    ''' <summary>
    ''' Finds the first detail row with ProductoID 1 and stops there. If that row already has a
    ''' nonzero Pago, the checkbox keeps its new state but no recalculation runs, and partial
    ''' payment opens. If no such row exists, the service is recalculated.
    ''' </summary>
    Private Sub chb10Porcent_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chb10Porcent.CheckedChanged
        For i = 0 To dgvDetalle.Rows.Count - 1
            If dgvDetalle.Rows(i).Cells("ProductoID").Value = 1 Then
                If dgvDetalle.Rows(i).Cells("Pago").Value <> 0 Then
                    MsgBox("Ya ha realizado un pago de servicio, este cambio lo debe hacer desde el pago parcial")
                    LlamarPagoparcial()
                    Return
                End If
                Exit For
            End If
        Next

        recalculaEl10()
    End Sub

    ''' <summary>
    ''' Does anything only when manejaServicio returns true. Then ctlDet recomputes the service for
    ''' the current visit from the checkbox, and both grids are rebound and scrolled to the end.
    ''' </summary>
    Public Sub recalculaEl10()
        Dim ctl As New ctlConfiguraciones
        If ctl.manejaServicio() Then
            ctlDet.recalcularElServicio(ctlVis.GetID, chb10Porcent.Checked, 0, 0)
            dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID())
            dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID())

            If dgvDetalle.Rows.Count > 0 Then
                dgvDetalle.FirstDisplayedScrollingRowIndex = dgvDetalle.Rows.Count - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the tooltip to the stock text of the hovered product. Any exception is swallowed, so a
    ''' failed lookup leaves the previous tooltip in place.
    ''' </summary>
    Private Sub uxListbox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbProductos.MouseMove
        Try
            If lbProductos.Items.Count = 0 Then Exit Sub
            Dim currentMousePosition As Point = lbProductos.PointToClient(Control.MousePosition)
            ' Dead zone around lastMousePosition. From (100,50), a move to (108,53) is ignored
            ' because X stays inside 90..110 and Y inside 45..55, while a move to (110,53)
            ' refreshes. The bounds are strict, so a move of exactly 10 px in X counts.
            If (currentMousePosition.Y > lastMousePosition.Y - 5 And currentMousePosition.Y < lastMousePosition.Y + 5 And currentMousePosition.X > lastMousePosition.X - 10 And currentMousePosition.X < lastMousePosition.X + 10) Then
                ' We haven't moved more than 5 pixels 
            Else
                lastMousePosition = currentMousePosition
                Dim index As Integer = lbProductos.IndexFromPoint(currentMousePosition)
                If index > -1 Then
                    ' The second argument is the negation of chbEnMesa, so the stock text is
                    ' requested for take-away whenever the order is not marked as in-table.
                    Dim tt As String = ctlPro.toReturnToolTipStock(lbProductos.Items(index).ToString(), Not chbEnMesa.Checked)
                    ' The Graphics object exists only to measure the text and is disposed
                    ' afterwards. Either branch sets the full text as the tooltip.
                    Dim g As Graphics = lbProductos.CreateGraphics()
                    If g.MeasureString(tt, lbProductos.Font).Width() > lbProductos.ClientRectangle.Width() Then
                        ToolTip1.SetToolTip(lbProductos, tt)
                    Else

                        ToolTip1.SetToolTip(lbProductos, tt)

                    End If
                    g.Dispose()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves either take-away details or waiting-person details, never both; take-away wins when
    ''' the visit has both IDs. Nothing is saved unless flagLoading is True. Missing required fields
    ''' show a message instead of saving.
    ''' </summary>
    Private Sub guardarDetalles()

        If Not flagLoading = True Then
            Return
        End If
        If ctlVis.GetParaLlevarID > 0 Then

            If txtPedidoNombre.Text.Length = 0 Then
                MsgBox("Por favor rellene el nombre de la persona que hizo el pedido")
            Else
                Dim ctlPara As New ctlParaLLevar
                ctlPara.SetParaLlevarID(ctlVis.GetParaLlevarID)
                ctlPara.GuardarParaLlevar(txtPedidoNombre.Text, txtPedidoNombreFactura.Text, txtPedidoNIT.Text, dtpFechaEntrega.Value,
                                          txtPedidoTelefono.Text, txtDireccion.Text, cboMotociclista.SelectedValue, txtNotas.Text, _laty_num, _lonx_num, _metodoPago, "")
            End If


        ElseIf ctlVis.GetPersonaSinMesaID > 0 Then
            ' Both the name and the party size are required. The party size must also be numeric
            ' text, because CInt converts it below.
            If txtEsperandoNombre.Text.Length = 0 Or txtEsperandoCantidad.Text.Length = 0 Then
                MsgBox("Por favor rellene todos los campos")
            Else
                Dim ctlEsp As New ctlPersonasSinMesa
                ctlEsp.SetPersonaSinMesaID(ctlVis.GetPersonaSinMesaID)
                ctlEsp.GuardarPersonaSinMesa(txtEsperandoNombre.Text, CInt(txtEsperandoCantidad.Text))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same routing as guardarDetalles but without checking the fields first. Take-away details are
    ''' saved even while the name is empty, and the waiting-person branch still runs CInt on the
    ''' quantity box.
    ''' </summary>
    Private Sub guardarDetalles2()

        If Not flagLoading = True Then
            Return
        End If
        If ctlVis.GetParaLlevarID > 0 Then
            Dim ctlPara As New ctlParaLLevar
            ctlPara.SetParaLlevarID(ctlVis.GetParaLlevarID)
            ctlPara.GuardarParaLlevar(txtPedidoNombre.Text, txtPedidoNombreFactura.Text, txtPedidoNIT.Text, dtpFechaEntrega.Value,
                                      txtPedidoTelefono.Text, txtDireccion.Text, cboMotociclista.SelectedValue, txtNotas.Text, _laty_num, _lonx_num, _metodoPago, "")

        ElseIf ctlVis.GetPersonaSinMesaID > 0 Then
            Dim ctlEsp As New ctlPersonasSinMesa
            ctlEsp.SetPersonaSinMesaID(ctlVis.GetPersonaSinMesaID)
            ctlEsp.GuardarPersonaSinMesa(txtEsperandoNombre.Text, CInt(txtEsperandoCantidad.Text))
        End If
    End Sub
    ''' <summary>
    ''' Shared by both waiting-person boxes. Every edit validates and saves, so a message box
    ''' appears on each keystroke while either box is empty.
    ''' </summary>
    Private Sub txtEsperandoNombre_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtEsperandoNombre.TextChanged, txtEsperandoCantidad.TextChanged
        guardarDetalles()
    End Sub

    ''' <summary>
    ''' One handler covers every take-away box, including hours and minutes. It uses the unchecked
    ''' save, so typing into these boxes never shows a message.
    ''' </summary>
    Private Sub txtPedidoNombre_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDireccion.TextChanged, txtMin.TextChanged, txtHrs.TextChanged, txtPedidoTelefono.TextChanged, txtPedidoNIT.TextChanged, txtPedidoNombreFactura.TextChanged, txtPedidoNombre.TextChanged
        guardarDetalles2()
    End Sub

    ''' <summary>
    ''' Any exception from saving here is swallowed.
    ''' </summary>
    Private Sub cboMotociclista_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboMotociclista.SelectedValueChanged
        Try
            guardarDetalles()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        guardarDetalles()
    End Sub

    ''' <summary>
    ''' Opens the text-entry dialog pre-filled with the current text and copies _Observaciones back
    ''' whatever the dialog result. The assignment raises TextChanged, which saves again. The name
    ''' and invoice-name buttons below work the same way.
    ''' </summary>
    Private Sub butEsperandoCantidad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butEsperandoCantidad.Click
        Dim f As New frmObservacionesPedido()
        f.txtCodigo.Text = txtEsperandoCantidad.Text
        Dim result = f.ShowDialog(Me)
        txtEsperandoCantidad.Text = f._Observaciones
        txtEsperandoCantidad.Focus()
    End Sub

    Private Sub butEsperandoNombre_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butEsperandoNombre.Click
        Dim f As New frmObservacionesPedido()
        f.txtCodigo.Text = txtEsperandoNombre.Text
        Dim result = f.ShowDialog(Me)
        txtEsperandoNombre.Text = f._Observaciones
        txtEsperandoNombre.Focus()
    End Sub

    Private Sub ListBox1_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lbProductos.MouseDoubleClick
        enviarOrdenPedido()
    End Sub
    ''' <summary>
    ''' Turns every selected product into a row of tbPedido. For each product it sets default cells,
    ''' looks up price and flags by name and table, applies the client discount, sets the quantity,
    ''' computes the total in the configured rounding mode, and handles combo and by-kilo products.
    ''' Afterwards the take-away container and the order total are recalculated.
    ''' </summary>
    Public Sub enviarOrdenPedido()
        Dim carr As Integer
        Try

            ' Walks the list backwards so RemoveAt(carr) only shifts items that have already been
            ' visited.
            For carr = lbProductos.Items.Count - 1 To 0 Step -1
                If lbProductos.GetSelected(carr) Then
                    Dim fil As DataRow = tbPedido.NewRow
                    fil.Item("ID") = 0
                    fil.Item("Producto") = lbProductos.GetItemText(lbProductos.Items.Item(carr))
                    fil.Item("Cantidad") = 0
                    fil.Item("Impresora") = ""
                    fil.Item("ManejarStock") = 0
                    fil.Item("Precio") = 0
                    fil.Item("ConRecipienteLlevar") = False
                    Dim hayCombos As Boolean = False
                    Dim manejaPorKilo As Boolean = False
                    fil.Item("AlmacenID") = 0
                    fil.Item("Sector") = 0

                    ' The lookup uses the table in txtMesa.Tag, the product name and the send
                    ' type. ctlPro.GetProductoID is read only after this call.
                    ctlPro.ToReturnProductosPriceImpresoraByName1(CInt(txtMesa.Tag), fil.Item("Producto"), fil.Item("Precio"), fil.Item("Impresora"), fil.Item("ManejarStock"), fil.Item("ConRecipienteLlevar"), hayCombos, manejaPorKilo, False, fil.Item("AlmacenID"), fil.Item("Sector"), _TipoEnvio)
                    fil.Item("porKilo") = manejaPorKilo
                    Dim numdeci As Integer = 2
                    ' Rows whose Sector is 35 keep five decimals in price and total; all others
                    ' keep two.
                    If fil.Item("Sector") = 35 Then numdeci = 5

                    'obtener el descuento
                    Dim ctlclien As New ctlClientes
                    Dim descu As Single
                    ' Worked example: a discount of 10 gives descu = 1 - 0.1 = 0.9, so a price of
                    ' 25 becomes 22.5, rounded by toDecimalSIN to numdeci places. A discount of 0
                    ' leaves the price unchanged.
                    descu = 1 - (((ctlclien.DevolverDescuento(cboCliente.SelectedValue) / 100)))
                    fil.Item("Precio") = toDecimalSIN(fil.Item("Precio") * descu, numdeci)
                    ' By-kilo products start at quantity -1 when a scale port is set (any value
                    ' but "N/A") and 0 otherwise. Every other product starts at 1.
                    If manejaPorKilo Then
                        If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                            fil.Item("Cantidad") = -1
                        Else
                            fil.Item("Cantidad") = 0
                        End If

                    Else
                        fil.Item("Cantidad") = 1
                    End If

                    ' Mode 1 rounds to the nearest half using Math.Round's default banker's
                    ' rounding. For example, 12.3 doubles to 24.6, rounds to 25 and gives 12.5,
                    ' while 12.25 doubles to 24.5, rounds to 24 and gives 12.0. Mode 2 rounds to
                    ' whole units; any other mode keeps numdeci decimals.
                    If gRedonderCentavosGlocal = 1 Then
                        fil.Item("Total") = FormatNumber(Math.Round(fil.Item("Cantidad") * fil.Item("Precio") * 2) / 2, 1)
                    Else
                        If gRedonderCentavosGlocal = 2 Then
                            fil.Item("Total") = toDecimalSIN(fil.Item("Cantidad") * fil.Item("Precio"), 0)
                        Else
                            fil.Item("Total") = toDecimalSIN(fil.Item("Cantidad") * fil.Item("Precio"), numdeci)
                        End If
                    End If

                    ' A product named SOPA, in any letter case, never tracks stock, whatever the
                    ' lookup returned.
                    If fil.Item("Producto").ToString().ToUpper = "SOPA" Then
                        fil.Item("ManejarStock") = 0
                    End If

                    fil.Item("ProductoID") = ctlPro.GetProductoID

                    ' Combo products open the options dialog, and only an OK adds the row; on
                    ' cancel the row is dropped and nothing changes. After OK, the last character
                    ' of _listadoProductos is cut off. A positive _modificaPrecioo replaces the
                    ' price with itself plus _precioExtra1; otherwise the extra is added to the
                    ' price. The total is then recomputed with the same rounding.
                    If hayCombos Then
                        Dim m As New frmOpcionesCombo
                        m.ini_(ctlPro.GetProductoID, 1, ctlPro.GetTipoProductoID, _TipoEnvio)
                        m.ShowDialog(Me)

                        If m.DialogResult = Windows.Forms.DialogResult.OK Then
                            'arreglar listado cuando viene de una cuenta
                            If m._listadoProductos.Length > 0 Then
                                m._listadoProductos = m._listadoProductos.Substring(0, m._listadoProductos.Length - 1)
                            End If

                            fil.Item("ProductosCombo") = m._listadoProductos
                            If m._modificaPrecioo > 0 Then
                                fil.Item("Precio") = m._modificaPrecioo + m._precioExtra1
                            Else
                                fil.Item("Precio") += m._precioExtra1
                            End If
                            If gRedonderCentavosGlocal = 1 Then
                                fil.Item("Total") = FormatNumber(Math.Round(fil.Item("Cantidad") * fil.Item("Precio") * 2) / 2, 1)
                            Else
                                If gRedonderCentavosGlocal = 2 Then
                                    fil.Item("Total") = toDecimalSIN(fil.Item("Cantidad") * fil.Item("Precio"), 0)
                                Else
                                    fil.Item("Total") = toDecimalSIN(fil.Item("Cantidad") * fil.Item("Precio"), numdeci)
                                End If
                            End If
                            Me.tbPedido.Rows.Add(fil)

                            ' hayCombos is always true inside this branch, so combo products stay
                            ' in lbProductos.
                            If hayCombos Then

                            Else
                                lbProductos.Items.RemoveAt(carr)
                            End If
                        Else
                            'no desea seguir con el proceso del combo
                        End If
                    ElseIf manejaPorKilo Then
                        fil.Item("ProductosCombo") = ""
                        Me.tbPedido.Rows.Add(fil) 'esto lo movi parsa que se guarde el producto mas rapido sin ncontinuar
                    Else
                        fil.Item("ProductosCombo") = ""


                        Me.tbPedido.Rows.Add(fil)
                        lbProductos.Items.RemoveAt(carr)

                    End If

                    ' After a by-kilo row is added, a single control character is written to
                    ' PtoSerial to activate the scale, but only when a scale port is configured.
                    If manejaPorKilo = True Then
                        'activar la maquina para obtener el peso
                        If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                            PtoSerial.Write(Chr(5))
                        End If

                    End If
                End If

            Next

        Catch et As Exception
            MsgBox(et.Message)
        End Try
        ' These calls run after the loop, even when an exception cut it short.
        CalcularRecipienteLlevar()
        CalcularMontoPedido()
        If configuration.gStyleBoliches1 = configuration.styleBolichesId.GRANJA_EL_SOL Then
            txtProducto.Focus()
        End If

    End Sub

    ''' <summary>
    ''' _categoriaSeleccionada is updated before the query, so it changes even if loading fails. An
    ''' error in the query itself leaves the old list untouched, because Clear has not run yet, and
    ''' all errors are swallowed.
    ''' </summary>
    Public Sub recargarProductos(id As String)
        Try
            _categoriaSeleccionada = id
            Dim dtProductos As DataTable = ctlPro.ToReturnProductosActivosByTipo1(id)
            lbProductos.Items.Clear()

            Dim i As Integer
            For i = 0 To dtProductos.Rows.Count - 1
                lbProductos.Items.Add(dtProductos.Rows(i).Item("Nombre"))
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The value of whichever cell was clicked is used as the category ID, so the ID depends on the
    ''' column clicked.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvTiposProductos.CellClick
        Dim laFila As Integer
        Dim laColumna As Integer

        laFila = dgvTiposProductos.CurrentRow.Index
        laColumna = dgvTiposProductos.CurrentCell.ColumnIndex

        recargarProductos(dgvTiposProductos.Rows(laFila).Cells(laColumna).Value)
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNombre.Click
        Dim f As New frmObservacionesPedido()
        f.txtCodigo.Text = txtPedidoNombre.Text
        Dim result = f.ShowDialog(Me)
        txtPedidoNombre.Text = f._Observaciones
        txtPedidoNombre.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNombreFac.Click
        Dim f As New frmObservacionesPedido()
        f.txtCodigo.Text = txtPedidoNombreFactura.Text
        Dim result = f.ShowDialog(Me)
        txtPedidoNombreFactura.Text = f._Observaciones
        txtPedidoNombreFactura.Focus()
    End Sub

    ''' <summary>
    ''' The NIT and phone buttons use the numeric keypad dialog and copy _Observaciones back the
    ''' same way.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNit.Click
        Dim f As New frmTecladoNumerico1()
        f.txtCodigo.Text = txtPedidoNIT.Text
        Dim result = f.ShowDialog(Me)
        txtPedidoNIT.Text = f._Observaciones
        txtPedidoNIT.Focus()
    End Sub

    Private Sub Button4_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTelefono.Click
        Dim f As New frmTecladoNumerico1()
        f.txtCodigo.Text = txtPedidoTelefono.Text
        Dim result = f.ShowDialog(Me)
        txtPedidoTelefono.Text = f._Observaciones
        txtPedidoTelefono.Focus()
    End Sub

    ''' <summary>
    ''' Delivery time is today at midnight plus hr hours and min minutes; for example, hr 14 and min
    ''' 30 give today at 14:30. An hour of 24 or more rolls over into the next day. CInt needs
    ''' numeric keypad text.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHora.Click

        Dim f As New frmTecladoNumerico1()
        f.txtCodigo.Text = txtHrs.Text
        Dim result = f.ShowDialog(Me)


        txtHrs.Text = f._Observaciones
        hr = CInt(txtHrs.Text)
        ' Changing the picker raises ValueChanged, which rewrites both boxes and resets hr and min
        ' from the picker. The box is then set back to the keypad text on the last line.
        dtpFechaEntrega.Value = Today.AddHours(hr).AddMinutes(min)
        FormatDateTime(dtpFechaEntrega.Value, DateFormat.ShortTime)
        txtHrs.Text = f._Observaciones
    End Sub

    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMinuto.Click

        Dim f As New frmTecladoNumerico1()
        f.txtCodigo.Text = txtMin.Text
        Dim result = f.ShowDialog(Me)


        txtMin.Text = f._Observaciones
        min = CInt(txtMin.Text)
        dtpFechaEntrega.Value = Today.AddHours(hr).AddMinutes(min)
        FormatDateTime(dtpFechaEntrega.Value, DateFormat.ShortTime)
        txtMin.Text = f._Observaciones
    End Sub
    ''' <summary>
    ''' Copies the picker's hour (0–23) and minute into the boxes and the hr and min fields when
    ''' focus leaves the picker.
    ''' </summary>
    Private Sub DateTimePicker1_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles dtpFechaEntrega.Leave
        FormatDateTime(dtpFechaEntrega.Value, DateFormat.ShortTime)
        txtMin.Text = dtpFechaEntrega.Value.Minute
        txtHrs.Text = dtpFechaEntrega.Value.Hour
        hr = CInt(txtHrs.Text)
        min = CInt(txtMin.Text)
    End Sub

    ''' <summary>
    ''' Keeps the boxes, hr and min in step with every picker change. Conversion errors are ignored.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpFechaEntrega.ValueChanged
        Try

            txtMin.Text = dtpFechaEntrega.Value.Minute
            txtHrs.Text = dtpFechaEntrega.Value.Hour
            hr = CInt(txtHrs.Text)
            min = CInt(txtMin.Text)
        Catch ex As Exception

        End Try
    End Sub
End Class
