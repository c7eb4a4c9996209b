' Handles the order-entry screen. When a product code, price or quantity is edited in the order
' grid, the row's total is recalculated, the order amount is refreshed and focus returns to the
' quantity cell. The detail grid shows its time column in short time format. The send button first
' validates package items against the selected client, then calls Enviar. After a successful send
' of a takeaway order paid by transfer, it can issue a QR charge, a PagaTodo payment link or a
' plain transfer request. The flag flagAdicionandoProd is shared with the code that adds products,
' so the grid can be written to without re-running this handler.
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral
Imports Syncfusion.Windows.Forms

Partial Public Class frmOrdenesPedido
    Inherits MetroForm

    ''' <summary>
    ''' Recomputes one row whenever a grid cell changes. Writes made while flagAdicionandoProd is
    ''' True are ignored, so cells set inside the guarded blocks below do not re-enter this handler.
    ''' Writes made outside the guard, such as PrecioOri copying into Precio or the Cantidad reset
    ''' to 0, fire the event again for the column that was written.
    ''' </summary>
    Private Sub dgvPedido_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedido.CellValueChanged
        If flagAdicionandoProd Then Exit Sub
        If e.RowIndex = -1 Then Exit Sub
        Dim index As Integer = e.ColumnIndex
        With dgvPedido
            ' A numeric code typed into the Codigo column is resolved to a product on that same
            ' row. Text that is not numeric is left as typed and the handler stops.
            If .Columns(e.ColumnIndex).Name = "Codigo" Then
                If IsNumeric(NZ(.Rows(e.RowIndex).Cells("Codigo").Value, "")) = False Then Exit Sub
                Me.AdicionarProdPorCodigoColumnaNueva(CType(.Rows(e.RowIndex).Cells.Item("Codigo").Value, String), e.RowIndex)
            End If
            ' Rows with no ProductoID yet, whether empty or not yet resolved, get no price or
            ' total work.
            If NZ(.Rows(e.RowIndex).Cells("ProductoID").Value, 0) = 0 Then Exit Sub

            If .Columns(e.ColumnIndex).Name = "PrecioOri" Then
                ' Copying PrecioOri into Precio fires this handler again for the Precio column, so
                ' the client discount and the total are applied there.
                .Rows(e.RowIndex).Cells("Precio").Value = NZ(.Rows(e.RowIndex).Cells("PrecioOri").Value, 0)
            End If
            'la columna cambiada es de cantidad
            If .Columns(e.ColumnIndex).Name = "Cantidad" Then
                If e.RowIndex = -1 Then Exit Sub
                If IsDBNull(.Rows(e.RowIndex).Cells("Cantidad").Value) Then .Rows(e.RowIndex).Cells("Cantidad").Value = 0
                ' The sector column sets the number of decimals passed to toDecimalSIN: 5 for
                ' ZonaFranca rows and 2 for all others. Quantity, price and total use that same
                ' Dec.
                Dim Dec As Integer = 2
                If NZ(.Rows(e.RowIndex).Cells("sector").Value, 0) = clsFactElecConfig.FactSectores.ZonaFranca Then
                    Dec = 5
                End If
                Dim xCantidad As Double = CType(NZ(.Rows(e.RowIndex).Cells("Cantidad").Value, 0), Double)
                xCantidad = toDecimalSIN(xCantidad, Dec)
                Dim _precio As Double = CType(NZ(.Rows(e.RowIndex).Cells("Precio").Value, 0), Double)
                _precio = toDecimalSIN(_precio, Dec)
                ' The normalized quantity is written back under the guard, so the write does not
                ' start a second recalculation.
                flagAdicionandoProd = True
                .Rows(e.RowIndex).Cells("Cantidad").Value = xCantidad
                flagAdicionandoProd = False
                If xCantidad = 0 Then
                    .Rows(e.RowIndex).Cells("Total").Value = 0
                Else
                    Dim xTotal As Double
                    ' gRedonderCentavosGlocal picks the rounding of the total. A value of 1 rounds
                    ' to the nearest 0.5, for example 3 × 2.35 = 7.05, then 14.1, then Math.Round
                    ' gives 14, then 7.0. A value of 2 uses 0 decimals, and any other value uses
                    ' Dec.
                    If gRedonderCentavosGlocal = 1 Then
                        xTotal = FormatNumber(Math.Round(CType(xCantidad * _precio, Double) * 2) / 2, 1)
                    ElseIf gRedonderCentavosGlocal = 2 Then
                        xTotal = toDecimalSIN(CType(xCantidad * _precio, Double), 0)
                    Else
                        xTotal = toDecimalSIN(CType(xCantidad * _precio, Double), Dec)
                    End If
                    .Rows(e.RowIndex).Cells("Total").Value = xTotal
                End If

                ' When gManejaComidaKilo is on, a total over 500 asks for confirmation. Answering
                ' anything but Yes sets Cantidad to 0 outside the guard, which re-runs the
                ' Cantidad branch and sets Total to 0.
                If ConfigRennelor.configuration.gManejaComidaKilo Then
                    If .Rows(e.RowIndex).Cells("Total").Value > 500 Then
                        Dim resp1 As MsgBoxResult = MsgBox("seguro que la cantidad es la correcta?", MsgBoxStyle.YesNo, " Verificar ")
                        If resp1 <> vbYes Then
                            .Rows(e.RowIndex).Cells("Cantidad").Value = 0
                        End If
                    End If
                End If

                ' Every product except ProductoID 2 triggers CalcularRecipienteLlevar before the
                ' order amount is recalculated.
                If NZ(.Rows(e.RowIndex).Cells("ProductoID").Value, 0) <> 2 Then
                    'calcular el monto para recipiente para llevar
                    CalcularRecipienteLlevar()
                End If
                ' Unless gVentaExpressTeclado is on, the current cell is cleared and then put back
                ' on the Cantidad cell of the current row. Any exception while moving the cell is
                ' discarded, so the recalculation still finishes.
                If Not ConfigRennelor.configuration.gVentaExpressTeclado() Then
                    Dim varFila As Integer = .CurrentRow.Index
                    Try
                        .CurrentCell = Nothing
                        .CurrentCell = .Rows(varFila).Cells(dgvPedido.Columns("Cantidad").Index)
                    Catch ex As Exception

                    End Try
                End If
                ' In supermarket mode, focus moves to the product search box for the next item.
                If ConfigRennelor.configuration.gSupermercado Then txtProducto.Focus()
                Me.CalcularMontoPedido()
            End If
            ' This branch repeats the quantity branch and also applies the selected client's
            ' discount to the price.
            If .Columns(e.ColumnIndex).Name = "Precio" Then
                If e.RowIndex = -1 Then Exit Sub
                If IsDBNull(.Rows(e.RowIndex).Cells("Cantidad").Value) Then .Rows(e.RowIndex).Cells("Cantidad").Value = 0
                Dim Dec As Integer = 2
                If NZ(.Rows(e.RowIndex).Cells("sector").Value, 0) = clsFactElecConfig.FactSectores.ZonaFranca Then Dec = 5
                Dim xCantidad As Double = CType(NZ(.Rows(e.RowIndex).Cells("Cantidad").Value, 0), Double)
                xCantidad = toDecimalSIN(xCantidad, Dec)
                Dim _precio As Double = CType(NZ(.Rows(e.RowIndex).Cells("Precio").Value, 0), Double)
                _precio = toDecimalSIN(_precio, Dec)

                ' The guard stays on until the discounted price has been written. Because of this,
                ' the Precio write below does not call this handler again and the discount is not
                ' applied twice.
                flagAdicionandoProd = True
                .Rows(e.RowIndex).Cells("Cantidad").Value = xCantidad
                If cboCliente.SelectedValue > 0 Then
                    Dim ctld As Double
                    Dim ctlc As Double
                    Dim ctlb As Double
                    Dim ctlf As String = ""
                    ' DevolverDescuento fills the client's discount values. ctlc is then replaced
                    ' by the multiplier 1 − ctld/100. For example, a discount of 10 gives 0.9, so
                    ' a price of 20 becomes 18 before normalization to Dec decimals.
                    ctlClie.DevolverDescuento(cboCliente.SelectedValue, ctld, ctlc, ctlb, ctlf)
                    ctlc = 1 - (ctld / 100)

                    If ctld > 0 Then
                        _precio = toDecimalSIN(_precio * ctlc, Dec)
                        .Rows(e.RowIndex).Cells("Precio").Value = _precio
                    End If
                Else
                    .Rows(e.RowIndex).Cells("Precio").Value = _precio
                End If
                flagAdicionandoProd = False
                If xCantidad = 0 Then
                    .Rows(e.RowIndex).Cells("Total").Value = 0
                Else
                    Dim xTotal As Double
                    If gRedonderCentavosGlocal = 1 Then
                        xTotal = FormatNumber(Math.Round(CType(xCantidad * _precio, Double) * 2) / 2, 1)
                    ElseIf gRedonderCentavosGlocal = 2 Then
                        xTotal = toDecimalSIN(CType(xCantidad * _precio, Double), 0)
                    Else
                        xTotal = toDecimalSIN(CType(xCantidad * _precio, Double), Dec)
                    End If
                    .Rows(e.RowIndex).Cells("Total").Value = xTotal
                End If

                ' The same over-500 confirmation runs here, so a price change can also reset the
                ' quantity.
                If ConfigRennelor.configuration.gManejaComidaKilo Then
                    If .Rows(e.RowIndex).Cells("Total").Value > 500 Then
                        Dim resp As MsgBoxResult = MsgBox("seguro que la cantidad es la correcta?", MsgBoxStyle.YesNo, " Verificar ")
                        If resp <> vbYes Then
                            .Rows(e.RowIndex).Cells("Cantidad").Value = 0
                        End If
                    End If
                End If
                If NZ(.Rows(e.RowIndex).Cells("ProductoID").Value, 0) <> 2 Then
                    CalcularRecipienteLlevar()
                End If

                If Not ConfigRennelor.configuration.gVentaExpressTeclado() Then
                    Dim varFila As Integer = .CurrentRow.Index
                    Try
                        .CurrentCell = Nothing
                        .CurrentCell = .Rows(varFila).Cells(dgvPedido.Columns("Cantidad").Index)
                    Catch ex As Exception

                    End Try
                End If
                If ConfigRennelor.configuration.gSupermercado Then txtProducto.Focus()
                CalcularMontoPedido()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows the Hora column of the detail grid in the current culture's short time pattern, using
    ''' {0:t}. The underlying cell value is left unchanged.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvDetalle.CellFormatting
        If dgvDetalle.Columns(e.ColumnIndex).Name = "Hora" Then
            e.Value = String.Format("{0:t}", e.Value)
        End If
    End Sub

    ''' <summary>
    ''' Sends the order. Validation comes first, then the send, and only after a successful send can
    ''' a payment request follow. Each Exit Sub before Enviar leaves the order unsent.
    ''' </summary>
    Private Sub butEnviar_Click(sender As Object, e As EventArgs) Handles butEnviar.Click
        ' Before saving, the visit is assigned to the selected client through
        ' ctlVis.responsabilizar, but only when a client is chosen.
        If cboCliente.SelectedValue > 0 Then
            'antes de grabar el pedido, asignarle el cliente a la visita en caso de que no la tenga
            ctlVis.responsabilizar(CInt(cboCliente.SelectedValue))
        End If

        'si es peluqueria o gimnasio, no se puede vender mas de un paquete
        If ConfigRennelor.configuration.gPeluqueria Or ConfigRennelor.configuration.gGimnasio Then
            ' For hair salon or gym setups, each row with a positive quantity is checked through
            ' ctlPro. A product for which EsPaquete reports sessions needs a client to be selected
            ' and cannot be sold with a quantity above 1.
            For x As Integer = 0 To dgvPedido.RowCount - 1
                If dgvPedido.Rows(x).Cells("Cantidad").Value > 0 Then
                    'vemos si el producto es un paquete de sesiones o esterilla
                    ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(x).Cells("ProductoID").Value))
                    Dim TipoPack, cantSesiones As Integer
                    ctlPro.EsPaquete(TipoPack, cantSesiones)
                    If cantSesiones > 0 Then
                        'antes de grabar debe haber eleccionado un cliente
                        If cboCliente.SelectedValue = 0 Then
                            MsgBox("Seleccione un cliente por favor")
                            Exit Sub
                        Else
                            If dgvPedido.Rows(x).Cells("Cantidad").Value > 1 Then
                                MsgBox("No puede vender mas de un paquete " & dgvPedido.Rows(x).Cells("Producto").Value & " a la vez")
                                Exit Sub
                            Else
                                'aqui quiere decir que si selecciono el cliente
                            End If
                        End If
                    End If


                End If
            Next
        ElseIf ConfigRennelor.configuration.gPensiones Then
            ' For pension setups, package products still need a client, but there is no limit on
            ' quantity.
            For x As Integer = 0 To dgvPedido.RowCount - 1
                If dgvPedido.Rows(x).Cells("Cantidad").Value > 0 Then
                    'vemos si el producto es un paquete de sesiones o esterilla
                    ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(x).Cells("ProductoID").Value))
                    Dim TipoPack, cantSesiones As Integer
                    ctlPro.EsPaquete(TipoPack, cantSesiones)
                    If cantSesiones > 0 Then
                        'antes de grabar debe haber eleccionado un cliente
                        If cboCliente.SelectedValue = 0 Then
                            MsgBox("Seleccione un cliente por favor")
                            Exit Sub
                        End If
                    End If
                End If
            Next
        End If
        ' The send button is hidden while Enviar runs, so it cannot be clicked again. It is shown
        ' again only if Enviar returns False, so after a successful send it stays hidden.
        butEnviar.Visible = False
        Me.Refresh()
        If Not Enviar() Then
            butEnviar.Visible = True
            Me.Refresh()
            Exit Sub
        End If
        ' A payment request is offered only for takeaway orders (GetParaLlevarID > 0) whose
        ' payment method is Transferencia. gCobrosQR1 takes precedence over gCobrosPagaTodo.
        If ctlVis.GetParaLlevarID > 0 Then
            If _metodoPago = "Transferencia" Then
                If gCobrosQR1 > 0 Then
                    ' Answering No here only skips the charge, because the order has already been
                    ' sent.
                    Dim resp As MsgBoxResult = MsgBox("Desea enviar el cobro QR?", MsgBoxStyle.YesNo, " Enviar ")
                    If resp <> vbYes Then
                        Exit Sub
                    End If

                    Dim ctlQR As New ControlConsumoLib.clsQRmain
                    Dim cdgSIN As String = ""
                    Dim mensajeErrorQR As String = ""
                    ' qr starts as False, and only the provider's credential call can change it.
                    ' Its value decides whether the delivery amount is added to the charge.
                    Dim qr As Boolean = False

                    Dim xToken As String = ""
                    ' Each QR provider has its own credential lookup. Only the Economico provider
                    ' fetches a token, and that token is passed on to getQR. If getToken fails,
                    ' its message is shown and the flow goes on with an empty token.
                    If gProveedorQR = ControlConsumoLib.VariableGeneral.enumProveedoresQR.BNB Then
                        Dim CRED As New ControlConsumoLib.clsCredencialesAPI
                        CRED.DevolverDataQRbnb(0, "", "", qr, 0)
                    ElseIf gProveedorQR = ControlConsumoLib.VariableGeneral.enumProveedoresQR.PuntoCash Then
                        Dim CRED As New ControlConsumoLib.clsCredencialesAPI
                        Dim pwd As String = ""
                        Dim user As String = ""
                        Dim apikey As String = ""
                        Dim fechaVence As Date = Date.Today
                        Dim Endpoint As String = ""
                        Dim CallbackUrl As String = ""

                        CRED.DevolverDataQRMSC(user, pwd, apikey, fechaVence, Endpoint, CallbackUrl, qr, 0)
                    ElseIf gProveedorQR = ControlConsumoLib.VariableGeneral.enumProveedoresQR.Economico Then
                        Dim CRED As New ControlConsumoLib.clsCredencialesAPI
                        Dim CallbackUrl As String = ""
                        Dim IdSession As String = ""
                        Dim nit As String = ""
                        CRED.DevolverDataEconomico(0, CallbackUrl, IdSession, nit, qr)

                        Dim mensaje As String = ""
                        Dim ctlEc As New ControlConsumoLib.clsQReconomico
                        If Not ctlEc.getToken(mensaje, xToken) Then
                            MsgBox(mensaje)
                        End If
                    End If
                    Dim TnQr As String = ""

                    If qr Then
                        Dim montob As Double = 0
                        Dim montoTmp As Double = 0
                        ' TryParse treats a blank or non-numeric amount as 0. The charge is
                        ' therefore the order amount plus the delivery amount, with either one
                        ' allowed to be missing.
                        If Double.TryParse(txtMontoPedido.Text, montoTmp) Then montob = montob + montoTmp
                        montoTmp = 0
                        If Double.TryParse(txtMontoDelivery.Text, montoTmp) Then montob = montob + montoTmp
                        ' On success, getQR can still return a message, which is shown before TnQr
                        ' is sent by WhatsApp. On failure, only the error message is shown.
                        If ctlQR.getQR(montob, ctlVis.GetID, 0, Nothing, cdgSIN, TnQr, mensajeErrorQR, False, gProveedorQR, xToken) Then
                            If mensajeErrorQR.Length > 0 Then
                                MsgBox(mensajeErrorQR)
                            End If
                            Call enviarWhatsappCobroQR(txtPedidoNombre.Text, txtPedidoTelefono.Text, TnQr, qr, "")
                        Else
                            MsgBox(mensajeErrorQR)
                        End If
                    Else
                        ' Here only the order amount is charged, without delivery. CDbl throws if
                        ' txtMontoPedido does not hold a number.
                        If ctlQR.getQR(CDbl(txtMontoPedido.Text), ctlVis.GetID, 0, Nothing, cdgSIN, TnQr, mensajeErrorQR, False, gProveedorQR, xToken) Then
                            If mensajeErrorQR.Length > 0 Then
                                MsgBox(mensajeErrorQR)
                            End If
                            Call enviarWhatsappCobroQR(txtPedidoNombre.Text, txtPedidoTelefono.Text, TnQr, qr, "")
                        Else
                            MsgBox(mensajeErrorQR)
                        End If
                    End If

                ElseIf gCobrosPagaTodo > 0 Then
                    ' PagaTodo path: after the user confirms, DevolverDataPagotodo fills numCobro
                    ' and enProduccion. The enProduccion value decides whether the delivery amount
                    ' is added.
                    Dim resp As MsgBoxResult = MsgBox("Desea enviar el link de cobro?", MsgBoxStyle.YesNo, " Enviar ")
                    If resp <> vbYes Then
                        Exit Sub
                    End If
                    Dim ctlPT As New clsPagaTodo
                    Dim CRED As New ControlConsumoLib.clsCredencialesAPI
                    Dim UrlCobro As String = ""
                    Dim numCobro As Integer
                    Dim cobroID As Integer
                    Dim enProduccion As Boolean
                    CRED.DevolverDataPagotodo(numCobro, "", "", enProduccion)
                    If enProduccion Then
                        Dim montob As Double = 0
                        Dim montoTmp As Double = 0
                        If Double.TryParse(txtMontoPedido.Text, montoTmp) Then montob = montob + montoTmp
                        montoTmp = 0
                        If Double.TryParse(txtMontoDelivery.Text, montoTmp) Then montob = montob + montoTmp
                        Dim QRpagoInmediato As String = ""
                        ' On success, a non-empty UrlCobro is displayed, and the WhatsApp message
                        ' carries QRpagoInmediato. When the call fails, UrlCobro is what gets
                        ' shown.
                        If ctlPT.getCobro(montob, ctlVis.GetID, 0, cobroID, UrlCobro, False, QRpagoInmediato) Then
                            If UrlCobro.Length > 0 Then
                                MsgBox(UrlCobro)
                            End If
                            Call enviarWhatsappPagaTodo(txtPedidoNombre.Text, txtPedidoTelefono.Text, enProduccion, "", QRpagoInmediato)
                        Else
                            MsgBox(UrlCobro)
                        End If
                    Else
                        Dim QRpagoInmediato As String = ""
                        ' When enProduccion is False, the charge uses only the order amount,
                        ' parsed with CDbl.
                        If ctlPT.getCobro(CDbl(txtMontoPedido.Text), ctlVis.GetID, 0, cobroID, UrlCobro, False, QRpagoInmediato) Then
                            If UrlCobro.Length > 0 Then
                                MsgBox(UrlCobro)
                            End If
                            Call enviarWhatsappPagaTodo(txtPedidoNombre.Text, txtPedidoTelefono.Text, enProduccion, "", QRpagoInmediato)
                        Else
                            MsgBox(UrlCobro)
                        End If

                    End If
                Else
                    ' With neither QR nor PagaTodo enabled, a transfer request is sent by WhatsApp
                    ' with the order and delivery amounts. Both amounts go through CDbl, so both
                    ' boxes must hold numbers.
                    Call enviarWhatsappCobroTransferencia(txtPedidoNombre.Text, txtPedidoTelefono.Text, CDbl(txtMontoPedido.Text), CDbl(txtMontoDelivery.Text), "")
                End If
            End If
        End If
    End Sub

End Class
