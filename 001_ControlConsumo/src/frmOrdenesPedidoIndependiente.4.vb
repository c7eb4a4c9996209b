' Keeps the order grid and its totals up to date on an order-entry form. Products are placed
' either into an existing grid row by code or as a new row of tbPedido, which gets price,
' quantity, total, waiter and combo contents. Each addition, and each quantity change from the
' grid, ends by recounting the quantity of product 2 and then recomputing the order total shown in
' txtMontoPedido. The shared flag flagAdicionandoProd is held True while code fills cells, so the
' CellValueChanged handler ignores those writes. CalcularMontoFactura builds an invoice amount
' separately, rounding each line on its own.
Imports ConfigRennelor
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral

Partial Public Class frmOrdenesPedidoIndependiente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills row RowI from the product matching codigo, overwriting whatever product the row held
    ''' before.
    ''' </summary>
    Public Sub AdicionarProdPorCodigoColumnaNueva(codigo As String, RowI As Integer)
        flagAdicionandoProd = True
        ' Reset the cells first, so no value from the row's previous product survives if the
        ' lookup does not set it.
        dgvPedido.Rows(RowI).Cells("Producto").Value = ""
        dgvPedido.Rows(RowI).Cells("ID").Value = 0
        dgvPedido.Rows(RowI).Cells("Impresora").Value = ""
        dgvPedido.Rows(RowI).Cells("ManejarStock").Value = 0
        dgvPedido.Rows(RowI).Cells("ConRecipienteLlevar").Value = False

        dgvPedido.Rows(RowI).Cells("ProductosCombo").Value = ""
        dgvPedido.Rows(RowI).Cells("porKilo").Value = False
        Dim esCombo = False
        Dim esPorkilo = False
        Dim esMesero = False

        dgvPedido.Rows(RowI).Cells("AlmacenID").Value = 0

        ' The lookup receives the row cells and the three local flags, and its return value
        ' becomes the price; esPorkilo, esCombo and esMesero are read after the call to pick the
        ' branches below.
        dgvPedido.Rows(RowI).Cells("Precio").Value = ctlPro.ToReturnProductosPriceImpresoraByCodigo(ctlMesa1.GetID, codigo, dgvPedido.Rows(RowI).Cells("Producto").Value, dgvPedido.Rows(RowI).Cells("Impresora").Value, dgvPedido.Rows(RowI).Cells("ManejarStock").Value, dgvPedido.Rows(RowI).Cells("ConRecipienteLlevar").Value, esCombo, esPorkilo, esMesero, dgvPedido.Rows(RowI).Cells("AlmacenID").Value)

        dgvPedido.Rows(RowI).Cells("porKilo").Value = esPorkilo

        If Convert.ToString(dgvPedido.Rows(RowI).Cells("Producto").Value).ToUpper = "SOPA" Then
            dgvPedido.Rows(RowI).Cells("ManejarStock").Value = 0
        End If

        dgvPedido.Rows(RowI).Cells("ProductoID").Value = ctlPro.GetProductoID

        ' For a weighed product, quantity is -1 when a scale port is configured and 0 when it is
        ' "N/A"; neither counts in CalcularMontoPedido, which sums only quantities above zero.
        If esPorkilo Then
            If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                dgvPedido.Rows(RowI).Cells("Cantidad").Value = -1
            Else
                dgvPedido.Rows(RowI).Cells("Cantidad").Value = 0
            End If
            dgvPedido.Rows(RowI).Cells("Total").Value = 0


        Else
            ' A zero price gives quantity 0, so the line stays out of the order total until
            ' edited.
            If dgvPedido.Rows(RowI).Cells("Precio").Value = 0 Then
                dgvPedido.Rows(RowI).Cells("Cantidad").Value = 0
            Else
                dgvPedido.Rows(RowI).Cells("Cantidad").Value = 1
            End If
            ' Mode 1 rounds to the nearest half unit, e.g. 3 × 2.35 = 7.05, doubled 14.1,
            ' Math.Round gives 14, halved 7, formatted "7.0"; modes 2 and otherwise pass 0 or 2
            ' digits to toDecimalSIN.
            If gRedonderCentavosGlocal = 1 Then
                dgvPedido.Rows(RowI).Cells("Total").Value = FormatNumber(Math.Round(dgvPedido.Rows(RowI).Cells("Cantidad").Value * dgvPedido.Rows(RowI).Cells("Precio").Value * 2) / 2, 1)
            ElseIf gRedonderCentavosGlocal = 2 Then
                dgvPedido.Rows(RowI).Cells("Total").Value = toDecimalSIN(dgvPedido.Rows(RowI).Cells("Cantidad").Value * dgvPedido.Rows(RowI).Cells("Precio").Value, 0)
            Else
                dgvPedido.Rows(RowI).Cells("Total").Value = toDecimalSIN(dgvPedido.Rows(RowI).Cells("Cantidad").Value * dgvPedido.Rows(RowI).Cells("Precio").Value, 2)
            End If
        End If
        ' If the chosen waiter id is not above zero, MeseroID keeps the value it had, since it is
        ' not reset at the top.
        If esMesero Then
            Dim smesero As New frmSeleccionarMesero
            smesero.ShowDialog()
            If smesero._MeseroID > 0 Then
                dgvPedido.Rows(RowI).Cells("MeseroID").Value = smesero._MeseroID
            End If

        Else
            dgvPedido.Rows(RowI).Cells("MeseroID").Value = ctlMesero1.GetMeseroID
        End If
        If esCombo Then
            Dim ocombo As New frmOpcionesCombo
            ocombo.ini_(ctlPro.GetProductoID, 1, ctlPro.GetTipoProductoID, _TipoEnvio)
            ocombo.ShowDialog()
            If ocombo.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Drops the last character of the combo list, and only when the list is not empty,
                ' since Substring would fail on a length of -1.
                If ocombo._listadoProductos.Length > 0 Then ocombo._listadoProductos = ocombo._listadoProductos.Substring(0, ocombo._listadoProductos.Length - 1)
                dgvPedido.Rows(RowI).Cells("ProductosCombo").Value = ocombo._listadoProductos
            Else
            End If
        Else
            If esPorkilo Then
                dgvPedido.Rows(RowI).Cells("ProductosCombo").Value = ""

            Else
                dgvPedido.Rows(RowI).Cells("ProductosCombo").Value = ""
            End If
        End If

        ' The product-2 quantity is recounted before the total, so the total includes its updated
        ' line.
        CalcularRecipienteLlevar()
        CalcularMontoPedido()
        flagAdicionandoProd = False
    End Sub

    ''' <summary>
    ''' Builds a new tbPedido row named ProdNombre. remove is set True on the plain path and forced
    ''' False when a waiter was chosen; it is left unchanged when a combo dialog is cancelled.
    ''' </summary>
    Public Sub AdicionarProd(ProdNombre As String, ByRef remove As Boolean)
        flagAdicionandoProd = True
        ' NewRow is detached until Rows.Add, so a cancelled combo dialog simply discards the row.
        Dim row As DataRow = tbPedido.NewRow()
        row("Producto") = ProdNombre
        row("ID") = 0
        row("Impresora") = ""
        row("ManejarStock") = 0
        row("ConRecipienteLlevar") = False
        Dim esCombo = False
        Dim esPorkilo = False
        Dim esMesero = False
        row("Precio") = 0
        row("porKilo") = esPorkilo

        If row("Producto").ToString.ToUpper = "SOPA" Then
            row("ManejarStock") = 0
        End If

        row("ProductoID") = ctlPro.GetProductoID

        If esPorkilo Then
            If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                row("Cantidad") = -1
            Else
                row("Cantidad") = 0
            End If
            row("Total") = 0


        Else
            row("Cantidad") = 1
            If gRedonderCentavosGlocal = 1 Then
                row("Total") = FormatNumber(Math.Round(row("Cantidad") * row("Precio") * 2) / 2, 1)
            ElseIf gRedonderCentavosGlocal = 2 Then
                row("Total") = toDecimalSIN(row("Cantidad") * row("Precio"), 0)
            Else
                row("Total") = toDecimalSIN(row("Cantidad") * row("Precio"), 2)
            End If
        End If
        ' Setting remove False here and again after the branches keeps it False even if the
        ' non-combo path set it True.
        If esMesero Then
            remove = False
            Dim smesero As New frmSeleccionarMesero
            smesero.ShowDialog()
            If smesero._MeseroID > 0 Then
                row("MeseroID") = smesero._MeseroID
            End If

        Else
            row("MeseroID") = ctlMesero1.GetMeseroID
        End If
        If esCombo Then
            Dim ocombo As New frmOpcionesCombo
            ocombo.ini_(ctlPro.GetProductoID, 1, ctlPro.GetTipoProductoID, _TipoEnvio)
            ocombo.ShowDialog()
            If ocombo.DialogResult = Windows.Forms.DialogResult.OK Then
                If ocombo._listadoProductos.Length > 0 Then ocombo._listadoProductos = ocombo._listadoProductos.Substring(0, ocombo._listadoProductos.Length - 1)
                row("ProductosCombo") = ocombo._listadoProductos
                tbPedido.Rows.Add(row)
                If Not esCombo Then
                    remove = True
                End If
            Else
            End If
        Else
            If esPorkilo Then
                row("ProductosCombo") = ""
                tbPedido.Rows.Add(row)
            Else
                remove = True
                row("ProductosCombo") = ""
                tbPedido.Rows.Add(row)
            End If
        End If

        If esMesero Then remove = False

        CalcularRecipienteLlevar()
        CalcularMontoPedido()
        flagAdicionandoProd = False
    End Sub
    ''' <summary>
    ''' Does nothing unless ctlVis reports a take-away id. Otherwise it finds the row for product 2
    ''' and sets its quantity to the sum of Cantidad over rows flagged ConRecipienteLlevar.
    ''' </summary>
    Public Sub CalcularRecipienteLlevar()
        If ctlVis.GetParaLlevarID() = 0 Then
            Exit Sub
        End If
        If dgvPedido.RowCount > 0 Then
            Dim ConRecipienteLlevar = False
            Dim c As Integer = 0
            Dim cantRLlevar As Integer = 0
            Dim vaciar As Boolean = False

            ' With gVentaExpressTeclado the last grid row is left out of the scan.
            Dim x = dgvPedido.RowCount - 1
            If ConfigRennelor.configuration.gVentaExpressTeclado Then
                x -= 1
            End If
            ' If several rows hold product 2, cantRLlevar ends at the last of them.
            While c <= x
                If VariableGeneral.NZ(dgvPedido.Rows(c).Cells("ProductoID").Value, 0) = 2 Then
                    ConRecipienteLlevar = True
                    cantRLlevar = c
                End If
                c += 1
            End While
            Dim dv As DataTable = dgvPedido.DataSource

            If ConRecipienteLlevar Then
                ' Compute runs on the whole DataSource table, with NZ turning a DBNull sum (no
                ' flagged rows) into 0; e.g. flagged quantities 2 and 3 give 5. Writing only on a
                ' difference avoids firing CellValueChanged needlessly, and that handler skips
                ' calling back here for product 2, so no loop forms.
                If dgvPedido.Rows(cantRLlevar).Cells("Cantidad").Value <> Integer.Parse(NZ(dv.Compute("SUM([Cantidad])", "ConRecipienteLlevar = TRUE"), 0)) Then
                    dgvPedido.Rows(cantRLlevar).Cells("Cantidad").Value = Integer.Parse(NZ(dv.Compute("SUM([Cantidad])", "ConRecipienteLlevar = TRUE"), 0))
                End If
            Else
                If vaciar Then
                    Dim ctpr = New ctlProductos
                    ctpr.SetProductoID(2)
                    If ctpr.llenarByID Then
                        Dim row As DataRow = tbPedido.NewRow()
                        row("Producto") = ctpr.getNombre
                        row("Cantidad") = Integer.Parse(NZ(dv.Compute("SUM([Cantidad])", "ConRecipienteLlevar = TRUE"), 0))
                        row("Impresora") = ""
                        row("ManejarStock") = 0
                        row("ConRecipienteLlevar") = False

                        row("Precio") = 0
                        row("AlmacenID") = 0
                        row("Sector") = 0
                        Dim resultado As String = ctlPro.ToReturnProductosPriceImpresoraByName1(ctlMesa1.GetID, row("Producto"), row("Precio"), row("Impresora"), row("ManejarStock"), row("ConRecipienteLlevar"), False, False, False, row("AlmacenID"), row("Sector"), 0)

                        row("ProductoID") = ctlPro.GetProductoID
                        tbPedido.Rows.Add(row)
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Sums Total of every grid row with quantity above zero, plus Debe + Pago of each detail row
    ''' with quantity above zero, rounding only the final sum.
    ''' </summary>
    Public Sub CalcularMontoPedido()
        recalculaEl10()
        Dim monto As Double = 0
        If dgvPedido.RowCount > 0 Then
            For i2 As Integer = 0 To dgvPedido.RowCount - 1
                If Not IsDBNull(dgvPedido.Rows(i2).Cells("Cantidad").Value) Then
                    If dgvPedido.Rows(i2).Cells("Cantidad").Value > 0 Then
                        monto += NZ(dgvPedido.Rows(i2).Cells("total").Value, 0)
                    End If
                End If

            Next

        End If

        For c As Integer = 0 To dgvDetalle.RowCount - 1
            If dgvDetalle.Rows(c).Cells("Cantidad").Value > 0 Then
                monto += NZ(dgvDetalle.Rows(c).Cells("Debe").Value, 0) + NZ(dgvDetalle.Rows(c).Cells("Pago").Value, 0)
            End If
        Next

        If gRedonderCentavosGlocal = 1 Then
            txtMontoPedido.Text = FormatNumber(Math.Round(monto * 2) / 2, 1)
        ElseIf gRedonderCentavosGlocal = 2 Then
            ' Modes 2 and otherwise show grouped digits with at least one decimal place; mode 1
            ' shows exactly one.
            txtMontoPedido.Text = toDecimalSIN(monto, 0).ToString("###,####,###.#0")
        Else
            txtMontoPedido.Text = toDecimalSIN(monto, 2).ToString("###,####,###.#0")
        End If
    End Sub
    Public Function CalcularMontoFactura() As Double
        Dim monto As Double = 0
        ' As in CalcularRecipienteLlevar, the last grid row is excluded under
        ' gVentaExpressTeclado.
        Dim y2 = dgvPedido.RowCount - 1
        If ConfigRennelor.configuration.gVentaExpressTeclado Then
            y2 -= 1
        End If
        For i As Integer = 0 To y2
            If NZ(dgvPedido.Rows(i).Cells("Cantidad").Value, 0) > 0 Then
                If gRedonderCentavosGlocal = 1 Then
                    monto += FormatNumber(Math.Round(Convert.ToDouble(dgvPedido.Rows(i).Cells("Cantidad").Value * dgvPedido.Rows(i).Cells("Precio").Value) * 2) / 2, 1)
                ElseIf gRedonderCentavosGlocal = 2 Then
                    monto += toDecimalSIN(Convert.ToDouble(dgvPedido.Rows(i).Cells("Cantidad").Value * dgvPedido.Rows(i).Cells("Precio").Value), 0)
                Else
                    monto += toDecimalSIN(Convert.ToDouble(dgvPedido.Rows(i).Cells("Cantidad").Value * dgvPedido.Rows(i).Cells("Precio").Value), 2)
                End If
            End If
        Next
        ' Detail rows count only when the form came from history, unlike CalcularMontoPedido,
        ' which always adds them.
        If _desdeHistorico Then
            For c As Integer = 0 To dgvDetalle.Rows.Count - 1
                If dgvDetalle.Rows(c).Cells("Cantidad").Value > 0 Then
                    If gRedonderCentavosGlocal = 1 Then
                        monto += FormatNumber(Math.Round(Convert.ToDouble(dgvDetalle.Rows(c).Cells("Debe").Value + dgvDetalle.Rows(c).Cells("Pago").Value) * 2) / 2, 1)
                    ElseIf gRedonderCentavosGlocal = 2 Then
                        monto += toDecimalSIN(dgvDetalle.Rows(c).Cells("Debe").Value + dgvDetalle.Rows(c).Cells("Pago").Value, 0)
                    Else
                        monto += toDecimalSIN(dgvDetalle.Rows(c).Cells("Debe").Value + dgvDetalle.Rows(c).Cells("Pago").Value, 2)
                    End If

                End If
            Next
        End If

        Return monto
    End Function

    ''' <summary>
    ''' Header clicks (row -1) are ignored. Errors are shown in a message box rather than
    ''' propagated.
    ''' </summary>
    Private Sub dgvPedido1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedido.CellClick
        Try
            Dim dg As New DataGridView
            dg = sender
            If e.RowIndex = -1 Then
                Exit Sub
            End If
            Dim Col = e.ColumnIndex
            If Col > -1 Then
                Select Case dg.Columns(e.ColumnIndex).Name
                    Case "Mas"
                        dg.Rows(e.RowIndex).Cells("Cantidad").Value = VariableGeneral.NZ((dg.Rows(e.RowIndex).Cells("Cantidad").Value), 0) + 1
                        CalcularRecipienteLlevar()
                        CalcularMontoPedido()
                    Case "Menos"
                        ' Decreases only from a positive quantity. A fractional quantity below 1,
                        ' such as 0.5, is clamped to 0 instead of going negative.
                        If dg.Rows(e.RowIndex).Cells("Cantidad").Value > 0 Then
                            If dg.Rows(e.RowIndex).Cells("Cantidad").Value - 1 < 0 Then
                                dg.Rows(e.RowIndex).Cells("Cantidad").Value = 0
                            Else
                                dg.Rows(e.RowIndex).Cells("Cantidad").Value = VariableGeneral.NZ((dg.Rows(e.RowIndex).Cells("Cantidad").Value), 0) - 1
                            End If
                            CalcularRecipienteLlevar()
                            CalcularMontoPedido()
                        End If
                    Case "ObservacionesButton"
                        Dim oobs As New frmObservacionesPedido
                        oobs.ini_(True)
                        ' The dialog starts from the current note. After it closes, the cell takes
                        ' _Observaciones however the dialog was dismissed.
                        oobs.txtCodigo.Text = VariableGeneral.NZ(dg.Rows(e.RowIndex).Cells("Observaciones").Value, "")
                        oobs.ShowDialog()
                        dg.Rows(e.RowIndex).Cells("Observaciones").Value = oobs._Observaciones
                End Select
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs for dgvPedido despite its name. The flag check makes it ignore writes done by code,
    ''' including its own writes to Total.
    ''' </summary>
    Private Sub dgvDetalle_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedido.CellValueChanged
        If flagAdicionandoProd Then
            Exit Sub
        End If
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        Dim dg As DataGridView = Me.dgvPedido
        Try
            ' These early exits run whatever column changed, so any edit on a row with zero
            ' quantity or zero price sets its Total to 0.
            If NZ(dg.Rows(e.RowIndex).Cells("Cantidad").Value, 0) = 0 Then
                flagAdicionandoProd = True
                dg.Rows(e.RowIndex).Cells("Total").Value = 0
                flagAdicionandoProd = False
                CalcularMontoPedido()
                ' Under this style a zero quantity is reset to 1; that write fires the handler
                ' again, with the flag off, and computes the total.
                If ConfigRennelor.configuration.gStyleBoliches1 = CType(124, ConfigRennelor.configuration.styleBolichesId) Then
                    dg.Rows(e.RowIndex).Cells("Cantidad").Value = 1
                End If
                Exit Sub
            ElseIf NZ(dg.Rows(e.RowIndex).Cells("Precio").Value, 0) = 0 Then
                flagAdicionandoProd = True
                dg.Rows(e.RowIndex).Cells("Total").Value = 0
                flagAdicionandoProd = False
                CalcularMontoPedido()
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        If dg.Columns(e.ColumnIndex).Name = "Cantidad" Or dg.Columns(e.ColumnIndex).Name = "Precio" Then
            If e.RowIndex = -1 Then Exit Sub
            If IsDBNull(dg.Rows(e.RowIndex).Cells("Cantidad").Value) Then
                dg.Rows(e.RowIndex).Cells("Cantidad").Value = 0
            End If
            If dg.Rows(e.RowIndex).Cells("Cantidad").Value = 0 Then
                dg.Rows(e.RowIndex).Cells("Total").Value = 0

            Else
                Dim Total As Double
                If gRedonderCentavosGlocal = 1 Then
                    Total = FormatNumber(Math.Round(Convert.ToDouble(dg.Rows(e.RowIndex).Cells("Cantidad").Value * dg.Rows(e.RowIndex).Cells("Precio").Value) * 2) / 2, 1)
                ElseIf gRedonderCentavosGlocal = 2 Then
                    Total = toDecimalSIN(Convert.ToDouble(dg.Rows(e.RowIndex).Cells("Cantidad").Value * NZ(dg.Rows(e.RowIndex).Cells("Precio").Value, 0)), 0)

                Else
                    Total = toDecimalSIN(Convert.ToDouble(dg.Rows(e.RowIndex).Cells("Cantidad").Value * NZ(dg.Rows(e.RowIndex).Cells("Precio").Value, 0)), 2)
                End If

                ' The rounded line total is rounded once more to two decimals before being stored.
                dg.Rows(e.RowIndex).Cells("Total").Value = Math.Round(Total, 2)

            End If
            ' The product-2 row itself is excluded, since CalcularRecipienteLlevar writes that
            ' row's quantity and would otherwise be re-entered.
            If NZ(dg.Rows(e.RowIndex).Cells("ProductoID").Value, 0) <> 2 Then
                CalcularRecipienteLlevar()
            End If
            If Not configuration.gVentaExpressTeclado Then
                ' Clearing CurrentCell before reassigning it puts the current cell back on the
                ' Cantidad column of the same row.
                Dim Index = dg.CurrentRow.Index
                dg.CurrentCell = Nothing
                dg.CurrentCell = dg.Rows(Index).Cells(Me.dgvPedido.Columns("Cantidad").Index)
            End If

        End If
        dg = Nothing
        ' The total is refreshed after any change that reaches this point, including columns other
        ' than Cantidad and Precio.
        CalcularMontoPedido()
    End Sub

End Class
