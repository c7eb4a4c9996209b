' Builds and clears the order grid: products picked in the product list box, or typed by code into
' a grid row, become rows of tbPedido bound to dgvPedido. Each row is priced, discounted, rounded
' and linked to a waiter or to combo options. The button handlers and enviarOrdenPedido loop over
' the selected list items and call AdicionarProd, which may open modal dialogs for shipping type,
' waiter or combo and reports through its ByRef flag whether the item should leave the list. Each
' add or clear ends with CalcularRecipienteLlevar and CalcularMontoPedido so the totals follow the
' grid. flagAdicionandoProd stays raised while a row is being built and is lowered on each normal
' exit.
Imports System.IO
Imports System.IO.Ports
Imports System.Net.Sockets
Imports ControlConsumoLib.clsFactElecConfig
Imports ControlConsumoLib.clsProductos
Imports ControlConsumoLib.MetodosGenerales
Imports ControlConsumoLib.VariableGeneral
Imports ConfigRennelor.configuration
Imports ControlConsumoLib
Imports System.Linq
Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

    'Instancias de los objetos conexion (ctl) a SQL 

    Public Function getServirEnMesa() As Boolean 'ver si se sirve mesas
        ' Style 483 never serves at table ID 1; this check runs before the list so that it wins.
        If gStyleBoliches1 = 483 And ctlMesa1.GetID = 1 Then
            Return False
        End If
        ' In VB, And binds tighter than Or, so 273 returns False only together with gComidaRapida,
        ' while every other listed style returns False on its own.
        If gStyleBoliches1 = 273 And gComidaRapida Or gStyleBoliches1 = 64 Or gStyleBoliches1 = 156 Or gStyleBoliches1 = 492 Or gStyleBoliches1 = 275 Or gStyleBoliches1 = 268 Or gStyleBoliches1 = 389 Or gStyleBoliches1 = 382 Or gStyleBoliches1 = 222 Or gStyleBoliches1 = 296 Or gStyleBoliches1 = 264 Or gStyleBoliches1 = 488 Or gStyleBoliches1 = 500 Or gStyleBoliches1 = 501 Or gStyleBoliches1 = 519 Or gStyleBoliches1 = 517 Then Return False
        Return True
    End Function
    Private Sub butRemoveAll_Click(sender As System.Object, e As System.EventArgs) Handles butRemoveAll.Click

        ' Nothing is cleared while checkFacturacionHilosopen reports true.
        If checkFacturacionHilosopen() Then Exit Sub
        ' Valida cuántas filas hay en el "carrito" antes de limpiar
        Dim ilgv As Integer = dgvPedido.RowCount

        ' Llama al método volverTodo
        volverTodo()

        ' Si el número de filas era mayor a 0, verifica si se eliminaron todas
        If ilgv > 0 Then
            ' Receives the row count taken before clearing, since volverTodo leaves it at zero or
            ' one.
            verificarSiQuitoTotaLaVenta(ilgv)
        End If
    End Sub

    ''' <summary>
    ''' Empties the order by removing row 0 Rows.Count times (one fewer when gVentaExpressTeclado
    ''' holds), then resets the shipping type so the next AdicionarProd on an empty order asks for
    ''' it again.
    ''' </summary>
    Public Sub volverTodo()

        Dim irr As Integer = dgvPedido.Rows.Count - 1
        ' Leaves one row out of the loop when gVentaExpressTeclado holds.
        If gVentaExpressTeclado() Then
            irr = irr - 1
        End If

        For i As Integer = 0 To irr
            ' Row 0 is always the one removed because each removal shifts the rest up; when only
            ' the new-row placeholder is left, it cannot be removed, so the current cell moves to
            ' its Codigo column instead.
            If dgvPedido.Rows(0).IsNewRow = False Then
                dgvPedido.Rows.RemoveAt(0)
            Else
                dgvPedido.CurrentCell = dgvPedido.Rows(0).Cells(dgvPedido.Columns("Codigo").Index)
            End If

        Next
        ' Reloads the product list for the current category, bringing back items that were removed
        ' from the list when they were added.
        recargarProductos(_categoriaSeleccionada)
        CalcularRecipienteLlevar()
        CalcularMontoPedido()
        ' Clearing _TipoEnvio lets AdicionarProd prompt for a shipping type on the next first
        ' product.
        _TipoEnvio = 0
        lblTipoEnvio.Text = ""


    End Sub

    ''' <summary>
    ''' Adds every selected list item to the order.
    ''' </summary>
    Private Sub butAddOne_Click(sender As System.Object, e As System.EventArgs) Handles butAddOne.Click
        Try

            If checkFacturacionHilosopen() Then Exit Sub
            Dim bandRemove As Boolean = False
            ' Walks backwards so that RemoveAt on an added item does not shift the indexes still
            ' to be visited.
            For ir As Integer = lbProductos.Items.Count - 1 To 0 Step -1
                If lbProductos.GetSelected(ir) = True Then
                    Me.AdicionarProd(lbProductos.GetItemText(lbProductos.Items(ir)), bandRemove)
                    ' Under large-invoice formats or style SP, items always stay in the list even
                    ' if AdicionarProd asked to remove them.
                    If gSoloFacturacionGrande Or gFormatoFacturaGrande Or gStyleBoliches1 = styleBolichesId.SP Then
                        bandRemove = False
                    End If
                    If bandRemove Then
                        lbProductos.Items.RemoveAt(ir)
                    End If
                    ' Reset so the next selected item starts from False.
                    bandRemove = False
                End If
            Next
        Catch ex As Exception
            Dim logMessage As String = $"{DateTime.Now:yyyy-MM-dd HH:mm:ss} - Error en {Reflection.MethodBase.GetCurrentMethod.Name}: {ex.Message} | StackTrace: {ex.StackTrace}"
            ' Appends to error.log in the working directory and then shows the message, so a
            ' failure never stops the form.
            File.AppendAllText("error.log", logMessage & vbCrLf)
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same loop as butAddOne_Click, plus a scroll so the newest row is visible;
    ''' flagAdicionandoProd is lowered at the end even after an error.
    ''' </summary>
    Public Sub enviarOrdenPedido()
        If checkFacturacionHilosopen() Then Exit Sub
        Try
            For ir As Integer = lbProductos.Items.Count - 1 To 0 Step -1
                If lbProductos.GetSelected(ir) = True Then
                    ' Declared inside the loop, so each item starts with False.
                    Dim bandRemove As Boolean = False
                    Me.AdicionarProd(lbProductos.GetItemText(lbProductos.Items(ir)), bandRemove)
                    If gSoloFacturacionGrande Or gFormatoFacturaGrande Or gStyleBoliches1 = styleBolichesId.SP Then
                        bandRemove = False
                    End If
                    If bandRemove Then
                        lbProductos.Items.RemoveAt(ir)
                    End If
                End If
            Next

            If dgvPedido.RowCount > 0 Then
                ' Scrolls to the last row so the item just added is visible.
                dgvPedido.FirstDisplayedScrollingRowIndex = dgvPedido.RowCount - 1
            End If


        Catch ex As Exception
            Dim logMessage As String = $"{DateTime.Now:yyyy-MM-dd HH:mm:ss} - Error en {Reflection.MethodBase.GetCurrentMethod.Name}: {ex.Message} | StackTrace: {ex.StackTrace}"
            File.AppendAllText("error.log", logMessage & vbCrLf)
            MsgBox(ex.Message)
        End Try

        flagAdicionandoProd = False
    End Sub
    ''' <summary>
    ''' Fills an existing grid row from a typed product code rather than adding a row, using the
    ''' same pricing, kilo, waiter and combo steps as AdicionarProd but without discount or
    ''' shipping-type prompts.
    ''' </summary>
    Public Sub AdicionarProdPorCodigoColumnaNueva(codigo As String, RowI As Integer)
        flagAdicionandoProd = True
        ' Defaults are written first so the lookup below starts from known values in each cell.
        dgvPedido.Rows.Item(RowI).Cells("Producto").Value = ""
        dgvPedido.Rows.Item(RowI).Cells("ID").Value = 0
        dgvPedido.Rows.Item(RowI).Cells("Impresora").Value = ""
        dgvPedido.Rows.Item(RowI).Cells("ManejarStock").Value = 0
        dgvPedido.Rows.Item(RowI).Cells("ConRecipienteLlevar").Value = False
        dgvPedido.Rows.Item(RowI).Cells("ProductosCombo").Value = ""
        dgvPedido.Rows.Item(RowI).Cells("porKilo").Value = False
        Dim esCombo As Boolean = False
        Dim porKilo As Boolean = False
        Dim meseros As Boolean = False

        dgvPedido.Rows.Item(RowI).Cells("AlmacenID").Value = 0



        ' Looks up the price by code; the row cells and the esCombo, porKilo and meseros locals
        ' are passed in, and the steps below read them after the call.
        dgvPedido.Rows.Item(RowI).Cells("Precio").Value = ctlPro.
            ToReturnProductosPriceImpresoraByCodigo(ctlMesa1.GetID, codigo, dgvPedido.Rows.Item(RowI).Cells("Producto").Value, dgvPedido.Rows.Item(RowI).Cells("Impresora").Value, dgvPedido.Rows.Item(RowI).Cells("ManejarStock").Value, dgvPedido.Rows.Item(RowI).Cells("ConRecipienteLlevar").Value, esCombo, porKilo, meseros, dgvPedido.Rows.Item(RowI).Cells("AlmacenID").Value)
        dgvPedido.Rows.Item(RowI).Cells("porKilo").Value = porKilo
        ' Rows named SOPA (any case) never manage stock.
        If Convert.ToString(dgvPedido.Rows.Item(RowI).Cells("Producto").Value).ToUpper = "SOPA" Then
            dgvPedido.Rows.Item(RowI).Cells("ManejarStock").Value = 0
        End If
        dgvPedido.Rows.Item(RowI).Cells("ProductoID").Value = ctlPro.GetProductoID

        If porKilo And gManejaComidaKilo Then
            If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                ' Items sold by weight start with quantity -1 when a scale port is set (anything
                ' but N/A), or 0 otherwise, and a total of 0.
                dgvPedido.Rows.Item(RowI).Cells("Cantidad").Value = -1
            Else
                dgvPedido.Rows.Item(RowI).Cells("Cantidad").Value = 0
            End If
            dgvPedido.Rows.Item(RowI).Cells("Total").Value = 0
        Else
            ' A zero price gives quantity 0, so free items do not count.
            If dgvPedido.Rows.Item(RowI).Cells("Precio").Value = 0 Then
                dgvPedido.Rows.Item(RowI).Cells("Cantidad").Value = 0
            Else
                dgvPedido.Rows.Item(RowI).Cells("Cantidad").Value = 1
            End If
            If gRedonderCentavosGlocal = 1 Then
                ' Mode 1 rounds to the nearest 0.5: with a price of 12.3, 24.6 rounds to 25,
                ' giving 12.5; Math.Round uses banker's rounding, so 12.25 gives 24.5, which
                ' rounds to 24, giving 12.0.
                Dim tota As Double = FormatNumber(Math.Round(dgvPedido.Rows.Item(RowI).Cells("Cantidad").Value * dgvPedido.Rows.Item(RowI).Cells("Precio").Value * 2) / 2, 1)
                dgvPedido.Rows.Item(RowI).Cells("Total").Value = tota
            ElseIf gRedonderCentavosGlocal = 2 Then
                dgvPedido.Rows.Item(RowI).Cells("Total").Value = toDecimalSIN(dgvPedido.Rows.Item(RowI).Cells("Cantidad").Value * dgvPedido.Rows.Item(RowI).Cells("Precio").Value, 0)
            Else
                dgvPedido.Rows.Item(RowI).Cells("Total").Value = toDecimalSIN(dgvPedido.Rows.Item(RowI).Cells("Cantidad").Value * dgvPedido.Rows.Item(RowI).Cells("Precio").Value, 2)
            End If

        End If
        If meseros Then
            Dim frmSel As New frmSeleccionarMesero
            frmSel.Owner = Me
            frmSel.ShowDialog()
            Me.Focus()
            ' A waiter is set only when one was chosen; a cancelled dialog leaves the MeseroID
            ' cell untouched.
            If frmSel._MeseroID > 0 Then
                dgvPedido.Rows.Item(RowI).Cells("MeseroID").Value = frmSel._MeseroID
            End If

        Else
            dgvPedido.Rows.Item(RowI).Cells("MeseroID").Value = ctlMesero1.GetMeseroID
        End If
        If esCombo Then
            Dim frmSel As New frmOpcionesCombo

            ' Opens the combo options for this product with quantity 1 and the current shipping
            ' type.
            frmSel.ini_(ctlPro.GetProductoID, 1, ctlPro.GetTipoProductoID, _TipoEnvio)


            frmSel.Owner = Me
            frmSel.ShowDialog()
            Me.Focus()
            If frmSel.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Drops the last character of the combo listing before storing it.
                If frmSel._listadoProductos.Length > 0 Then
                    frmSel._listadoProductos = frmSel._listadoProductos.Substring(0, frmSel._listadoProductos.Length - 1)
                End If
                dgvPedido.Rows.Item(RowI).Cells("ProductosCombo").Value = frmSel._listadoProductos
            End If
        Else
            If porKilo And gManejaComidaKilo Then
                dgvPedido.Rows.Item(RowI).Cells("ProductosCombo").Value = ""
            Else
                dgvPedido.Rows.Item(RowI).Cells("ProductosCombo").Value = ""
            End If
        End If
        If porKilo And gManejaComidaKilo Then
            If gManejaComidaKilo Then
                If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                    ' Sends the single character ChrW(&H5) on PtoSerial, only for weighed items
                    ' when a scale port is configured.
                    PtoSerial.Write("" & ChrW(&H5))
                End If
            End If
        End If

        CalcularRecipienteLlevar()
        CalcularMontoPedido()
        flagAdicionandoProd = False


    End Sub

    ''' <summary>
    ''' Adds one product by name as a new tbPedido row and sets remove to True when the caller
    ''' should take the item out of the product list.
    ''' </summary>
    Public Sub AdicionarProd(ProdNombre As String, ByRef remove As Boolean)
        flagAdicionandoProd = True
        Dim dr As DataRow

        ' The shipping-type prompt appears only for the first product of an empty order, and only
        ' when not serving at a table or under one of the listed styles.
        If dgvPedido.RowCount = 0 And dgvDetalle.RowCount = 0 And (chbEnMesa.Checked = False Or gStyleBoliches1 = 172 Or gStyleBoliches1 = 268 Or gStyleBoliches1 = 389 Or gStyleBoliches1 = 488 Or gStyleBoliches1 = 500 Or gStyleBoliches1 = 501 Or gStyleBoliches1 = 517 Or gStyleBoliches1 = 519) Then


            If _TipoEnvio = 0 Then

                Dim framen As New frmSeleccionarTipoEnvios1
                framen._VisitaID = ctlVis.GetID()
                framen.Owner = Me
                framen.ShowDialog()
                Me.Focus()
                ' Cancelling the shipping-type dialog adds nothing.
                If framen.DialogResult <> Windows.Forms.DialogResult.OK Then
                    flagAdicionandoProd = False
                    Exit Sub
                End If
                _TipoEnvio = framen._TipoEnvioID
                lblTipoEnvio.Text = ctlVis.DevolverTipoEnvioxTipoID(_TipoEnvio)
            End If
        End If
        dr = tbPedido.NewRow
        dr("Producto") = ProdNombre
        dr("ID") = 0
        dr("Impresora") = ""
        dr("ManejarStock") = 0
        dr("ConRecipienteLlevar") = False
        Dim esCombo As Boolean = False
        Dim porKilo As Boolean = False
        Dim meseros As Boolean = False
        dr("Precio") = 0
        dr("AlmacenID") = 0
        dr("Sector") = 0

        Dim codigo As String
        ' The name lookup returns the product code and fills the row's price, printer, stock,
        ' container, warehouse and sector values for the chosen shipping type.
        codigo = ctlPro.ToReturnProductosPriceImpresoraByName1(ctlMesa1.GetID, dr("Producto"), dr("Precio"), dr("Impresora"), dr("ManejarStock"), dr("ConRecipienteLlevar"), esCombo, porKilo, meseros, dr("AlmacenID"), dr("Sector"), _TipoEnvio)

        Dim cuantosceros As Integer = 2
        ' Hotel-sector products keep 5 decimals in price and total; all others keep 2.
        If dr("Sector") = FactSectores.HOTEL Then
            cuantosceros = 5
        End If

        ' An empty code together with ProductoID 0 means the product was not found, so no row is
        ' added.
        If codigo = "" And ctlPro.GetProductoID = 0 Then
            flagAdicionandoProd = False
            Exit Sub
        End If

        Dim descuentoPorcentaje As Double
        Dim subirPrecio As Double
        Dim subirCant As Double
        ctlClie.DevolverDescuento(cboCliente.SelectedValue, descuentoPorcentaje, subirPrecio, subirCant, "")
        ' Turns the client discount percent into a multiplier, for example 10 gives 0.9.
        Dim porcentajeApicar_DescuentoApicarPorAddProduc As Double = 1 - (descuentoPorcentaje / 100)
        ' When the discount also has price and quantity thresholds at table ID 1, the client is
        ' cleared and the multiplier goes back to 1, so the discount is not applied per item.
        If descuentoPorcentaje > 0 And
                    subirPrecio > 0 And
                    subirCant > 0 And ctlMesa1.GetID() = 1 Then
            MsgBox("Este tipo de descuentos se debe aplicar al final de la selección, se limpiara el cliente, escojalo nuevamente al final de ingresar los productos")
            cboCliente.SelectedValue = 0
            porcentajeApicar_DescuentoApicarPorAddProduc = 1

        End If

        If gRedonderCentavosGlocal = 1 Then
            ' PrecioOri keeps the price before discount so combo extras can be added to it later.
            dr("PrecioOri") = dr("Precio")
            dr("Precio") = toDecimalSIN(FormatNumber(Math.Round(dr("Precio") * porcentajeApicar_DescuentoApicarPorAddProduc * 2) / 2, 1), cuantosceros)
        ElseIf gRedonderCentavosGlocal = 2 Then
            dr("PrecioOri") = dr("Precio")
            dr("Precio") = toDecimalSIN(dr("Precio") * porcentajeApicar_DescuentoApicarPorAddProduc, 0)
        Else
            dr("PrecioOri") = dr("Precio")
            dr("Precio") = toDecimalSIN(dr("Precio") * porcentajeApicar_DescuentoApicarPorAddProduc, cuantosceros)
        End If

        If gStyleBoliches1 = 45 Then
            ' Only style 45 stores the product code in the row.
            dr("codigo") = codigo
        End If
        dr("porKilo") = porKilo
        If dr("Producto").ToString.ToUpper = "SOPA" Then
            dr("ManejarStock") = 0
        End If
        dr("ProductoID") = ctlPro.GetProductoID

        If porKilo And gManejaComidaKilo Then
            If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                dr("Cantidad") = -1
            Else
                dr("Cantidad") = 0
            End If
            dr("Total") = 0
        Else
            ' Non-weighed items always start at quantity 1 here, even with a zero price, unlike
            ' the by-code path.
            dr("Cantidad") = 1
            If gRedonderCentavosGlocal = 1 Then
                Dim tota As Double = toDecimalSIN(FormatNumber(Math.Round(dr("Cantidad") * dr("Precio") * 2) / 2, 1), cuantosceros)
                dr("Total") = tota
            ElseIf gRedonderCentavosGlocal = 2 Then
                dr("Total") = toDecimalSIN(dr("Cantidad") * dr("Precio"), 0)
            Else
                dr("Total") = toDecimalSIN(dr("Cantidad") * dr("Precio"), cuantosceros)
            End If

        End If
        If meseros Then
            ' Items that need a waiter stay in the list.
            remove = False
            Dim frmSel As New frmSeleccionarMesero
            frmSel.Owner = Me
            frmSel.ShowDialog()
            Me.Focus()
            If frmSel._MeseroID > 0 Then
                dr("MeseroID") = frmSel._MeseroID
            End If
        Else
            dr("MeseroID") = ctlMesero1.GetMeseroID
        End If
        If esCombo Then
            Dim frmSel As New frmOpcionesCombo
            frmSel.ini_(ctlPro.GetProductoID, 1, ctlPro.GetTipoProductoID, _TipoEnvio)
            frmSel.Owner = Me
            frmSel.ShowDialog()
            Me.Focus()
            If frmSel.DialogResult = Windows.Forms.DialogResult.OK Or frmSel.DialogResult = Windows.Forms.DialogResult.Yes Then
                If frmSel._modificaProductoID > 0 Then
                    ' The combo dialog can swap in another product; the row then takes that
                    ' product's name, price and other values.
                    dr("Producto") = ctlPro.ToReturnProductosPriceImpresoraByID1(ctlMesa1.GetID, frmSel._modificaProductoID, dr("Precio"), dr("Impresora"), dr("ManejarStock"), dr("ConRecipienteLlevar"), esCombo, porKilo, meseros, dr("AlmacenID"), dr("Sector"), _TipoEnvio)
                    dr("ProductoID") = frmSel._modificaProductoID
                End If
                If dr("Sector") = FactSectores.HOTEL Then
                    cuantosceros = 5
                End If

                If frmSel._listadoProductos.Length > 0 Then
                    frmSel._listadoProductos = frmSel._listadoProductos.Substring(0, frmSel._listadoProductos.Length - 1)
                End If
                dr("ProductosCombo") = frmSel._listadoProductos
                If frmSel._modificaPrecioo > 0 Then
                    ' A new combo price replaces the base price, and the dialog's extras are added
                    ' either way: for example, PrecioOri 20 plus extra 5 with a 10 percent
                    ' discount gives 25 times 0.9 = 22.5.
                    dr("PrecioOri") = frmSel._modificaPrecioo + frmSel._precioExtra1
                Else
                    dr("PrecioOri") = dr("PrecioOri") + frmSel._precioExtra1
                End If
                dr("Precio") = Math.Round(dr("PrecioOri") * porcentajeApicar_DescuentoApicarPorAddProduc, cuantosceros)

                If gRedonderCentavosGlocal = 1 Then
                    Dim tota As Double = FormatNumber(Math.Round(dr("Cantidad") * dr("Precio") * 2) / 2, 1)
                    dr("Total") = tota
                ElseIf gRedonderCentavosGlocal = 2 Then
                    dr("Total") = toDecimalSIN(dr("Cantidad") * dr("Precio"), 0)
                Else
                    dr("Total") = toDecimalSIN(dr("Cantidad") * dr("Precio"), cuantosceros)
                End If
                ' A combo row is added only when its dialog returns OK or Yes; otherwise nothing
                ' is added and remove keeps its value.
                tbPedido.Rows.Add(dr)


                ' remove turns True here only if esCombo no longer holds after the swap lookup.
                If Not esCombo Then
                    remove = True
                End If
            End If

        Else
            ' Weighed items are added without setting remove, so they stay in the list.
            If porKilo And gManejaComidaKilo Then
                dr("ProductosCombo") = ""
                tbPedido.Rows.Add(dr)
            Else
                remove = True
                dr("ProductosCombo") = ""
                tbPedido.Rows.Add(dr)
            End If
        End If
        If meseros Then
            remove = False
        End If
        If porKilo And gManejaComidaKilo Then
            If gManejaComidaKilo Then
                If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                    PtoSerial.Write("" & ChrW(&H5))
                End If
            End If
        End If
        ' Marks the new row as unchanged and rebinds the grid to tbPedido.
        tbPedido.AcceptChanges()
        dgvPedido.DataSource = tbPedido
        ' Under style Mesas_Sin_Vuelta, items never leave the list.
        If gStyleBoliches1 = styleBolichesId.Mesas_Sin_Vuelta Then
            remove = False
        End If
        If dgvPedido.RowCount > 0 Then
            dgvPedido.FirstDisplayedScrollingRowIndex = dgvPedido.RowCount - 1
        End If

        CalcularRecipienteLlevar()
        CalcularMontoPedido()
        flagAdicionandoProd = False

    End Sub

End Class
