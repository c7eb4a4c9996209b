' Builds and edits the line items of an express order: adding products picked from a list box,
' removing them, and changing quantities or notes directly in the order grid. The add handler
' copies each selected product into `tbPedido` with a price lookup, the client discount and
' rounding applied. Combo products pass through an options dialog first, and by-weight products
' start with a placeholder quantity. Every path that changes lines then calls
' `CalcularRecipienteLlevar` to keep the takeaway-container line (product ID 2) in step, followed
' by `CalcularMontoPedido` to refresh the displayed total. Plain products leave the list box while
' they are on the order and return to it when their line is removed.
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral
Imports ConfigRennelor.configuration

Partial Public Class frmOrdenesPedidoExpress
    Inherits Syncfusion.Windows.Forms.MetroForm


#Region "Boliches"

    Private Sub butRemoveAll_Click(sender As Object, e As EventArgs) Handles butRemoveAll.Click
        volverTodo()
    End Sub
    ''' <summary>
    ''' Removes grid rows once per row counted at the start, each time at the current cell's row
    ''' index, then reloads the product list for `_categoriaSeleccionada` and recomputes the
    ''' container line and the total.
    ''' </summary>
    Public Sub volverTodo()
        Dim cont As Integer = 0
        For cont = dgvPedido.RowCount - 1 To 0 Step -1
            If NZ(dgvPedido.Rows(dgvPedido.CurrentCell.RowIndex).Cells("porKilo").Value, False) = True Or NZ(dgvPedido.Rows(dgvPedido.CurrentCell.RowIndex).Cells("PRoductosCombo").Value.ToString.Length, 0) > 0 Then
            Else
            End If
            dgvPedido.Rows.RemoveAt(dgvPedido.CurrentCell.RowIndex)
        Next
        recargarProductos(_categoriaSeleccionada)
        CalcularRecipienteLlevar()

        CalcularMontoPedido()

        ' Style 107 puts the cursor back in the product text box so the next item can be typed
        ' straight away; the same check ends the add and remove handlers.
        If gStyleBoliches1 = 107 Then txtProducto.Focus()
    End Sub

    Private Sub butAddOne_Click(sender As Object, e As EventArgs) Handles butAddOne.Click
        Try
            Dim cont As Integer = 0
            Dim dr As DataRow

            ' Walks the list backwards so that `RemoveAt(cont)` below does not shift the indexes
            ' of items not yet visited.
            For cont = lbProductos.Items.Count - 1 To 0 Step -1
                If lbProductos.GetSelected(cont) Then
                    dr = tbPedido.NewRow()
                    dr("Producto") = lbProductos.GetItemText(lbProductos.Items(cont))
                    dr("ID") = 0
                    dr("Impresora") = ""
                    dr("ManejarStock") = 0
                    dr("ConRecipienteLlevar") = False
                    dr("Precio") = 0
                    dr("AlmacenID") = 0
                    Dim esCombo As Boolean = False
                    Dim esKilo As Boolean = False
                    dr("Sector") = 0
                    ctlPro.ToReturnProductosPriceImpresoraByName1(txtMesa.Tag, dr("Producto"), dr("Precio"), dr("Impresora"), dr("ManejarStock"), dr("ConRecipienteLlevar"), esCombo, esKilo, False, dr("AlmacenID"), dr("Sector"), _TipoEnvio)
                    dr("porKilo") = esKilo


                    ' The discount is a percentage turned into a multiplier, e.g. a client
                    ' discount of 10 gives `descu` = 0.9, so a price of 50 becomes 45. The price
                    ' is kept to 2 decimals, or 5 for the Boliches sector.
                    Dim descu As Single
                    Dim auxiliar As Integer = 2
                    If dr("Sector") = clsFactElecConfig.FactSectores.Boliches Then auxiliar = 5
                    Dim auxCliente As New ControlConsumoLib.ctlClientes
                    descu = 1 - (auxCliente.DevolverDescuento(cboCliente.SelectedValue) / 100)
                    dr("Precio") = VariableGeneral.toDecimalSIN(dr("Precio") * descu, auxiliar)

                    If dr("Producto").ToString.ToUpper = "SOPA" Then
                        dr("ManejarStock") = 0
                    End If
                    dr("ProductoID") = ctlPro.GetProductoID

                    ' Unit products start at quantity 1. Rounding mode 2 rounds to the nearest
                    ' half unit, e.g. 12.3 → 24.6 doubled → 25 → 12.5 shown with one decimal. Mode
                    ' 1 rounds to whole units, and any other value uses the sector's decimal
                    ' count.
                    If esKilo = False Then
                        dr("Cantidad") = 1
                        If VariableGeneral.gRedonderCentavosGlocal = 2 Then
                            dr("Total") = FormatNumber(Math.Round((dr("Cantidad") * dr("Precio")) * 2) / 2, 1, , , )
                        ElseIf VariableGeneral.gRedonderCentavosGlocal = 1 Then
                            dr("Total") = VariableGeneral.toDecimalSIN(dr("Cantidad") * dr("Precio"), 0)
                        Else
                            dr("Total") = VariableGeneral.toDecimalSIN(dr("Cantidad") * dr("Precio"), auxiliar)
                        End If

                    Else
                        ' By-weight lines get no total yet; the quantity is -1 when a scale port
                        ' is configured and 0 otherwise. Either value keeps the line out of
                        ' `CalcularMontoPedido`, which only sums quantities above 0.
                        If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                            dr("Cantidad") = -1
                        Else
                            dr("Cantidad") = 0
                        End If
                        dr("Total") = 0
                    End If

                    ' A combo line is added only if its options dialog returns OK; cancelling
                    ' drops the row. The last character of the chosen-products text is cut off
                    ' before it is stored.
                    If esCombo Then

                        Dim frmOpcionesCombo As New frmOpcionesCombo
                        frmOpcionesCombo.ini_(ctlPro.GetProductoID, 1, ctlPro.GetTipoProductoID, _TipoEnvio)

                        frmOpcionesCombo.ShowDialog(Me)
                        If frmOpcionesCombo.DialogResult = Windows.Forms.DialogResult.OK Then
                            If frmOpcionesCombo._listadoProductos.Length > 0 Then
                                frmOpcionesCombo._listadoProductos = frmOpcionesCombo._listadoProductos.Substring(0, frmOpcionesCombo._listadoProductos.Length - 1)
                            End If
                            dr("ProductosCombo") = frmOpcionesCombo._listadoProductos
                            ' A positive `_modificaPrecioo` replaces the looked-up price;
                            ' otherwise only the extra charge is added on top. The total is then
                            ' recomputed with the same rounding rules as above.
                            If frmOpcionesCombo._modificaPrecioo > 0 Then
                                dr("Precio") = frmOpcionesCombo._modificaPrecioo + frmOpcionesCombo._precioExtra1
                            Else
                                dr("Precio") += frmOpcionesCombo._precioExtra1
                            End If
                            If VariableGeneral.gRedonderCentavosGlocal = 2 Then
                                dr("Total") = FormatNumber(Math.Round((dr("Cantidad") * dr("Precio")) * 2) / 2, 1, , , )
                            ElseIf VariableGeneral.gRedonderCentavosGlocal = 1 Then
                                dr("Total") = VariableGeneral.toDecimalSIN(dr("Cantidad") * dr("Precio"), 0)
                            Else
                                dr("Total") = VariableGeneral.toDecimalSIN(dr("Cantidad") * dr("Precio"), auxiliar)
                            End If

                            tbPedido.Rows.Add(dr)
                            If esCombo = False Then
                                lbProductos.Items.RemoveAt(cont)
                            End If

                        Else
                        End If
                    Else
                        ' Only plain products leave the list box; by-weight and combo products
                        ' stay there so they can be added more than once.
                        If esKilo Then
                            dr("ProductosCombo") = ""
                            tbPedido.Rows.Add(dr)
                        Else
                            lbProductos.Items.RemoveAt(cont)
                            dr("ProductosCombo") = ""
                            tbPedido.Rows.Add(dr)
                        End If

                    End If
                    ' When by-weight food is enabled and a scale port is set, a single control
                    ' character (ASCII 5) is written to the serial port.
                    If esKilo Then
                        If gManejaComidaKilo Then

                            If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                                PtoSerial.Write(Chr(5))
                            End If

                        End If
                    End If

                End If
            Next
        Catch ex As Exception
            ' Any failure stops the remaining selected items, but the container line and total are
            ' still recomputed below.
            MsgBox(ex.Message)
        End Try
        CalcularRecipienteLlevar()

        CalcularMontoPedido()

        If gStyleBoliches1 = 107 Then txtProducto.Focus()
    End Sub

    ''' <summary>
    ''' Keeps one line for product ID 2 whose quantity equals the sum of quantities on lines flagged
    ''' `ConRecipienteLlevar`, e.g. 2 + 3 flagged units give 5. It does nothing when no takeaway ID
    ''' is configured.
    ''' </summary>
    Public Sub CalcularRecipienteLlevar()
        If ctlVis.GetParaLlevarID = 0 Then Exit Sub
        If dgvPedido.RowCount > 0 Then
            Dim tienePRodRecipientePedido As Boolean = False
            Dim i As Integer = 0
            Dim posicionRecPedido As Integer = 0
            Dim tienRecipiente As Boolean = False
            While i <= dgvPedido.RowCount - 1
                If dgvPedido.Rows(i).Cells("ProductoID").Value = 2 Then
                    tienePRodRecipientePedido = True
                    posicionRecPedido = i
                End If
                If dgvPedido.Rows(i).Cells("ConRecipienteLlevar").Value Then
                    tienRecipiente = True
                End If
                i += 1
            End While
            ' The sums are taken from a copy of `tbPedido`. The container line itself is created
            ' with the flag False, so it never counts toward its own quantity.
            Dim auxTotalPedido As DataTable = tbPedido.Copy
            If tienePRodRecipientePedido Then
                ' The quantity is written only when it differs. Every write fires
                ' `dgvDetalle_CellValueChanged`, which skips this method for product 2 lines.
                If dgvPedido.Rows(posicionRecPedido).Cells("Cantidad").Value <> Integer.Parse(NZ(auxTotalPedido.Compute("SUM([Cantidad])", "ConRecipienteLlevar = TRUE"), 0)) Then
                    dgvPedido.Rows(posicionRecPedido).Cells("Cantidad").Value = Integer.Parse(NZ(auxTotalPedido.Compute("SUM([Cantidad])", "ConRecipienteLlevar = TRUE"), 0))
                End If
            Else
                ' The container line is created only when some flagged line exists; its name is
                ' loaded by ID and its price goes through the same lookup and client discount as
                ' normal lines.
                If tienRecipiente Then
                    Dim auxProducto As New ControlConsumoLib.ctlProductos
                    auxProducto.SetProductoID(2)
                    If auxProducto.llenarByID Then
                        Dim auxDr As DataRow
                        auxDr = tbPedido.NewRow()
                        auxDr("Producto") = auxProducto.getNombre
                        auxDr("Cantidad") = Integer.Parse(NZ(auxTotalPedido.Compute("SUM([Cantidad])", "ConRecipienteLlevar = TRUE"), 0))
                        auxDr("Impresora") = ""
                        auxDr("ManejarStock") = 0
                        auxDr("ConRecipienteLlevar") = False
                        auxDr("Precio") = 0
                        Dim esKilo As Boolean = False
                        auxDr("AlmacenID") = 0
                        auxDr("Sector") = 0


                        ctlPro.ToReturnProductosPriceImpresoraByName1(txtMesa.Tag, auxDr("Producto"), auxDr("Precio"), auxDr("Impresora"), auxDr("ManejarStock"), auxDr("ConRecipienteLlevar"), esKilo, False, False, auxDr("AlmacenID"), auxDr("Sector"), _TipoEnvio)
                        auxDr("ProductoID") = ctlPro.GetProductoID

                        Dim auxiliar As Integer = 2
                        If auxDr("Sector") = clsFactElecConfig.FactSectores.Boliches Then auxiliar = 5
                        Dim auxCliente As New ControlConsumoLib.ctlClientes
                        Dim descu As Single = 1 - (auxCliente.DevolverDescuento(cboCliente.SelectedValue) / 100)
                        auxDr("Precio") = VariableGeneral.toDecimalSIN(auxDr("Precio") * descu, auxiliar)
                        tbPedido.Rows.Add(auxDr)

                    Else
                        MsgBox("Recipiente para llevar esta mal configurado")
                    End If

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the line under the current cell. Plain products go back to the list box, while
    ''' by-weight and combo lines do not. Errors are ignored silently, and the container line and
    ''' total are recomputed either way.
    ''' </summary>
    Private Sub butRemoveOne_Click(sender As Object, e As EventArgs) Handles butRemoveOne.Click
        Try

            If dgvPedido.Rows.Count > 0 Then
                If dgvPedido.Rows(dgvPedido.CurrentCell.RowIndex).Cells("porKilo").Value = True Or NZ(dgvPedido.Rows(dgvPedido.CurrentCell.RowIndex).Cells("ProductosCombo").Value, "").ToString.Length > 0 Then
                Else
                    lbProductos.Items.Add(dgvPedido.Rows(dgvPedido.CurrentCell.RowIndex).Cells("Producto").Value)
                End If
                dgvPedido.Rows.RemoveAt(dgvPedido.CurrentCell.RowIndex)
            End If
        Catch ex As Exception
        End Try
        CalcularRecipienteLlevar()

        CalcularMontoPedido()

        If gStyleBoliches1 = 107 Then txtProducto.Focus()
    End Sub

    ''' <summary>
    ''' Handles the per-row buttons: "Mas" adds one unit, "Menos" subtracts one unit but never below
    ''' 0, and "ObservacionesButton" edits the line's notes in a dialog. Header clicks (row -1) are
    ''' ignored.
    ''' </summary>
    Private Sub dgvPedido1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedido.CellClick
        Try
            Dim _dataG As New DataGridView
            _dataG = CType(sender, DataGridView)

            If e.RowIndex = -1 Then Exit Sub

            Dim i As Integer = e.ColumnIndex

            If i > -1 Then
                Select Case _dataG.Columns(e.ColumnIndex).Name
                    Case "Mas"
                        _dataG.Rows(e.RowIndex).Cells("Cantidad").Value = _dataG.Rows(e.RowIndex).Cells("Cantidad").Value + 1
                        CalcularRecipienteLlevar()
                        CalcularMontoPedido()
                    Case "Menos"

                        ' A quantity of 0 or less is left alone, so the -1 placeholder on a
                        ' by-weight line cannot be changed here.
                        If _dataG.Rows(e.RowIndex).Cells("Cantidad").Value > 0 Then
                            If _dataG.Rows(e.RowIndex).Cells("Cantidad").Value - 1 < 0 Then
                                _dataG.Rows(e.RowIndex).Cells("Cantidad").Value = 0
                            Else
                                _dataG.Rows(e.RowIndex).Cells("Cantidad").Value = _dataG.Rows(e.RowIndex).Cells("Cantidad").Value - 1
                            End If
                            CalcularRecipienteLlevar()
                            CalcularMontoPedido()
                        End If

                    Case "ObservacionesButton"

                        Dim frmObservacionesPedido As New frmObservacionesPedido
                        frmObservacionesPedido.ini_(True)
                        frmObservacionesPedido.txtCodigo.Text = NZ(_dataG.Rows(e.RowIndex).Cells("Observaciones").Value, "")
                        frmObservacionesPedido.ShowDialog(Me)
                        _dataG.Rows(e.RowIndex).Cells("Observaciones").Value = frmObservacionesPedido._Observaciones

                End Select

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes a line's total when its quantity or price changes; an empty quantity is set to 0
    ''' first.
    ''' </summary>
    Private Sub dgvDetalle_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedido.CellValueChanged
        With dgvPedido
            Dim prodPersolo As Boolean
            If .Columns(e.ColumnIndex).Name = "Cantidad" Or .Columns(e.ColumnIndex).Name = "Precio" Then
                If e.RowIndex = -1 Then Exit Sub

                If IsDBNull(.Rows(e.RowIndex).Cells("Cantidad").Value) Then .Rows(e.RowIndex).Cells("Cantidad").Value = 0
                ctlPro.EsProductoPorPeso(.Rows(e.RowIndex).Cells("ProductoID").Value, prodPersolo)
                ' By-weight products over 15 are reset to 0 with a message, and the handler leaves
                ' before any totals are recalculated. Other products over 15 only get a warning
                ' and keep their value.
                If .Rows(e.RowIndex).Cells("Cantidad").Value > 15 And prodPersolo Then
                    .Rows(e.RowIndex).Cells("Cantidad").Value = 0
                    MsgBox("No puede vender mas de 15 kg")
                    Exit Sub
                Else
                    If .Rows(e.RowIndex).Cells("Cantidad").Value = 0 Then
                        .Rows(e.RowIndex).Cells("Total").Value = 0
                    Else
                        If Double.Parse(dgvPedido.Rows(e.RowIndex).Cells("Cantidad").Value) > 15 Then
                            MsgBox("Por favor revise la Cantidad")
                        End If
                        ' The line total here is quantity × price with no discount or rounding
                        ' mode applied.
                        .Rows(e.RowIndex).Cells("Total").Value = Convert.ToDouble(.Rows(e.RowIndex).Cells("Cantidad").Value * .Rows(e.RowIndex).Cells("Precio").Value)
                    End If

                End If
                ' Product 2 lines are skipped because `CalcularRecipienteLlevar` is what sets
                ' their quantity, so calling it again would re-enter this handler.
                If .Rows(e.RowIndex).Cells("ProductoID").Value <> 2 Then CalcularRecipienteLlevar()
                ' The current cell is cleared and then put on the fourth column of the same row,
                ' which moves editing off the cell that was just changed.
                Dim index As Integer = .CurrentRow.Index
                .CurrentCell = Nothing
                .CurrentCell = .Rows(index).Cells(3)
            End If
        End With


        CalcularMontoPedido()
    End Sub


    ''' <summary>
    ''' Sums the Total of every order line with a quantity above 0. While not in a waiting order, it
    ''' adds the Debe of detail rows where both quantity and Debe are positive.
    ''' </summary>
    Public Sub CalcularMontoPedido()
        recalculaEl10()


        Dim mPedido As Double = 0
        If dgvPedido.RowCount > 0 Then
            For i As Integer = 0 To dgvPedido.RowCount - 1
                If Not IsDBNull(dgvPedido.Rows(i).Cells("Cantidad").Value) Then
                    If dgvPedido.Rows(i).Cells("Cantidad").Value > 0 Then
                        mPedido += NZ(dgvPedido.Rows(i).Cells("total").Value, 0)
                    End If
                End If
            Next
        End If

        If Not _pedidoEspera Then
            For i As Integer = 0 To dgvDetalle.RowCount - 1
                If dgvDetalle.Rows(i).Cells("Cantidad").Value > 0 And dgvDetalle.Rows(i).Cells("Debe").Value > 0 Then
                    mPedido += NZ(dgvDetalle.Rows(i).Cells("Debe").Value, 0)
                End If
            Next
        End If

        ' The sum is rounded to one decimal and shown with two, e.g. 123.46 → 123.5 → "123.50".
        txtMontoPedido.Text = Math.Round(mPedido, 1).ToString("##.#0")

        If dgvPedido.Rows.Count > 0 Then
            ' Scrolls the grid to the last line so that newly added items are visible.
            dgvPedido.FirstDisplayedScrollingRowIndex = dgvPedido.Rows.Count - 1
        End If
    End Sub


    ''' <summary>
    ''' Computes an invoice amount from quantity × price per line, each rounded to 2 decimals,
    ''' rather than from the Total column. When `_desdeHistorico` is set it adds Debe + Pago of
    ''' detail rows, and it returns the sum formatted like `CalcularMontoPedido`.
    ''' </summary>
    Public Function CalcularMontoFactura()
        Dim mPedido As Double = 0

        For i As Integer = 0 To dgvPedido.RowCount - 1
            If dgvPedido.Rows(i).Cells("Cantidad").Value > 0 Then
                mPedido += Math.Round(Convert.ToDouble(dgvPedido.Rows(i).Cells("Cantidad").Value * dgvPedido.Rows(i).Cells("Precio").Value), 2)
            End If
        Next

        If _desdeHistorico Then
            For i As Integer = 0 To dgvDetalle.RowCount - 1
                If dgvDetalle.Rows(i).Cells("Cantidad").Value > 0 Then
                    mPedido += Convert.ToDouble(dgvDetalle.Rows(i).Cells("Debe").Value + dgvDetalle.Rows(i).Cells("Pago").Value)
                End If
            Next
        End If

        Return Math.Round(mPedido, 1).ToString("##.#0")
    End Function

#End Region

End Class
