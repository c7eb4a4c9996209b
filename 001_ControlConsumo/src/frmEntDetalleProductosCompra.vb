' Runs a dialog that enters or edits one product line of a purchase: scheduled and actual delivery
' dates, quantity and costs. On save it adjusts the product's stock in the given warehouse and
' stores a recomputed weighted-average cost. CargarDatos must run before the form is shown,
' because it seeds the original product, quantity, unit cost, purchase and warehouse. Guardar uses
' those values to reverse the old stock, and calcularPonderado uses them to back the old line out
' of the average. The text-changed handlers for quantity, net cost, total cost and percentage keep
' _costo, _costoBruto and the cost boxes in step, then re-run calcularPonderado, whose output
' boxes are what Guardar persists; the window title prefix picks the insert or modify path.
Imports System.Net
Imports System.IO

Public Class frmEntDetalleProductosCompra

    ''' <summary>
    ''' Its detail line id is the switch for calcularPonderado: a value above zero means an existing
    ''' line is being edited.
    ''' </summary>
    Private ReadOnly ctlDet As New ControlConsumoLib.ctlDetalleProductosCompra   'Declaracion del control a usar
    ''' <summary>
    ''' Each stock, cost or price call acts on whatever product id was last set with setProductoID,
    ''' so the order of set and call matters.
    ''' </summary>
    Private ReadOnly ctlPro As New ControlConsumoLib.ctlProductos
    ''' <summary>
    ''' Purchase the line belongs to; it is used both for saving and for the duplicate-product check
    ''' on insert.
    ''' </summary>
    Private CompraID As Integer = 0
    ''' <summary>
    ''' Filled with the actual delivery date just before DialogResult is set to OK, so the caller
    ''' can read it after the dialog closes.
    ''' </summary>
    Public _FechaRecepcion As DateTime
    ''' <summary>
    ''' Product that already holds this line's quantity in stock; Guardar removes the old quantity
    ''' from it before adding to the selected product.
    ''' </summary>
    Private ProdIni As Integer = 0
    ''' <summary>
    ''' Unit cost after the percentage deduction, while _costoBruto holds the cost before it; the
    ''' TextChanged handlers rewrite both.
    ''' </summary>
    Private _costo As Double = 0
    Private _costoBruto As Double = 0
    ''' <summary>
    ''' Set by the caller before loading; zero hides the discount group, otherwise Aplicar derives
    ''' the total from it.
    ''' </summary>
    Public _Descuento As Double = 0
    ''' <summary>
    ''' Quantity of this line already counted in stock, used to reverse stock on modify and to strip
    ''' the line from the average.
    ''' </summary>
    Private CantProductoIni As Double = 0
    ''' <summary>
    ''' Unit cost of that counted quantity; calcularPonderado subtracts costoProductoIni *
    ''' CantProductoIni from the stock value.
    ''' </summary>
    Private costoProductoIni As Double = 0
    Private _almacenID As Integer = 0
#Region "Overrides"



    Public Overrides Sub Guardar()

        Try
            ' A line cannot be both received and still scheduled, so this is rejected before
            ' anything is written.
            If FechaEntregaDateTimePicker.Checked And PosibleFechaEntregaDateTimePicker.Checked = True Then
                MsgBox("No puede haber hecho la recepcion y tenerla programada al mismo tiempo.")
                Exit Sub
            End If
            ' Aplicar rewrites txtCostoTotal, whose TextChanged handler recomputes _costo and the
            ' cost boxes before they are saved below.
            Aplicar()
            is_Dirty = False
            ' Substring throws for a title shorter than nine characters; the Catch shows that as a
            ' message.
            If Me.Text.Substring(0, 9) = "Modificar" Then
                'PODRIA SER AQUI cuando modifican el stock del producto desdel dgvdetallecompras?
                ctlDet.GuardarDetalleProductoCompra(PosibleFechaEntregaDateTimePicker.Value, FechaEntregaDateTimePicker.Value, PosibleFechaEntregaDateTimePicker.Checked, FechaEntregaDateTimePicker.Checked, CantidadCuadroDeTexto.Text, _costo, CompraID, cboProductoID.SelectedValue, TxtCostoNeto.Text)

                'modificación 26.03.2020
                ctlPro.setProductoID(ProdIni)
                ' Stock is moved, not just adjusted: with 10 of product A originally and now 12 of
                ' product B, A gets -10 and B gets +12; with the same product the net is +2.
                ctlPro.anhadirStockProducto(CantProductoIni * (-1), _almacenID)
                ' Moving the baseline to the new quantity means a later save reverses what was
                ' just added rather than the old figure.
                CantProductoIni = CantidadCuadroDeTexto.Text
                ctlPro.setProductoID(cboProductoID.SelectedValue)
                ctlPro.anhadirStockProducto(CantidadCuadroDeTexto.Text, _almacenID)
                CantProductoIni = CantidadCuadroDeTexto.Text
                'FIN MODIFICACION
                'luego de insertar o modificar el stock, actualizamos el costo del producto, y sus preparaciones
                ctlPro.modificarCosto(txtNuevocosto.Text)

                ' Both cost updates run after the stock change and act on the product set just
                ' above, so they store the averages calcularPonderado computed for it.
                ctlPro.modificarCostoBruto(txtNuevoCostoBruto.Text)

                ' Spreads the new cost to dependent products and preparations, so it must come
                ' after both cost updates.
                ctlPro.modificarCostoProductosYPreparacionesByProductoNOseUSAmas()

                ' Close does not leave the method, so the price check and DialogResult below still
                ' run.
                Me.Close()

            End If
            If Me.Text.Substring(0, 8) = "Insertar" Then

                'Realizan varias compras del mismo producto en diferente precio.
                If ConfigRennelor.configuration.gStyleBoliches1 <> 174 And ConfigRennelor.configuration.gStyleBoliches1 <> 309 And ctlDet.DevolverCompraExistente(CompraID, cboProductoID.SelectedValue) = 1 Then
                    'ya hizo la compra de ese producto, por favor, condonar la cuenta por pagar y hacerla de neuvo, o editar el producto para la fecha de vencimiento
                    MsgBox("Ya realizo la compra de ese producto, Verifique por favor!")
                    ' Leaves before any write, so neither stock nor cost changes when the product
                    ' is already on this purchase.
                    Exit Sub
                End If

                ' A new line has no quantity counted yet, so the full quantity is added with no
                ' reversal.
                ctlDet.GuardarDetalleProductoCompra(PosibleFechaEntregaDateTimePicker.Value, FechaEntregaDateTimePicker.Value, PosibleFechaEntregaDateTimePicker.Checked, FechaEntregaDateTimePicker.Checked, CantidadCuadroDeTexto.Text, _costo, CompraID, cboProductoID.SelectedValue, TxtCostoNeto.Text)

                ctlPro.setProductoID(cboProductoID.SelectedValue)
                ctlPro.anhadirStockProducto(CantidadCuadroDeTexto.Text, _almacenID)
                CantProductoIni = CantidadCuadroDeTexto.Text
                ctlPro.modificarCosto(txtNuevocosto.Text)

                ctlPro.modificarCostoBruto(txtNuevoCostoBruto.Text)

                ctlPro.modificarCostoProductosYPreparacionesByProductoNOseUSAmas()

                ' Records the saved product as the one holding the stock, matching the modify
                ' path's reversal.
                ProdIni = cboProductoID.SelectedValue
                Me.Close()

            End If
            ' The sale price changes only when a non-empty, non-zero value differs as text from
            ' the loaded unit price, so "10" and "10.00" count as different.
            If txtPrecioActual.Text <> "" And txtPrecioActual.Text <> "0" Then
                If txtProdPrecioUnit.Text <> txtPrecioActual.Text Then
                    ' Applies to the product last set on ctlPro, which is the selected product
                    ' after either save path.
                    ctlPro.modificarPrecio(CDbl(txtPrecioActual.Text))
                End If
            End If
            _FechaRecepcion = Me.FechaEntregaDateTimePicker.Value
            ' Set last, so the caller sees OK only when every earlier step completed without an
            ' exception.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' Any exception, such as a non-numeric quantity in the implicit conversions above, is
            ' reported instead of propagating.
            MsgBox(ex.Message)
        End Try


    End Sub

    Public Sub Aplicar()
        'para colocar el precio al 100% cuando hay descuento
        If txtPrecioOriginal.Text <> "" And txtPrecioOriginal.Text <> "0" Then
            ' Example: original price 200 with _Descuento 10 gives 200 * (1 - 0.1) = 180; the
            ' assignment fires txtCostoTotal_TextChanged, which recomputes the unit cost.
            txtCostoTotal.Text = Me.txtPrecioOriginal.Text * (1 - _Descuento / 100)
        End If
    End Sub
#End Region
#Region "Carga"

    Public Sub CargarDatos(ByVal Pos As Integer, ByVal DetalleProductoCompraID As Integer, ByVal PosibleFechaEntrega As Date, ByVal FechaEntrega As Date, ByVal PosibleFechaEntregaCh As Boolean, ByVal FechaEntregaCh As Boolean, ByVal Cantidad As Double, ByVal CostoUnitario As Double, ByVal CompraID1 As Integer, ByVal ProductoID As Integer, ByVal CostoNeto As Double, ByVal dgvGeneral As DataGridView, ByVal almacenID As Integer)
        ' Every stock movement in Guardar targets this warehouse.
        _almacenID = almacenID
        ctlDet.setDetalleProductoCompraID(DetalleProductoCompraID)
        PosibleFechaEntregaDateTimePicker.Value = PosibleFechaEntrega
        FechaEntregaDateTimePicker.Value = FechaEntrega
        If PosibleFechaEntregaCh = True Then
            PosibleFechaEntregaDateTimePicker.Checked = True
        Else
            PosibleFechaEntregaDateTimePicker.Checked = False
        End If
        If FechaEntregaCh = True Then
            FechaEntregaDateTimePicker.Checked = True
        Else
            FechaEntregaDateTimePicker.Checked = False
        End If
        ' These three values are the baseline that Guardar and calcularPonderado subtract, so they
        ' must reflect what is already in stock.
        CantProductoIni = Cantidad
        ProdIni = ProductoID
        costoProductoIni = CostoUnitario

        CompraID = CompraID1

        ' This fires the quantity handler, which zeroes the cost boxes; the costs are therefore
        ' assigned after it.
        CantidadCuadroDeTexto.Text = Cantidad
        _costo = CostoUnitario

        RellenarComboBox(cboTipoProducto, ctlPro.devolverTiposProductosPorDescripcion1, True, "Todos")
        If ProductoID <> 0 Then
            ' Selecting the value fires the product handler, which loads stock, price and costs
            ' for calcularPonderado.
            cboProductoID.SelectedValue = ProductoID
        Else
            RellenarComboBox(cboProductoID, ctlPro.ToReturnProductosSinPreparacion, False, "")
        End If

        ' An existing line keeps its product; choosing or creating another product is possible
        ' only for a new line.
        If DetalleProductoCompraID > 0 Then
            cboProductoID.Enabled = False
            cboTipoProducto.Enabled = False

            butProductos.Visible = False
            butBuscar.Enabled = False
        End If

        ' This fires the net cost handler, which derives _costo from the percentage. The stored
        ' unit cost and _costo are then reassigned so the saved figure wins.
        TxtCostoNeto.Text = CostoNeto
        txtCostoUnitario.Text = CostoUnitario
        _costo = CostoUnitario

        _costoBruto = CostoNeto
        ' Example: unit cost 2.5 and quantity 4 give 10.
        TxtCostoSF.Text = CostoUnitario * Cantidad
        Dim pc As String = My.Computer.Name

        ' With no discount the group is hidden; with one, the total is locked because Aplicar
        ' computes it.
        If _Descuento = 0 Then
            GroupBox3.Visible = False
        Else
            txtCostoTotal.Enabled = False
        End If

    End Sub

#End Region
#Region "Campos Calculados"

    Private Sub butProductos_Click(sender As System.Object, e As System.EventArgs) Handles butProductos.Click
        Dim f As New frmEntProductos
        f.CargarDatos(0, False)
        f.Text = "Insertar Productos"
        f.ShowDialog()

        ' Reloads the list so a product just created in that dialog can be chosen.
        RellenarComboBox(cboProductoID, ctlPro.ToReturnProductosSinPreparacion, False, "")
    End Sub

    Private Sub ProductoIDComboSYBEMEX_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cboProductoID.SelectedValueChanged
        Try


            ' While the combo is being bound, SelectedValue can be a DataRowView instead of an id,
            ' so those events are ignored.
            If TypeOf Me.cboProductoID.SelectedValue Is DataRowView Then
                Exit Sub
            End If
            If Me.cboProductoID.SelectedValue Is Nothing Then Exit Sub


            If cboProductoID.SelectedValue > 0 Then
                ctlPro.setProductoID(cboProductoID.SelectedValue)
                ' Fills description, stock, price, cost, presentation and gross cost boxes; the
                ' stock and cost boxes are the inputs calcularPonderado reads next.
                ctlPro.devolverDetalleProductos(txtProdDescripcion.Text, txtProdStock.Text, txtProdPrecioUnit.Text, txtcosto.Text, lblPresentacion.Text, txtCostoBruto.Text)
                calcularPonderado()
            Else
                MsgBox("No se encontro ese producto")
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboTipoProducto_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cboTipoProducto.SelectedValueChanged
        If TypeOf Me.cboTipoProducto.SelectedValue Is DataRowView Then
            Exit Sub
        End If
        If Me.cboTipoProducto.SelectedValue Is Nothing Then Exit Sub

        Try


            ' A positive type id filters the product list; 0 lists every product without
            ' preparations.
            If cboTipoProducto.SelectedValue > 0 Then
                ctlPro.SetTipoProductoID(cboTipoProducto.SelectedValue)
                RellenarComboBox(cboProductoID, ctlPro.ToReturnProductosSinPreparacionByTipo(cboTipoProducto.SelectedValue), False, "")
            Else

                ctlPro.SetTipoProductoID(0)
                RellenarComboBox(cboProductoID, ctlPro.ToReturnProductosSinPreparacion, False, "")
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmEntCompras_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        ' Recomputes with the values CargarDatos left, then puts focus on quantity when a product
        ' is already chosen.
        calcularPonderado()
        If cboProductoID.SelectedValue > 0 Then
            CantidadCuadroDeTexto.Focus()
        End If
        LblDescuento.Text = _Descuento & " % de descuento"

        'mostrar solo 0 y 13%
        If ConfigRennelor.configuration.gStyleBoliches1 = 284 Then
            ' For this configuration value the percentage choices are limited to 0 and 13.
            cboPorcentaje.Items.Clear()
            cboPorcentaje.Items.Add(0)
            cboPorcentaje.Items.Add(13)
        End If
    End Sub

    Private Sub CostoUnitarioCuadroDeTexto_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCostoUnitario.TextChanged
        calcularPonderado()
    End Sub

    Private Sub CantidadCuadroDeTexto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CantidadCuadroDeTexto.TextChanged
        ' A new quantity invalidates the costs, so they are reset to 0 for re-entry; each
        ' assignment fires its own handler, which also recomputes.
        txtCostoTotal.Text = "0"
        txtCostoUnitario.Text = "0"
        TxtCostoSF.Text = "0"
        calcularPonderado()
    End Sub
    'Estamos trabajando con el calculo de costo ponderado con varios casos.
    'Si se va a modificar una recepcion, si se va a insertar una recepcion. Esto lo verificamos con el getdetalleproductocompraid > 0 en recepcion.
    'Hay veces que el stock se llega a 0. Que esto signifique que el costo del producto puede cambiar? Porque? Pues se supone que el stock estuvo
    'vendido completamente, entonces el costo promedio debe igualar el ultimo costo de compra.
    'Cuanod el stock es menos del produto, el costo del producto anterior o actual no debe ser cambiado sino multiplicado por el stock y la cantidad a recepcionar.
    Public Sub calcularPonderado()
        ' Edit example: stock 30 includes this line's 10 at cost 5, and the current cost is 6. Old
        ' stock is 20 and the old price is (30*6 - 5*10) / 20 = 6.5. Buying 12 at 7 gives (12*7 +
        ' 20*6.5) / 32 = 6.6875.
        Try


            'MANEJANDO EL COSTO PONDERADO
            'Analisis del costo promedio y costo promedio ponderado
            'Si elegí una recepción para modificar hay que tener en cuenta la cantidad que compré en esa recepción
            If ctlDet.getDetalleProductoCompraID > 0 Then 'si estás modificando su cantidad y costo
                Dim stockViejo As Double
                ' The stock as it was before this line's quantity was received.
                stockViejo = (If(txtProdStock.Text.Length = 0, 0, CDbl(txtProdStock.Text)) - CantProductoIni)

                Dim precioViejo As Double
                Dim precioNuevoBruto As Double
                precioViejo = ((If(txtProdStock.Text.Length = 0, 0, CDbl(txtProdStock.Text)) * If(txtcosto.Text.Length = 0, 0, CDbl(txtcosto.Text))) - (costoProductoIni * CantProductoIni)) / stockViejo
                precioNuevoBruto = ((If(txtProdStock.Text.Length = 0, 0, CDbl(txtProdStock.Text)) * If(txtCostoBruto.Text.Length = 0, 0, CDbl(txtCostoBruto.Text))) - (costoProductoIni * CantProductoIni)) / stockViejo
                'importante (stock - la existencia del producto) * el costo anterior, para evitar division por cero
                If stockViejo = 0 Then
                    ' Double division by zero yields Infinity or NaN rather than throwing, so both
                    ' are zeroed when all the stock came from this line.
                    precioViejo = 0
                    precioNuevoBruto = 0
                End If
                'cantidad actual a ingresar
                Dim cantidadNueva As Double = CDbl(If(CantidadCuadroDeTexto.Text.Length = 0, 0, CantidadCuadroDeTexto.Text))
                'stock nuevo
                Dim stockNuevo As Double = stockViejo + cantidadNueva
                'precio viejo del producto ponderado
                Dim preciopnInfinity As Double = cantidadNueva * _costo + (stockViejo * precioViejo)
                Dim preciopnBruto As Double = cantidadNueva * _costoBruto + (stockViejo * precioNuevoBruto)
                'nuevo precio ponderado
                If stockNuevo = 0 Then
                    ' With no resulting stock there is nothing to average, so the cost is shown as
                    ' 0.
                    txtNuevocosto.Text = "0"
                    txtNuevoCostoBruto.Text = "0"
                Else
                    txtNuevocosto.Text = (preciopnInfinity / stockNuevo).ToString
                    txtNuevoCostoBruto.Text = (preciopnBruto / stockNuevo).ToString
                End If

            Else
                'si estamos comprando por primera vez, pregunto cual es el stock actual
                '0 en compra
                Dim cantidadNueva As Double = CDbl(If(CantidadCuadroDeTexto.Text.Length = 0, 0, CantidadCuadroDeTexto.Text))
                'stock en 0
                Dim stockNuevo As Double = CDbl(If(txtProdStock.Text.Length = 0, 0, CDbl(txtProdStock.Text))) + cantidadNueva
                If txtProdStock.Text.Length = 0 Then txtProdStock.Text = "0"
                Dim preciopnInfinito As Double
                Dim preciopnBruto As Double

                ' With negative stock the old cost is ignored and only the excess is valued.
                ' Example: stock -4 and 10 bought at 8 give 8*6 / 6 = 8. Otherwise stock 20 at 5
                ' plus 10 at 8 gives (80 + 100) / 30 = 6.
                If CDbl(txtProdStock.Text) < 0 Then
                    preciopnInfinito = _costo * (cantidadNueva + CDbl(If(txtProdStock.Text.Length = 0, 0, txtProdStock.Text)))
                    preciopnBruto = _costoBruto * (cantidadNueva + CDbl(If(txtProdStock.Text.Length = 0, 0, txtProdStock.Text)))
                Else
                    preciopnInfinito = cantidadNueva * _costo + CDbl(If(txtProdStock.Text.Length = 0, 0, txtProdStock.Text)) * CDbl(If(txtcosto.Text.Length = 0, 0, txtcosto.Text))
                    preciopnBruto = cantidadNueva * _costoBruto + CDbl(If(txtProdStock.Text.Length = 0, 0, txtProdStock.Text)) * CDbl(If(txtCostoBruto.Text.Length = 0, 0, txtCostoBruto.Text))
                End If

                If stockNuevo = 0 Then
                    txtNuevocosto.Text = "0"
                    txtNuevoCostoBruto.Text = "0"
                Else
                    txtNuevocosto.Text = ((preciopnInfinito) / stockNuevo).ToString
                    txtNuevoCostoBruto.Text = ((preciopnBruto) / stockNuevo).ToString
                End If
                ' Blank or negative costs are treated as 0 so the fallbacks below can detect them.
                If txtcosto.Text.Length = 0 Then txtcosto.Text = "0"
                If txtCostoBruto.Text.Length = 0 Then txtCostoBruto.Text = "0"
                If Single.Parse(txtcosto.Text) < 0 Then txtcosto.Text = "0"
                If Single.Parse(txtCostoBruto.Text) < 0 Then txtCostoBruto.Text = "0"

                If txtcosto.Text = "0" Then
                    ' With no prior cost the new cost is the entered unit cost. The SF total
                    ' becomes the total less the percentage, e.g. 100 with 10 gives 90.
                    txtNuevocosto.Text = txtCostoUnitario.Text
                    Dim porcentaje As Double = CDbl(cboPorcentaje.Text) / 100
                    TxtCostoSF.Text = (If(txtCostoTotal.Text.Length = 0, 0, CDbl(txtCostoTotal.Text))) * (1 - porcentaje)
                End If

                If txtCostoBruto.Text = "0" Then
                    txtNuevoCostoBruto.Text = TxtCostoNeto.Text
                End If
                ' When the general setting turns weighted average off, the entered costs replace
                ' the average entirely.
                If Not ControlConsumoLib.VariableGeneral.getUsaPromedioPonderado() Then
                    txtNuevoCostoBruto.Text = TxtCostoNeto.Text
                    txtNuevocosto.Text = txtCostoUnitario.Text
                End If

            End If

            'FINALIZA COSTO PONDERADO
        Catch ee As Exception
        End Try
    End Sub

    Private Sub CuadroDeTexto1_TextChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub butBuscar_Click(sender As System.Object, e As System.EventArgs) Handles butBuscar.Click
        Dim ventana_producto As New FormBuscarProductos
        ventana_producto._desdeVentas = False
        ventana_producto._SinPreparacion = True
        Dim resul = ventana_producto.ShowDialog()
        If resul = DialogResult.OK Then
            ' Resetting the type first makes the product list hold every product, so the returned
            ' name can be matched.
            cboTipoProducto.SelectedValue = 0
            cboProductoID.Text = ventana_producto.resultadoNombre

        End If

    End Sub

    Private Sub txtCostoTotal_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCostoTotal.TextChanged
        'calcula el costo unitarioa a partir del costo_neto y la cantidad
        Try
            ' The guards skip the division for a blank total or a quantity of "0" or blank.
            If CantidadCuadroDeTexto.Text <> "0" And txtCostoTotal.Text <> "" And CantidadCuadroDeTexto.Text <> "" Then

                ' Example: total 120 and quantity 10 give 12; with percentage 10, _costo becomes
                ' 10.8 and TxtCostoSF 108.
                _costo = Convert.ToDouble(txtCostoTotal.Text) / Convert.ToDouble(CantidadCuadroDeTexto.Text)
                _costoBruto = Convert.ToDouble(txtCostoTotal.Text) / Convert.ToDouble(CantidadCuadroDeTexto.Text)
            End If
            'se pone el costo_neto
            TxtCostoNeto.Text = _costo
            'se evalua si el porcentaje no esta en blanco para hacer la operacion 
            If cboPorcentaje.Text <> "" Then
                If CDbl(cboPorcentaje.Text) > 0 And txtCostoUnitario.Text <> "" Then
                    _costo = CDbl(TxtCostoNeto.Text) - (CDbl(TxtCostoNeto.Text) * (CDbl(cboPorcentaje.Text) / 100))
                End If
            End If
            'Se pone el costo unitario calculado
            txtCostoUnitario.Text = _costo
            'costo_total=costo_unitario*cantidad
            TxtCostoSF.Text = Math.Round(_costo * CDbl(CantidadCuadroDeTexto.Text), 2)
        Catch ex As Exception
            ' A failed conversion resets the net cost, which fires its handler. These handlers
            ' feed each other, and the chain stops once an assignment leaves the text unchanged.
            TxtCostoNeto.Text = "0"
        End Try

    End Sub

    Private Sub ComboSYBEMEX1_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cboPorcentaje.SelectedValueChanged
        Try


            If TypeOf Me.cboProductoID.SelectedValue Is DataRowView Then
                Exit Sub
            End If
            If Me.cboProductoID.SelectedValue Is Nothing Then Exit Sub

            If TxtCostoNeto.Text <> "" And cboPorcentaje.Text <> "" Then
                ' The unit cost is the net cost less the percentage, e.g. 50 with 10 gives 45; the
                ' gross cost stays at the net value.
                txtCostoUnitario.Text = CDbl(TxtCostoNeto.Text) - (CDbl(TxtCostoNeto.Text) * (CDbl(cboPorcentaje.Text) / 100))
                _costo = CDbl(txtCostoUnitario.Text)
                _costoBruto = CDbl(TxtCostoNeto.Text)
                TxtCostoSF.Text = Math.Round(Convert.ToDouble(txtCostoUnitario.Text) * CDbl(CantidadCuadroDeTexto.Text), 2)
            End If
            calcularPonderado()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TxtCostoNeto_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtCostoNeto.TextChanged
        Try


            If TxtCostoNeto.Text <> "" Then
                ' Net and gross unit costs both start from the entered value; the total becomes
                ' net * quantity, rounded to four decimals.
                _costo = Convert.ToDouble(TxtCostoNeto.Text)
                _costoBruto = Convert.ToDouble(TxtCostoNeto.Text)
                txtCostoTotal.Text = Math.Round(Convert.ToDouble(TxtCostoNeto.Text) * Convert.ToDouble(CantidadCuadroDeTexto.Text), 4)
            End If
            If cboPorcentaje.Text <> "" Then
                If CDbl(cboPorcentaje.Text) > 0 And txtCostoUnitario.Text <> "" And TxtCostoNeto.Text <> "" Then
                    _costo = CDbl(TxtCostoNeto.Text) - (CDbl(TxtCostoNeto.Text) * (CDbl(cboPorcentaje.Text) / 100))
                End If
            End If

            txtCostoUnitario.Text = _costo
            TxtCostoSF.Text = Math.Round(_costo * CDbl(CantidadCuadroDeTexto.Text), 2)
        Catch ex As Exception
            ' On any conversion failure the total is reset, and the average is still recomputed
            ' below.
            txtCostoTotal.Text = "0"
        End Try
        calcularPonderado()
    End Sub


#End Region
#Region "WebServicePrecioNuevo"
    ''' <summary>
    ''' Sends the bytes as the body with a matching content length and returns the whole response as
    ''' text; request or response errors propagate to the caller.
    ''' </summary>
    Private Function SendRequest(ByVal uri As Uri, ByVal jsonDataBytes As Byte(), ByVal contentType As String, ByVal method As String) As String

        Dim responseData As String
        Dim hwrequest As WebRequest = WebRequest.Create(uri)
        hwrequest.ContentType = contentType
        hwrequest.Method = method
        hwrequest.ContentLength = jsonDataBytes.Length
        Dim stream As Stream = hwrequest.GetRequestStream()
        stream.Write(jsonDataBytes, 0, jsonDataBytes.Length)
        stream.Close()
        Dim responseStream As Stream = hwrequest.GetResponse().GetResponseStream()
        Dim sr As StreamReader = New StreamReader(responseStream)
        responseData = sr.ReadToEnd()
        sr.Close()
        responseStream.Close()

        Return responseData
    End Function

    'boton para webservice
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Sent as the idusuario field of the request.
        Dim id As Integer = 198
        ' Str first converts the cost text to a number and adds a leading space for positives, so
        ' "12.5" becomes " 12.5".
        Dim JSONString As String = "{" & Chr(34) & "nombreproducto" & Chr(34) & ":" & Chr(34) & cboProductoID.Text & Chr(34) & "," & Chr(34) & "preciocompra" & Chr(34) & ":" & Chr(34) & Str(txtNuevocosto.Text) & Chr(34) & "," & Chr(34) & "idusuario" & Chr(34) & ":" & Chr(34) & id & Chr(34) & "}"
        Dim responseString As String


        Try
            Dim jsonData As Byte() = System.Text.Encoding.UTF8.GetBytes(JSONString)
            responseString = SendRequest(New Uri("http://inventario.example/api/v1/producto/list"), jsonData, "application/json", "POST")
            Dim i As Integer = 5
            ' Shows the third comma-separated piece of the raw response; a shorter response
            ' throws, and the empty Catch swallows that.
            Dim nombres() As String = responseString.Split(",")

            MsgBox(nombres(2))

        Catch ex As Exception
        End Try


    End Sub
#End Region

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Lets the user reapply the discount to the original price on demand, which recomputes the
        ' cost boxes through the total's handler.
        Aplicar()
    End Sub
End Class
