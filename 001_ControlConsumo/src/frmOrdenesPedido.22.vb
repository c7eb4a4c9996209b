' Partial code of the order-entry form: it applies a client or coupon discount to the order grid,
' runs product autocomplete, picks the client, enters notes on touch screens and deletes account
' lines. Discounts and deletions follow the same pattern: the grid rows are changed first, then
' the form's own recalculation methods (recalculaEl10, CalcularMontoPedido, calcularCambio)
' refresh the totals. The shared visit object ctlVis supplies the current account ID, and ctlDet
' holds the detail line being deleted, set through SetID before each deletion call.
Imports System.IO
Imports System.Web
Imports System.Security.Cryptography
Imports ControlConsumoLib
Imports ConfigRennelor
Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

    ''' <summary>
    ''' A clienteID of zero or more takes the discount from the client record; a negative ID takes
    ''' it from the coupon result in ResultadoQrupones. The result is turned into a price factor,
    ''' saved on the visit and applied to every grid row from its PrecioOri column.
    ''' </summary>
    Public Sub AplicarDescuento(clienteID As Integer)

        ' Skips all work while the form is loading, so no prompts or price changes happen during
        ' setup.
        If _loading Then Return

        Dim descuento, limitedescuento, montodescuento As Double
        Dim mensajeCajero = ""

        If clienteID >= 0 Then
            ctlClie.DevolverDescuento(clienteID, descuento, limitedescuento, montodescuento, mensajeCajero)
        ElseIf clienteID - 1 <> 0 Then 'descuento Qrupones
            If ResultadoQrupones IsNot Nothing Then
                ' Type 1 is a plain percentage. Type 2 sets 100 percent and puts the campaign
                ' amount in both limit and amount, which the formula below turns into a
                ' fixed-amount discount.
                Select Case ResultadoQrupones.TipoCampanaID
                    Case 1 'Descuento Simple
                        descuento = ResultadoQrupones.TipoCampanaDetalle
                        limitedescuento = 0
                        montodescuento = 0
                        mensajeCajero = ""
                    Case 2 'DescuentoXMonto
                        descuento = 100
                        limitedescuento = ResultadoQrupones.TipoCampanaDetalle
                        montodescuento = ResultadoQrupones.TipoCampanaDetalle
                        mensajeCajero = ""
                End Select
            End If
        End If

        ' The cashier message is stored here and shown only after the confirmations below pass.
        _mensajeCajero = mensajeCajero


        Dim DeCta As New ctlDetalleCuenta

        ' Starts from the amount already on the visit's account; the current order amount is added
        ' further down.
        Dim TotalGenJunto As Double = DeCta.ReturnMontoTotalVisita(ctlVis.GetID())
        Dim porcOriginal As Double


        ' If the account already carries a discount, the user must confirm replacing it. Answering
        ' No leaves every price unchanged.
        Dim TieneDescuento As Boolean = DeCta.TieneDescuento(ctlVis.GetID())
        If TieneDescuento Then
            Dim answer = MsgBox("Ya tiene aplicado un descuento, desea cambiarlo?", vbYesNo, " Descuento ")
            If answer = vbYes Then
                'Pass
            Else
                Return
            End If
        End If

        ' With no visit yet, in fast-food mode, the code checks for an existing discount in
        ' another way. The displayed amount is compared with the sum of Cantidad × PrecioOri, and
        ' a lower amount means a discount is already applied.
        If ctlVis.GetID() = 0 Then
            If dgvPedido.RowCount > 0 Then
                If configuration.gComidaRapida Then
                    Dim TotalGenOriPrecios As Double = 0
                    For i = 0 To dgvPedido.RowCount - 1
                        TotalGenOriPrecios += CType(toDecimalSIN(dgvPedido.Rows(i).Cells("Cantidad").Value * CType(toDecimalSIN(NZ(dgvPedido.Rows(i).Cells("PrecioOri").Value, 0), 2), Decimal), 2), Decimal)
                    Next
                    If txtMontoPedido.Text < TotalGenOriPrecios Then
                        Dim answer = MsgBox("Ya tiene un descuento, desea cambiarlo?", vbYesNo, " Descuento ")
                        If answer = vbYes Then
                            'Pass
                        Else
                            Return
                        End If
                    End If
                End If
            End If
        End If

        ' Kept True while the grid prices are rewritten and cleared before the recalculation calls
        ' at the end.
        flagAdicionandoProd = True

        ' Resets every Precio to its original price, rounded as the mode requires: mode 2 rounds
        ' to whole units, every other mode to 2 decimals.
        If dgvPedido.RowCount > 0 Then
            For i = 0 To dgvPedido.RowCount - 1
                If VariableGeneral.gRedonderCentavosGlocal = 1 Then
                    dgvPedido.Rows(i).Cells("Precio").Value = toDecimalSIN(NZ(dgvPedido.Rows(i).Cells("PrecioOri").Value, 0), 2)
                ElseIf VariableGeneral.gRedonderCentavosGlocal = 2 Then
                    dgvPedido.Rows(i).Cells("Precio").Value = toDecimalSIN(NZ(dgvPedido.Rows(i).Cells("PrecioOri").Value, 0), 0)
                Else
                    dgvPedido.Rows(i).Cells("Precio").Value = toDecimalSIN(NZ(dgvPedido.Rows(i).Cells("PrecioOri").Value, 0), 2)
                End If
            Next
        End If


        If _mensajeCajero.Length > 0 Then
            MsgBox(_mensajeCajero)
        End If


        ' The text box value is converted implicitly to Double and added, so TotalGenJunto covers
        ' the account plus the current order.
        TotalGenJunto += txtMontoPedido.Text

        ' A fixed amount becomes an equivalent percentage of the whole total. Example: a type 2
        ' coupon of 50 on a total of 200 gives descuento = 100/100 = 1, MontoDeDescuento = 50,
        ' descuento = 50*100/200 = 25. If the amount exceeds the total, descuento keeps its
        ' earlier value.
        If (limitedescuento > 0) Or (montodescuento > 0) Then
            If montodescuento <= TotalGenJunto Then  'para que no se llegue a bajar el precio por debajo de X
                descuento = descuento / 100
                Dim MontoDeDescuento As Double = montodescuento * descuento

                descuento = (MontoDeDescuento * 100) / TotalGenJunto
            End If

        End If
        ' Converts the percentage to a multiplier: 25 percent becomes 0.75, 0 becomes 1, 100
        ' becomes 0.
        porcOriginal = 1 - (descuento / 100)

        ' The account is updated with the multiplier, not the percentage.
        DeCta.AplicarDescuento(ctlVis.GetID(), porcOriginal)

        If dgvPedido.RowCount > 0 Then
            For i = 0 To dgvPedido.RowCount - 1

                If VariableGeneral.gRedonderCentavosGlocal = 1 Then
                    ' Mode 1 rounds to the nearest half unit. For example, 13 × 0.9 = 11.7, and
                    ' Math.Round(23.4) / 2 = 11.5. Math.Round's default midpoint handling applies
                    ' to exact quarters. FormatNumber uses the regional default decimals before
                    ' the value is stored.
                    Dim Nuevoprecio As Double = dgvPedido.Rows(i).Cells("PrecioOri").Value * porcOriginal
                    Nuevoprecio = FormatNumber(Math.Round(Nuevoprecio * 2) / 2, -1)
                    dgvPedido.Rows(i).Cells("Precio").Value = toDecimalSIN(Nuevoprecio, 2)
                    dgvPedido.Rows(i).Cells("Total").Value = toDecimalSIN(dgvPedido.Rows(i).Cells("Precio").Value * dgvPedido.Rows(i).Cells("Cantidad").Value, 2)
                ElseIf VariableGeneral.gRedonderCentavosGlocal = 2 Then
                    ' Mode 2 keeps whole units for both price and total; the other modes keep 2
                    ' decimals.
                    dgvPedido.Rows(i).Cells("Precio").Value = toDecimalSIN(NZ(dgvPedido.Rows(i).Cells("PrecioOri").Value, 0) * porcOriginal, 0)
                    dgvPedido.Rows(i).Cells("Total").Value = toDecimalSIN(dgvPedido.Rows(i).Cells("Precio").Value * dgvPedido.Rows(i).Cells("Cantidad").Value, 0)
                Else
                    dgvPedido.Rows(i).Cells("Precio").Value = toDecimalSIN(NZ(dgvPedido.Rows(i).Cells("PrecioOri").Value, 0) * porcOriginal, 2)
                    dgvPedido.Rows(i).Cells("Total").Value = toDecimalSIN(dgvPedido.Rows(i).Cells("Precio").Value * dgvPedido.Rows(i).Cells("Cantidad").Value, 2)
                End If

            Next

        End If

        flagAdicionandoProd = False
        ' Runs after all rows hold their new prices and totals, because these recalculations read
        ' the updated grid.
        CalcularRecipienteLlevar()
        recalculaEl10()
        CalcularMontoPedido()

    End Sub

#Region "AutoComplete de 2016"


#End Region

    ''' <summary>
    ''' Opens the expense-entry dialog modally, owned by this form, for a new entry tied to the
    ''' logged-in waiter. Focus returns to this form once it closes.
    ''' </summary>
    Private Sub butGastos_Click(sender As Object, e As EventArgs)

        Dim Gastos As New frmEntGastos

        Gastos.Text = "Insertar Gastos"
        Gastos.CargarDatos(0, 0, Now(), Now(), True, False, 0, False, "", 0, 0, _meseroIDlogged, 0, False, 1, 0)

        Gastos.Owner = Me
        Gastos.ShowDialog()
        Focus()

    End Sub

    ''' <summary>
    ''' Refreshes the autocomplete list on each key release. entro counts the matches and then sets
    ''' the list height.
    ''' </summary>
    Private Sub txtProducto_KeyUp(sender As Object, e As KeyEventArgs) Handles txtProducto.KeyUp

        entro = 0
        Try
            ' In supermarket mode, unless the style is 589, text that starts with a digit gets no
            ' autocomplete list.
            If configuration.gSupermercado Then
                If configuration.gStyleBoliches1 <> 589 Then

                    If txtProducto.Text.ToString.Length >= 1 Then
                        If IsNumeric(txtProducto.Text.ToString.Substring(0, 1)) Then
                            Return
                        End If
                    End If
                End If
            End If

            If e.KeyCode = Keys.Escape Then
                ListBox1.Visible = False
                Return
            End If
            ' Arrow keys move focus into the list and select its first item. With an empty list,
            ' setting the index throws, and the catch below ignores it.
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
                ListBox1.Focus()
                ListBox1.SelectedIndex = 0
                Return
            End If
            ' Navigation and delete keys leave the current list as it is.
            If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Prior Or e.KeyCode = Keys.Next Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then
                Return
            End If
            If txtProducto.Text.Length = 0 Then
                ListBox1.Visible = False
                Return
            End If

            ListBox1.Items.Clear()

            Dim rows() As System.Data.DataRow
            ' Searches tbAutoComplete for the text anywhere in the name or code, sorted by name.
            ' In the name a single quote becomes a backtick; in the code it is doubled, which is
            ' how DataTable filter expressions escape a quote.
            rows = tbAutoComplete.Select("nombre like '%" & txtProducto.Text.Replace("'", "`") & "%' or codigo like '%" & txtProducto.Text.Replace("'", "''") & "%'", "nombre asc")

            For Each filaore As DataRow In rows

                ListBox1.Items.Add(filaore("nombre"))

                entro += 1
            Next

            ' Style 589 never shows the list, although the matches are still loaded into it.
            If entro = 1 Then
                ListBox1.Height = 30
                If configuration.gStyleBoliches1 <> 589 Then
                    ListBox1.Visible = True
                End If
            ElseIf entro > 1 Then
                If configuration.gStyleBoliches1 <> 589 Then
                    ListBox1.Visible = True
                End If
                ' Height is 23 pixels per row plus 6, with at most 20 rows counted. Five matches
                ' give 121 pixels, and 20 or more give 466; a single match uses a fixed 30.
                If entro > 20 Then
                    entro = 20
                End If
                ListBox1.Height = (23 * entro) + 6
            Else
                ListBox1.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ListBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles ListBox1.MouseClick
        selectProducto()
    End Sub

    Private Sub ListBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ListBox1.KeyPress

        Dim myKeyAscii = CShort(Asc(e.KeyChar))
        ' Enter (13) adds the selected product; Escape (27) hides the list and returns to the
        ' search box.
        If myKeyAscii = 13 Then '--Mira a ver si el tecleo es Enter
            selectProducto()
        ElseIf myKeyAscii = 27 Then
            txtProducto.Focus()
            ListBox1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Requires a selected list item, since its text is read directly. The product is added only
    ''' when its name resolves to an ID above zero. Otherwise the list and search text stay as they
    ''' are.
    ''' </summary>
    Public Sub selectProducto()

        Dim prodID As Integer = ctlPro.ToReturnIdbyName(ListBox1.SelectedItem.ToString, Nothing)
        If prodID > 0 Then

            Dim prod As String = ListBox1.SelectedItem.ToString
            Dim fueBuscado As Boolean = False
            AdicionarProd(prod, fueBuscado)

            ' Marks the last Enter as a product selection, then clears the search box and hides
            ' the list to get ready for the next product.
            UltimoEnterFuePoducto = True

            txtProducto.Text = ""
            ListBox1.Visible = False
            txtProducto.Focus()

        End If

    End Sub

    Private Sub SplitContainer1_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        ' The splitter position is saved to user settings only outside loading, so layout changes
        ' made during setup don't overwrite the saved value.
        If cargando Then Return

        My.Settings.SettingSplitterWidth = SplitContainer1.SplitterDistance
        My.Settings.Save()
    End Sub

    Private Sub TabPage1_Click(sender As Object, e As EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs)

        Dim NroOrden = InputBox("introduzca Nro Orden", "Password", "")

        ' A cancelled prompt returns an empty string, which fails IsNumeric and shows the same
        ' message.
        If Not IsNumeric(NroOrden) Then
            MsgBox("No es un nro valido")
            Return
        End If

        _nroOrden = NroOrden

    End Sub

    Private Sub butCliente_MouseDown(sender As Object, e As MouseEventArgs) Handles butCliente.MouseDown

        ' Styles 163, 156 and 492 handle only a right click, using a card swipe or an ID number
        ' typed into a prompt. Any click with these styles ends here without opening the client
        ' dialog.
        If configuration.gStyleBoliches1 = 163 Then

            If e.Button = Windows.Forms.MouseButtons.Right Then
                Dim code As String = InputBox("Pase su tarjeta", "Tarjeta")
                If code.Length > 0 Then
                    Dim objClien As New ctlClientes
                    cboCliente.SelectedValue = objClien.getClienteNombreParaHuellaPorCodigo(code, "", "")
                End If
            End If

            Exit Sub
        End If


        If configuration.gStyleBoliches1 = 156 Or configuration.gStyleBoliches1 = 492 Then

            If e.Button = Windows.Forms.MouseButtons.Right Then
                Dim code As String = InputBox("Ingrese el CI del Cliente", "Cliente")
                If code.Length > 0 Then
                    Dim objClien As New ctlClientes
                    cboCliente.SelectedValue = objClien.getClienteNombreParaHuellaPorCodigo(code, "", "")
                End If
            End If

            Exit Sub
        End If


        ' Every other style opens the client dialog modally for the current visit, with the user
        ' type and logged-in waiter passed in.
        Dim clie As New ctlClientes
        Dim frm As New frmClientesCaja
        frm.ini_(ctlVis.GetID(), _tipoUsuarioID, _meseroIDlogged)
        frm._desdeVentas = True
        frm.Owner = Me
        frm.ShowDialog()
        Focus()

        If frm.DialogResult = Windows.Forms.DialogResult.OK Then
            ' User type 1 gets every client in the combo; other users get only active clients. The
            ' combo is refilled before the selection so the chosen ID is present.
            If _tipoUsuarioID = 1 Then 'admin
                PropiedadesGenerales.RellenarComboBox(cboCliente, clie.DevolverCliente, True, "")
            Else
                PropiedadesGenerales.RellenarComboBox(cboCliente, clie.DevolverClienteActivos, True, "")
            End If
            cboCliente.SelectedValue = frm.ClienteEscogidoID

            ' In pension mode, the remaining quantity of the client's current package is shown, or
            ' a notice that it is used up.
            If configuration.gPensiones Then
                Dim objDetCtaPaquetes As New ctlDetalleCuentas_Paquetes

                Dim objclientes As New ctlClientes

                If objDetCtaPaquetes.ClienteTienePaqueteVigente(cboCliente.SelectedValue) Then
                    If objDetCtaPaquetes.GetCantidadRestante() > 0 Then
                        MsgBox("Le quedan " & objDetCtaPaquetes.GetCantidadRestante & " " & objDetCtaPaquetes.GetProd)
                    Else
                        MsgBox("A este cliente ya se le acabo")
                    End If
                End If
            End If

        Else
            ' On cancel, the combo is refilled with active clients and the visit's responsible
            ' client is reset with responsabilizar(0).
            PropiedadesGenerales.RellenarComboBox(cboCliente, clie.DevolverClienteActivos, True, "")
            ctlVis.responsabilizar(0)
        End If

    End Sub

    Private Sub txtObservaciones_MouseClick(sender As Object, e As MouseEventArgs) Handles txtObservaciones.MouseClick
        ' Only touch setups open the on-screen keypad, with some of its controls hidden. The text
        ' it returns replaces the current notes.
        If My.Settings.SettingEsTouch Then
            Dim frmTec As New frmTecladoNumerico1
            frmTec.GroupBox1.Visible = False
            frmTec.Button11.Visible = False
            frmTec.txtCodigo.Text = ""
            frmTec.Owner = Me
            frmTec.ShowDialog()
            Focus()
            txtObservaciones.Text = frmTec._Observaciones
        End If
    End Sub

    ''' <summary>
    ''' Only clicks on the Borrar column of a data row do anything. Every error is appended with a
    ''' timestamp to error.log in the working directory and then shown.
    ''' </summary>
    Private Sub dgvDetalle_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDetalle.CellContentClick
        Try
            If e.RowIndex = -1 Then Exit Sub

            Dim dgv As New DataGridView
            dgv = sender

            Dim colIndex As Integer = e.ColumnIndex
            If colIndex > -1 Then
                Select Case dgv.Columns(e.ColumnIndex).Name
                    Case "Borrar"
                        ' Rows already marked deleted are ignored, and product ID 1 can never be
                        ' deleted.
                        If CType(dgv.Rows(e.RowIndex).Cells("Borrada").Value, Boolean) Then Exit Sub
                        If dgv.Rows(e.RowIndex).Cells("ProductoID").Value = 1 Then
                            MsgBox("No puede borrar el servicio")
                            Exit Sub
                        End If

                        Dim objFacts As New ctlFacturas
                        Dim tutienefact As Boolean = False
                        ' If the visit has an invoice, the user is warned; No is the default
                        ' button, and choosing it cancels the deletion.
                        Dim nrofact As Integer = objFacts.visitatieneFactura(ctlVis.GetID(), tutienefact, 0)

                        If nrofact > 0 Then
                            Dim ans = MsgBox("Esta cuenta tiene una factura con el nro " & nrofact & ", debe anular esa factura primero si desea hacer cambios en la cuenta" & vbCr & "Si prosigue la factura no le cuadrara, desea seguir bajo su propia responsabilidad?", vbYesNo + vbDefaultButton2, " Borrar ")
                            If ans = vbNo Then
                                Exit Sub
                            End If
                        End If

                        ' Paid lines get their own confirmation and also undo their payments. Both
                        ' branches set ctlDet to the row's ID before Eliminar1, because the later
                        ' calls use that ID.
                        If dgv.Rows(e.RowIndex).Cells("Pago").Value > 0 Then
                            Dim ans = MsgBox("Ya pago... Seguro que quiere borrar?", vbYesNo, " Borrar ")
                            If ans = vbYes Then
                                Dim motivo = InputBox("Porque lo esta borrando?", "Borrando")
                                ctlDet.SetID(dgv.Rows(e.RowIndex).Cells("ID").Value)
                                ctlDet.Eliminar1(dgv.Rows(e.RowIndex).Cells("Cantidad").Value, dgv.Rows(e.RowIndex).Cells("ProductoID").Value, motivo, ctlVis.GetParaLlevarID > 0)
                                Dim objBorr As New ctlBorrados
                                objBorr.SetBorradoID(0)
                                ' The deleted amount is recorded as Debe + Pago before those cells
                                ' are set to zero.
                                objBorr.GuardarBorrados(Now(), dgv.Rows(e.RowIndex).Cells("ID").Value, dgv.Rows(e.RowIndex).Cells("Debe").Value + dgv.Rows(e.RowIndex).Cells("Pago").Value, dgv.Rows(e.RowIndex).Cells("Cantidad").Value, motivo)
                                Borrando(dgv.Rows(e.RowIndex).Cells("Cantidad").Value, dgv.Rows(e.RowIndex).Cells("ProductoID").Value, motivo)

                                Dim objLog As New clsLogg
                                objLog.Insertar("Borrar Pagada", "De " & txtMesa.Text & "/" & ctlVis.GetID() & " " & dgv.Rows(e.RowIndex).Cells("Cantidad").Value & " " & dgv.Rows(e.RowIndex).Cells("Producto").Value & " Motivo: " & motivo, _meseroIDlogged)

                                ' In salon or gym mode, every row with a positive quantity is
                                ' checked for being a package. For each package row, the package
                                ' records are deleted by the detail ID held in ctlDet, which is
                                ' the deleted line's ID.
                                If configuration.gPeluqueria Or configuration.gGimnasio Then
                                    For i = 0 To dgv.RowCount - 1
                                        If dgv.Rows(i).Cells("Cantidad").Value > 0 Then
                                            Dim paquete1, paquete2 As Integer
                                            ctlPro.SetProductoID(Convert.ToInt32(dgv.Rows(i).Cells("ProductoID").Value))
                                            ctlPro.EsPaquete(paquete1, paquete2)
                                            If paquete2 > 0 Or paquete1 > 0 Then
                                                Dim objDetCtaPaquetes As New ctlDetalleCuentas_Paquetes
                                                objDetCtaPaquetes.EliminarDetalleCuentasPaquetesXDetalleCuenta(ctlDet.GetID())
                                            End If
                                        End If
                                    Next
                                End If

                                ' Advance payments and payment records for the detail are undone
                                ' only in the paid branch, keyed on ctlDet's ID.
                                Dim objAnticipos As New ctlAnticipos
                                objAnticipos.DevolverAnticipoPagado(ctlDet.GetID())
                                Dim objPagos As New clsPagos
                                objPagos._DetalleCuentaID = ctlDet.GetID()
                                objPagos.EliminarXDetalleCuentaID1("Borrar Pagada", _meseroIDlogged)

                                ' The grid row is zeroed and flagged deleted without reloading, so
                                ' the row stays visible and a second click is ignored.
                                dgv.Rows(e.RowIndex).Cells("Pago").Value = 0
                                dgv.Rows(e.RowIndex).Cells("Debe").Value = 0
                                dgv.Rows(e.RowIndex).Cells("Borrada").Value = 1
                            End If
                        Else
                            Dim ans = MsgBox("Seguro que quiere borrar?", vbYesNo, " Borrar ")
                            If ans = vbYes Then
                                Dim motivo = InputBox("Porque lo esta borrando?", "Borrando")
                                ctlDet.SetID(dgv.Rows(e.RowIndex).Cells("ID").Value)
                                ctlDet.Eliminar1(dgv.Rows(e.RowIndex).Cells("Cantidad").Value, dgv.Rows(e.RowIndex).Cells("ProductoID").Value, motivo, ctlVis.GetParaLlevarID > 0)
                                Dim objBorr As New ctlBorrados
                                objBorr.SetBorradoID(0)
                                objBorr.GuardarBorrados(Now(), dgv.Rows(e.RowIndex).Cells("ID").Value, dgv.Rows(e.RowIndex).Cells("Debe").Value + dgv.Rows(e.RowIndex).Cells("Pago").Value, dgv.Rows(e.RowIndex).Cells("Cantidad").Value, motivo)
                                Borrando(dgv.Rows(e.RowIndex).Cells("Cantidad").Value, dgv.Rows(e.RowIndex).Cells("ProductoID").Value, motivo)

                                dgv.Rows(e.RowIndex).Cells("Pago").Value = 0
                                dgv.Rows(e.RowIndex).Cells("Debe").Value = 0
                                dgv.Rows(e.RowIndex).Cells("Borrada").Value = 1

                                Dim objLog As New clsLogg
                                objLog.Insertar("Borrar", "De " & txtMesa.Text & "/" & ctlVis.GetID() & " " & dgv.Rows(e.RowIndex).Cells("Cantidad").Value & " " & dgv.Rows(e.RowIndex).Cells("Producto").Value & " Motivo: " & motivo, _meseroIDlogged)

                                If configuration.gPeluqueria Or configuration.gGimnasio Then
                                    For i = 0 To dgv.RowCount - 1
                                        If dgv.Rows(i).Cells("Cantidad").Value > 0 Then
                                            Dim paquete1, paquete2 As Integer
                                            ctlPro.SetProductoID(Convert.ToInt32(dgv.Rows(i).Cells("ProductoID").Value))
                                            ctlPro.EsPaquete(paquete1, paquete2)
                                            If paquete2 > 0 Or paquete1 > 0 Then
                                                Dim objDetCtaPaquetes As New ctlDetalleCuentas_Paquetes
                                                objDetCtaPaquetes.EliminarDetalleCuentasPaquetesXDetalleCuenta(ctlDet.GetID())
                                            End If
                                        End If
                                    Next
                                End If
                            End If


                        End If
                        ' Runs after either branch finishes, including when the user answers No at
                        ' the last confirmation. The early exits above skip it.
                        recalculaEl10()
                        calcularCambio()
                    Case Else


                End Select
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("{0:yyyy-MM-dd HH:mm:ss} - Error en {1}: {2} | StackTrace: {3}", Date.Now, System.Reflection.MethodBase.GetCurrentMethod().Name, ex.Message, ex.StackTrace)
            System.IO.File.AppendAllText("error.log", msg & vbCrLf)
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
