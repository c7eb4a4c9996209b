' Runs a touch-screen kiosk order form: the customer picks dine-in or take-away, taps product
' categories and products to fill an order grid, adjusts quantities, then pays. Product taps go
' through enviarOrdenPedido, which prices each item and adds a row to the tbPedido table bound to
' dgvPedido. Any change to quantity or price recomputes that row's Total, and CalcularMontoPedido
' writes the sum to txtMontoPedido. Payment in pagoAlContadoComidaRapida reads the payment mode
' from the cobro dialog, creates the visit (and a take-away record in one mode), saves each line,
' prints the account or invoice and kitchen tickets, then resets the form through reiniciarCuenta.
' The form-level fields chbEnMesa, _nroOrden, _Desc and the ctlVis visit ID carry state between
' these steps.
Imports ControlConsumoLib

Public Class frmKioskoPedido
    ''' <summary>
    ''' Product lookup object; enviarOrdenPedido reads GetProductoID and GetTipoProductoID from it
    ''' right after the name lookup, so those values belong to the product most recently looked up.
    ''' </summary>
    Private ReadOnly ctlPro As New ctlProductos
    ''' <summary>
    ''' Order lines bound to dgvPedido; Load defines its columns, and later code reads them by name
    ''' through the grid cells.
    ''' </summary>
    Private ReadOnly tbPedido As New DataTable
    Private ReadOnly ctlVis As New ctlVisitas
    Private ReadOnly ctlMesa1 As New ctlMesas
    ''' <summary>
    ''' Price multiplier applied to each new item and checked again when combos are saved; every
    ''' assignment in this form sets it to 1.
    ''' </summary>
    Dim _Desc As Double = 1
    ''' <summary>
    ''' True for dine-in, False for take-away; chosen by Button1/Button2 and used at payment for the
    ''' delivery type and the kitchen ticket label.
    ''' </summary>
    Dim chbEnMesa As Boolean = True
    ''' <summary>
    ''' Order number for the current sale, read from configuration at payment time and reused on
    ''' details, account print and invoice.
    ''' </summary>
    Dim _nroOrden As Integer = 0
    Private ReadOnly ctlDet As New ctlDetalleCuenta
    ''' <summary>
    ''' Fixed user ID passed as the logged waiter on every saved detail line and to the invoicing
    ''' form.
    ''' </summary>
    Private ReadOnly _meseroIDlogged As Integer = 18
    Private ReadOnly _tipoUsuarioID As Integer = 1
    ''' <summary>
    ''' Delivery type passed to the combo options dialog, both when adding and when editing a combo.
    ''' </summary>
    Private ReadOnly _TipoEnvio As Integer = 0
    ''' <summary>
    ''' Last category ID loaded, kept so volverTodo can reload the same product list after a sale.
    ''' </summary>
    Dim _categoriaSeleccionada As String = ""
    ''' <summary>
    ''' Copy of the payment mode chosen in the cobro dialog, passed later to the invoicing form.
    ''' </summary>
    Dim _pagandoConCuenta As Integer
    ''' <summary>
    ''' Public flag cleared at the start of cfacturandoThread.
    ''' </summary>
    Public ImprimiendoFacturahilos As Boolean = False

    ''' <summary>
    ''' Dine-in choice: records the mode and swaps the opening panel for the ordering panel.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        chbEnMesa = True
        GroupBox1.Visible = False
        GroupBox2.Visible = True
    End Sub

    Private Sub ListBox1_MeasureItem(sender As Object, e As System.Windows.Forms.MeasureItemEventArgs) Handles lbProductos.MeasureItem
        ' Height in pixels reported for each product entry when the list box measures its items,
        ' giving touch-sized rows.
        e.ItemHeight = 65

    End Sub

    ''' <summary>
    ''' Take-away choice: same panel swap as Button1, with chbEnMesa False.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        chbEnMesa = False
        GroupBox1.Visible = False
        GroupBox2.Visible = True
    End Sub

    ''' <summary>
    ''' Applies the shared background colour, loads the category grid, builds the order table's
    ''' schema, binds it, and adds the three button columns; must run before any product is added
    ''' because enviarOrdenPedido writes to these columns by name.
    ''' </summary>
    Private Sub frmEscogerTipoPedido_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvPedido.BackgroundColor = PropiedadesGenerales.ColorFondo
        lbProductos.BackColor = PropiedadesGenerales.ColorFondo
        dgvTiposProductos.BackgroundColor = PropiedadesGenerales.ColorFondo
        Dim tbTiposProductos As DataTable
        ' Category rows come with an ID in column 0, which is hidden here and read back in
        ' DataGridView1_CellClick.
        tbTiposProductos = ctlPro.devolverImagenesTiposProductosQtenganProductos1()
        dgvTiposProductos.DataSource = tbTiposProductos
        dgvTiposProductos.ColumnHeadersVisible = False
        dgvTiposProductos.Columns(0).Visible = False

        ' Each column is typed explicitly so the formatting loop at the end can choose a number
        ' format from the value type.
        Dim dtcID As New DataColumn
        dtcID.DataType = System.Type.GetType("System.Int32")
        dtcID.ColumnName = "ID"
        tbPedido.Columns.Add(dtcID)
        dtcID = Nothing

        Dim dtcProductoID As New DataColumn
        dtcProductoID.DataType = System.Type.GetType("System.Int32")
        dtcProductoID.ColumnName = "ProductoID"
        tbPedido.Columns.Add(dtcProductoID)
        dtcProductoID = Nothing

        dtcProductoID = New DataColumn
        dtcProductoID.DataType = System.Type.GetType("System.Double")
        dtcProductoID.ColumnName = "Precio"
        tbPedido.Columns.Add(dtcProductoID)
        dtcProductoID = Nothing

        dtcProductoID = New DataColumn
        dtcProductoID.DataType = System.Type.GetType("System.Double")
        dtcProductoID.ColumnName = "Cantidad"
        tbPedido.Columns.Add(dtcProductoID)
        dtcProductoID = Nothing


        dtcProductoID = New DataColumn
        dtcProductoID.DataType = System.Type.GetType("System.String")
        dtcProductoID.ColumnName = "Producto"
        tbPedido.Columns.Add(dtcProductoID)
        dtcProductoID = Nothing

        dtcProductoID = New DataColumn
        dtcProductoID.DataType = System.Type.GetType("System.String")
        dtcProductoID.ColumnName = "Impresora"
        tbPedido.Columns.Add(dtcProductoID)
        dtcProductoID = Nothing

        dtcProductoID = New DataColumn
        dtcProductoID.DataType = System.Type.GetType("System.Int32")
        dtcProductoID.ColumnName = "ManejarStock"
        tbPedido.Columns.Add(dtcProductoID)
        dtcProductoID = Nothing

        dtcProductoID = New DataColumn
        dtcProductoID.DataType = System.Type.GetType("System.Double")
        dtcProductoID.ColumnName = "Total"
        tbPedido.Columns.Add(dtcProductoID)
        dtcProductoID = Nothing

        dtcProductoID = New DataColumn
        dtcProductoID.DataType = System.Type.GetType("System.String")
        dtcProductoID.ColumnName = "Observaciones"
        tbPedido.Columns.Add(dtcProductoID)
        dtcProductoID = Nothing

        dtcProductoID = New DataColumn
        dtcProductoID.DataType = System.Type.GetType("System.Boolean")
        dtcProductoID.ColumnName = "ConRecipienteLlevar"
        tbPedido.Columns.Add(dtcProductoID)
        dtcProductoID = Nothing

        dtcProductoID = New DataColumn
        dtcProductoID.DataType = System.Type.GetType("System.Boolean")
        dtcProductoID.ColumnName = "porKilo"
        tbPedido.Columns.Add(dtcProductoID)
        dtcProductoID = Nothing

        dtcProductoID = New DataColumn
        dtcProductoID.DataType = System.Type.GetType("System.String")
        dtcProductoID.ColumnName = "ProductosCombo"
        tbPedido.Columns.Add(dtcProductoID)
        dtcProductoID = Nothing

        dtcProductoID = New DataColumn
        dtcProductoID.DataType = System.Type.GetType("System.Int32")
        dtcProductoID.ColumnName = "MeseroID"
        tbPedido.Columns.Add(dtcProductoID)
        dtcProductoID = Nothing

        dtcProductoID = New DataColumn
        dtcProductoID.DataType = System.Type.GetType("System.Int32")
        dtcProductoID.ColumnName = "AlmacenID"
        tbPedido.Columns.Add(dtcProductoID)
        dtcProductoID = Nothing

        dtcProductoID = New DataColumn
        dtcProductoID.DataType = System.Type.GetType("System.Int32")
        dtcProductoID.ColumnName = "Sector"
        tbPedido.Columns.Add(dtcProductoID)
        dtcProductoID = Nothing

        ' Binding generates grid columns in the table's column order, so ID, ProductoID and Precio
        ' become indexes 0, 1 and 2; grid_CellPainting depends on that order.
        dgvPedido.DataSource = tbPedido
        dgvPedido.Columns("AlmacenID").Visible = False
        dgvPedido.Columns("ProductoID").Visible = False
        dgvPedido.Columns("Sector").Visible = False
        dgvPedido.Columns("Precio").ReadOnly = True
        dgvPedido.Columns("Precio").Visible = True
        dgvPedido.Columns("Observaciones").Visible = False
        dgvPedido.Columns("Impresora").Visible = False
        dgvPedido.Columns("ManejarStock").Visible = False
        dgvPedido.Columns("ConRecipienteLlevar").Visible = False
        dgvPedido.Columns("ConRecipienteLlevar").Visible = False
        dgvPedido.Columns("Observaciones").Visible = False
        dgvPedido.Columns("ProductosCombo").Visible = False
        dgvPedido.Columns("porKilo").Visible = False
        dgvPedido.Columns("MeseroID").Visible = False
        dgvPedido.Columns("ProductosCombo").Visible = False
        dgvPedido.Columns("porKilo").Visible = False
        dgvPedido.Columns("MeseroID").Visible = False

        ' Button columns are added after binding and moved to the front with DisplayIndex; their
        ' Index stays after the data columns, which is what the cell-click handler's name lookup
        ' does not care about.
        Dim columnaBoton As New DataGridViewButtonColumn
        columnaBoton.Name = "Mas"
        dgvPedido.Columns.Add(columnaBoton)
        dgvPedido.Columns("Mas").HeaderText = "+"
        dgvPedido.Columns("Mas").Width = 50
        dgvPedido.Columns("Mas").DisplayIndex = 0

        columnaBoton = New DataGridViewButtonColumn
        columnaBoton.Name = "Menos"
        dgvPedido.Columns.Add(columnaBoton)
        dgvPedido.Columns("Menos").HeaderText = "-"
        dgvPedido.Columns("Menos").Width = 50
        dgvPedido.Columns("Menos").DisplayIndex = 1

        dgvPedido.Columns("Cantidad").Width = 30
        dgvPedido.Columns("Cantidad").HeaderText = "Cant."
        dgvPedido.Columns("Precio").Width = 60
        dgvPedido.Columns("Total").Width = 60

        dgvPedido.Columns("ID").Visible = False

        columnaBoton = New DataGridViewButtonColumn
        columnaBoton.Name = "Borrar"
        dgvPedido.Columns.Add(columnaBoton)
        dgvPedido.Columns("Borrar").Width = 60

        ' Autosize is switched on and off again around setting Fill mode, then the widths are
        ' reapplied explicitly.
        With dgvPedido
            .AutoSize = True
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .AutoSize = False
            .Columns("Mas").Width = 50
            .Columns("Menos").Width = 50
            .Columns("Cantidad").Width = 45
            .Columns("Precio").Width = 58
            .Columns("Total").Width = 50
            .Columns("Total").ReadOnly = True
            .Columns("Producto").ReadOnly = True
            .Columns("Borrar").Width = 60

            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .ColumnHeadersHeight = 100
            ' In keyboard mode the grid keeps a new-row placeholder at the bottom; payment and
            ' invoice totals subtract one row to skip it.
            If ConfigToptech.configuration.gVentaExpressTeclado Then
                .AllowUserToAddRows = True
                .SelectionMode = DataGridViewSelectionMode.CellSelect
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            Else : .AllowUserToAddRows = False
            End If
            .RowHeadersVisible = False

            ' Integer columns get thousand separators without decimals and Double/Decimal columns
            ' up to three decimals, e.g. 1234.5 shows as 1,234.5; columns with no value type are
            ' left unformatted.
            For intColumna = 0 To .ColumnCount - 1
                .Columns(intColumna).SortMode = DataGridViewColumnSortMode.NotSortable
                If Not .Columns(intColumna).ValueType Is Nothing Then
                    If .Columns(intColumna).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(intColumna).DefaultCellStyle.Format = "###,###,##0"
                        .Columns(intColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Else
                        If .Columns(intColumna).ValueType.Name = "Double" Or .Columns(intColumna).ValueType.Name = "Decimal" Or .Columns(intColumna).ValueType.Name = "Double" Then
                            .Columns(intColumna).DefaultCellStyle.Format = "###,###,##0.###"
                            .Columns(intColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        End If
                    End If
                End If
            Next
        End With

    End Sub

    Private Sub ListBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles lbProductos.MouseClick
        ' A single click on the product list adds the selected product straight to the order.
        enviarOrdenPedido()
    End Sub

    ''' <summary>
    ''' Adds every selected product in the list as a new order line, then refreshes the displayed
    ''' total.
    ''' </summary>
    Sub enviarOrdenPedido()
        Try
            ' Walks the list from the end so that removing an item does not shift indexes not yet
            ' visited.
            For CONTADOR_PRODUCTO = lbProductos.Items.Count - 1 To 0 Step -1
                If lbProductos.GetSelected(CONTADOR_PRODUCTO) Then
                    Dim dr As DataRow
                    dr = tbPedido.NewRow()
                    ' Defaults are set before the lookup so each field handed to it already holds
                    ' a typed value.
                    dr("ID") = 0
                    dr("Producto") = lbProductos.GetItemText(lbProductos.Items(CONTADOR_PRODUCTO))
                    dr("Cantidad") = 1
                    dr("Impresora") = ""
                    dr("ManejarStock") = 0
                    dr("ConRecipienteLlevar") = False
                    Dim tipoCombo As Boolean = False
                    Dim AdicionalesCocina As Boolean = False
                    Dim sinStock As Boolean = False
                    dr("Precio") = 0
                    dr("AlmacenID") = 0
                    dr("Sector") = 0
                    ' Name lookup by the product text and the table ID; the row fields and the
                    ' three local flags passed here are what the price and branch logic below use
                    ' afterwards.
                    Dim _rpta As String = ctlPro.ToReturnProductosPriceImpresoraByName1(ctlMesa1.GetID, dr("Producto"), dr("Precio"), dr("Impresora"), dr("ManejarStock"), dr("ConRecipienteLlevar"), tipoCombo, AdicionalesCocina, sinStock, dr("AlmacenID"), dr("Sector"), 0)
                    ' Second argument for toDecimalSIN: 5 when the product's sector equals the
                    ' restaurant sector ID, otherwise 2.
                    Dim _sectorTr As Integer = 2
                    If dr("Sector") = clsFactElecConfig.FactSectores.RestauranteID Then
                        _sectorTr = 5
                    End If
                    _Desc = 1
                    dr("Precio") = dr("Precio") * _Desc

                    dr("Total") = VariableGeneral.toDecimalSIN(dr("Cantidad") * dr("Precio"), _sectorTr)

                    ' A product named "SOPA", in any letter case, is forced to not manage stock.
                    If dr("Producto").ToString.ToUpper = "SOPA" Then dr("ManejarStock") = 0
                    dr("ProductoID") = ctlPro.GetProductoID
                    dr("MeseroID") = 0

                    ' Combos open the options dialog; the row is only added when the dialog
                    ' returns OK or Yes, so a cancelled combo adds nothing.
                    If tipoCombo Then
                        Dim frmCombo As New frmOpcionesCombo
                        frmCombo.ini_(ctlPro.GetProductoID, 1, ctlPro.GetTipoProductoID, _TipoEnvio)
                        frmCombo.ShowDialog()

                        If frmCombo.DialogResult = Windows.Forms.DialogResult.OK Or frmCombo.DialogResult = Windows.Forms.DialogResult.Yes Then
                            If frmCombo._listadoProductos.Length > 0 Then
                                ' Drops the last character of the chosen-products list, the
                                ' trailing separator appended per item.
                                frmCombo._listadoProductos = frmCombo._listadoProductos.Substring(0, frmCombo._listadoProductos.Length - 1)
                            End If
                            dr("ProductosCombo") = frmCombo._listadoProductos
                            ' A positive override price replaces the base price, otherwise the
                            ' extra is added to it: base 20 with extra 5 gives 25, override 30
                            ' with extra 5 gives 35.
                            If frmCombo._modificaPrecioo > 0 Then
                                dr("Precio") = frmCombo._modificaPrecioo + frmCombo._precioExtra1
                            Else
                                dr("Precio") += frmCombo._precioExtra1
                            End If
                            dr("Precio") = VariableGeneral.toDecimalSIN(dr("Precio") * _Desc, _sectorTr)
                            dr("Total") = VariableGeneral.toDecimalSIN(dr("Cantidad") * dr("Precio"), _sectorTr)
                            tbPedido.Rows.Add(dr)
                            If Not tipoCombo Then lbProductos.Items.RemoveAt(CONTADOR_PRODUCTO)
                        End If

                    ElseIf AdicionalesCocina = True Then
                        dr("ProductosCombo") = ""
                        tbPedido.Rows.Add(dr)
                    Else
                        dr("ProductosCombo") = ""
                        tbPedido.Rows.Add(dr)

                        dgvPedido.Refresh()
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Runs even after an exception in the loop, so rows added before the failure are still
        ' counted.
        CalcularMontoPedido()
    End Sub

    ''' <summary>
    ''' Sums Total over all grid rows whose Cantidad is non-null and positive and shows it with two
    ''' decimals, e.g. a sum of 12.5 shows as 12.50.
    ''' </summary>
    Sub CalcularMontoPedido()
        Dim Monto As Double = 0
        Dim MontoInicial As Double = 0
        Dim _mensaje As String = ""
        If dgvPedido.RowCount > 0 Then
            For intCont = 0 To dgvPedido.RowCount - 1
                If Not IsDBNull(dgvPedido.Rows(intCont).Cells("Cantidad").Value) Then
                    If dgvPedido.Rows(intCont).Cells("Cantidad").Value > 0 Then
                        ' The lowercase "total" still finds the Total column because grid column
                        ' names are matched without regard to case.
                        Monto += VariableGeneral.NZ(dgvPedido.Rows(intCont).Cells("total").Value, 0)
                    End If
                End If
            Next
        End If
        txtMontoPedido.Text = Monto.ToString("#0.#0")
    End Sub

    ''' <summary>
    ''' Loads the products of the clicked category using the hidden ID in column 0 of the clicked
    ''' row.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTiposProductos.CellClick
        Dim fil As Integer = dgvTiposProductos.CurrentRow.Index

        Dim col As Integer = dgvTiposProductos.CurrentCell.ColumnIndex
        recargarProductos(dgvTiposProductos.Rows(fil).Cells(0).Value)
    End Sub

    ''' <summary>
    ''' Refills the product list with the Nombre of each active product in the category and
    ''' remembers the category; any exception is swallowed, leaving whatever the list held at that
    ''' moment.
    ''' </summary>
    Sub recargarProductos(id As String)
        Try
            _categoriaSeleccionada = id
            Dim dt As DataTable = ctlPro.ToReturnProductosActivosByTipoKiosko(id)
            lbProductos.Items.Clear()
            For intDt = 0 To dt.Rows.Count - 1
                lbProductos.Items.Add(dt.Rows(intDt).Item("Nombre"))
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handles the per-row buttons of the order grid by column name; header clicks (row -1) are
    ''' ignored and exceptions are shown as a message.
    ''' </summary>
    Private Sub dgvPedido1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvPedido.CellClick
        Try
            Dim dgv As New DataGridView
            dgv = CType(sender, DataGridView)
            If e.RowIndex = -1 Then Exit Sub
            Dim colIndex As Integer = e.ColumnIndex
            If colIndex > -1 Then
                Select Case dgv.Columns(e.ColumnIndex).Name
                    Case "Borrar"
                        ' Removing the row also removes it from tbPedido, so the total is
                        ' recomputed right after.
                        dgv.Rows.RemoveAt(e.RowIndex)
                        Call CalcularMontoPedido()
                    Case "Mas"
                        ' A null quantity counts as 0, so the first tap gives 1; the quantity
                        ' change itself triggers dgvDetalle_CellValueChanged, which recomputes
                        ' Total.
                        dgv.Rows(e.RowIndex).Cells("Cantidad").Value = VariableGeneral.NZ(dgv.Rows(e.RowIndex).Cells("Cantidad").Value, 0) + 1
                        Call CalcularMontoPedido()

                    Case "Menos"
                        ' Only decreases a positive quantity and clamps at zero: a quantity of 0.5
                        ' would give -0.5, so it is set to 0 instead.
                        If dgv.Rows(e.RowIndex).Cells("Cantidad").Value > 0 Then
                            If (dgv.Rows(e.RowIndex).Cells("Cantidad").Value - 1) < 0 Then
                                dgv.Rows(e.RowIndex).Cells("Cantidad").Value = 0
                            Else
                                dgv.Rows(e.RowIndex).Cells("Cantidad").Value = dgv.Rows(e.RowIndex).Cells("Cantidad").Value - 1
                            End If
                            Call CalcularMontoPedido()
                        End If
                    Case "Total"
                    Case "ObservacionesButton"
                        ' In the Irish style the observations are edited as free text in a
                        ' dedicated form, pre-filled with the current value.
                        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Irish Then
                            Dim frmIrish As New frmEntObservacionesIrish
                            frmIrish.txtCodigo.Text = VariableGeneral.NZ(dgv.Rows(e.RowIndex).Cells("Observaciones").Value, "")
                            frmIrish.ShowDialog()
                            dgv.Rows(e.RowIndex).Cells("Observaciones").Value = frmIrish.txtCodigo.Text

                        Else
                            If VariableGeneral.NZ(dgv.Rows(e.RowIndex).Cells("ProductosCombo").Value, "") <> "" Then
                                ' Combos with quantity above 1 cannot be re-chosen; after the
                                ' message only the observations are edited and the handler exits.
                                If dgv.Rows(e.RowIndex).Cells("Cantidad").Value > 1 Then
                                    MsgBox("Solo puede modificar combos con cantidad 1")
                                    Dim itemParaCocina As New ctlObservacionesCocina
                                    ' When kitchen observation presets exist the user picks from
                                    ' them, otherwise a free-text form is opened pre-filled with
                                    ' the current observations.
                                    If itemParaCocina.devolverObservaciones.Rows.Count > 0 Then
                                        Dim frmElegir As New frmEntElegirObservaciones
                                        frmElegir.ShowDialog()
                                        dgv.Rows(e.RowIndex).Cells("Observaciones").Value = frmElegir._observaciones
                                    Else
                                        Dim frmObs As New frmObservacionesPedido
                                        frmObs.ini_(True)
                                        frmObs.txtCodigo.Text = VariableGeneral.NZ(dgv.Rows(e.RowIndex).Cells("Observaciones").Value, "")
                                        frmObs.ShowDialog()
                                        dgv.Rows(e.RowIndex).Cells("Observaciones").Value = frmObs._Observaciones
                                    End If

                                    Exit Sub
                                End If
                                ' Loads the product's data to get its type ID for the combo
                                ' dialog.
                                Dim pro As New ctlProductos
                                pro.SetProductoID(dgv.Rows(e.RowIndex).Cells("ProductoID").Value)
                                pro.cargarDatosSinStock(0)
                                Dim frmCombo As New frmOpcionesCombo
                                frmCombo.ini_(dgv.Rows(e.RowIndex).Cells("ProductoID").Value, dgv.Rows(e.RowIndex).Cells("Cantidad").Value, pro.GetTipoProductoID, _TipoEnvio)
                                frmCombo.ShowDialog()
                                ' Only an OK result replaces the combo list and price; any other
                                ' result falls through to editing observations instead.
                                If frmCombo.DialogResult = Windows.Forms.DialogResult.OK Then
                                    If frmCombo._listadoProductos.Length > 0 Then
                                        frmCombo._listadoProductos = frmCombo._listadoProductos.Substring(0, frmCombo._listadoProductos.Length - 1)
                                    End If
                                    dgv.Rows(e.RowIndex).Cells("ProductosCombo").Value = frmCombo._listadoProductos
                                    Dim cPro As New ctlProductos
                                    cPro.SetProductoID(dgv.Rows(e.RowIndex).Cells("ProductoID").Value)
                                    cPro.cargarDatosSinStock(0)
                                    If frmCombo._modificaPrecioo > 0 Then
                                        ' The price is spread over the quantity; at quantity 1,
                                        ' override 30 plus extra 5 gives a price of 35, otherwise
                                        ' base price plus extra.
                                        dgv.Rows(e.RowIndex).Cells("Precio").Value = (frmCombo._modificaPrecioo + frmCombo._precioExtra1) / dgv.Rows(e.RowIndex).Cells("Cantidad").Value
                                    Else
                                        dgv.Rows(e.RowIndex).Cells("Precio").Value = cPro.getPrecio + (frmCombo._precioExtra1 / dgv.Rows(e.RowIndex).Cells("Cantidad").Value)
                                    End If
                                    ' Rounding mode 1 rounds the total to the nearest 0.5: 1 x 7.3
                                    ' gives 14.6 when doubled, 15 after rounding, 7.5 after
                                    ' halving.
                                    If VariableGeneral.gRedonderCentavosGlocal = 1 Then
                                        dgv.Rows(e.RowIndex).Cells("Total").Value = CDbl(FormatNumber((Math.Round(dgv.Rows(e.RowIndex).Cells("Cantidad").Value * dgv.Rows(e.RowIndex).Cells("Precio").Value * 2) / 2), 1))
                                    Else
                                        If VariableGeneral.gRedonderCentavosGlocal = 2 Then
                                            dgv.Rows(e.RowIndex).Cells("Total").Value = VariableGeneral.toDecimalSIN(dgv.Rows(e.RowIndex).Cells("Cantidad").Value * dgv.Rows(e.RowIndex).Cells("Precio").Value, 0)
                                        Else
                                            dgv.Rows(e.RowIndex).Cells("Total").Value = VariableGeneral.toDecimalSIN(dgv.Rows(e.RowIndex).Cells("Cantidad").Value * dgv.Rows(e.RowIndex).Cells("Precio").Value, 2)
                                        End If
                                    End If
                                Else
                                    Dim obsCocina As New ctlObservacionesCocina
                                    If obsCocina.devolverObservaciones.Rows.Count > 0 Then
                                        Dim frmElegir As New frmEntElegirObservaciones
                                        frmElegir.ShowDialog()
                                        dgv.Rows(e.RowIndex).Cells("Observaciones").Value = frmElegir._observaciones
                                    Else
                                        Dim frmObs As New frmObservacionesPedido
                                        frmObs.ini_(True)
                                        frmObs.txtCodigo.Text = VariableGeneral.NZ(dgv.Rows(e.RowIndex).Cells("Observaciones").Value, "")
                                        frmObs.ShowDialog()
                                        dgv.Rows(e.RowIndex).Cells("Observaciones").Value = frmObs._Observaciones
                                    End If

                                End If
                            Else
                                Dim obsCocina As New ctlObservacionesCocina
                                If obsCocina.devolverObservaciones.Rows.Count > 0 Then
                                    Dim frmElegir As New frmEntElegirObservaciones
                                    frmElegir.ShowDialog()
                                    dgv.Rows(e.RowIndex).Cells("Observaciones").Value = frmElegir._observaciones
                                Else
                                    Dim frmObs As New frmObservacionesPedido
                                    frmObs.ini_(True)
                                    frmObs.txtCodigo.Text = VariableGeneral.NZ(dgv.Rows(e.RowIndex).Cells("Observaciones").Value, "")
                                    frmObs.ShowDialog()
                                    dgv.Rows(e.RowIndex).Cells("Observaciones").Value = frmObs._Observaciones
                                End If

                            End If
                        End If
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Over the cell at column index 2, which with the column order built in Load is Precio, the
    ''' normal content is painted and then a 50 by 50 image is drawn centred over it.
    ''' </summary>
    Private Sub grid_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles dgvPedido.CellPainting
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = 2 Then
            ' Pintar el contenido predeterminado de la celda
            e.Paint(e.CellBounds, DataGridViewPaintParts.All)

            ' Calcular la ubicación y dimensiones de la imagen
            Dim imageWidth As Integer = 50 ' Ancho de la imagen
            Dim imageHeight As Integer = 50 ' Alto de la imagen
            ' Centring: in a cell 60 wide the image starts 5 pixels from the left edge, (60 - 50)
            ' / 2.
            Dim imageX As Double = e.CellBounds.Left + (e.CellBounds.Width - imageWidth) / 2
            Dim imageY As Double = e.CellBounds.Top + (e.CellBounds.Height - imageHeight) / 2
            ' Dibujar la imagen en la celda
            e.Graphics.DrawImage(My.Resources._Error, New Rectangle(imageX, imageY, imageWidth, imageHeight))

            ' Indicar que la celda ha sido pintada completamente
            e.Handled = True
        End If
    End Sub

    Private Sub butPagoalcontado_Click(sender As Object, e As EventArgs) Handles butPagoalcontado.Click
        pagoAlContadoComidaRapida()
    End Sub

    ''' <summary>
    ''' Checkout: shows the cobro dialog, then depending on its payment mode saves the visit, detail
    ''' lines, account or invoice print and kitchen tickets, and resets the form.
    ''' </summary>
    Sub pagoAlContadoComidaRapida()
        Dim ctlParaLLevar As ctlParaLLevar
        Dim cfg As ctlConfiguraciones
        Dim visita As clsVisitas

        'Guardamos PedidoID para llevar
        Dim frmCobro As New frmKioskoCobro
        ' The amount comes from the displayed total text, so it reflects the last
        ' CalcularMontoPedido call.
        frmCobro._monto = Double.Parse(txtMontoPedido.Text)
        frmCobro.ShowDialog()

        ' Mode 0 discards the order and resets without saving anything.
        If frmCobro._pagandoConCuenta = 0 Then
            reiniciarCuenta()
        Else
            Dim dias As Integer
            ctlParaLLevar = New ctlParaLLevar
            cfg = New ctlConfiguraciones

            ' The current number is used for this order and the next one is stored straight away,
            ' so two sales read in sequence get consecutive numbers.
            _nroOrden = cfg.devolverNroOrden()
            cfg.GuardarNroOrden(_nroOrden + 1)
            ' Mode 1 first creates a take-away record labelled "Kiosko <number> - <name>" and
            ' links the new visit to it; other non-zero modes save the visit without one.
            If frmCobro._pagandoConCuenta = 1 Then
                ctlParaLLevar.SetParaLlevarID(0)
                ctlParaLLevar.GuardarParaLlevar("Kiosko " & _nroOrden & " - " & frmCobro.txtNombre.Text, frmCobro.txtNombre.Text, frmCobro.txtNit.Text, Now, "0", "", 0, "", 0, 0, "", "")
                ctlVis.SetID(0)
                ctlVis.Save(Now, 0, 0, ctlParaLLevar.GetParaLlevarID, 0, "", 0)
            Else
                ctlVis.SetID(0)
                ctlVis.Save(Now, 0, 0, 0, 0, "", 0)
            End If

            _pagandoConCuenta = frmCobro._pagandoConCuenta
            visita = New clsVisitas
            ' Delivery type 1 for dine-in and 2 for take-away, written to the visit just saved.
            If chbEnMesa Then
                visita._TipoEnvioID = 1
                visita._ID = ctlVis.GetID
                visita.ModificarTipoEnvio()
            Else
                visita._TipoEnvioID = 2
                visita._ID = ctlVis.GetID
                visita.ModificarTipoEnvio()
            End If

            '   Imprimiendo comanda y facturar
            If dgvPedido.Rows.Count = 0 Then
            Else
                Dim MontoInicial As Double = 0
                If dgvPedido.RowCount > 0 Then
                    For intCont = 0 To dgvPedido.RowCount - 1
                        If Not IsDBNull(dgvPedido.Rows(intCont).Cells("Cantidad").Value) Then
                            If dgvPedido.Rows(intCont).Cells("Cantidad").Value > 0 Then
                                MontoInicial += VariableGeneral.NZ(dgvPedido.Rows(intCont).Cells("total").Value, 0)
                            End If
                        End If
                    Next
                End If

                ' Rechecks the grid sum against the displayed total, both rounded to one decimal;
                ' on a mismatch it stops here, after the visit was saved but before any detail
                ' line is written.
                If Math.Round(MontoInicial, 1) <> Math.Round(Convert.ToDouble(txtMontoPedido.Text), 1) Then
                    MsgBox("Verificar los items, los montos no coinciden... " & MontoInicial & " | " & txtMontoPedido.Text)
                    Exit Sub
                End If
                Dim _mensaje As String = ""
                If dgvPedido.RowCount > 0 Then
                    If ConfigToptech.configuration.gComidaRapida Then
                        ' In fast-food mode, a visit without an ID is saved to the selected table,
                        ' table 1 when none is selected, or as take-away; an existing visit only
                        ' has its date updated.
                        If ctlVis.GetID = 0 Then
                            If chbEnMesa Then
                                If ctlMesa1.GetID > 0 Then
                                    ctlVis.Save(Now, ctlMesa1.GetID, 0, 0, 0, "", 0)
                                Else
                                    ctlVis.Save(Now, 1, 0, 0, 0, "", 0)
                                End If

                            Else
                                ctlVis.Save(Now, 0, 0, 1, 0, "", 0)
                            End If
                        Else
                            ctlVis.UpdateFechaVisita()
                        End If
                    End If

                    ' Skips the new-row placeholder that keyboard mode keeps at the bottom of the
                    ' grid.
                    Dim _lastRow As Integer = dgvPedido.RowCount - 1
                    If ConfigToptech.configuration.gVentaExpressTeclado Then _lastRow -= 1

                    Dim _SectorMeSirvoParaMandarAImprimirComandas As Integer = 0

                    For intCont = 0 To _lastRow
                        'Grabando el detalle
                        Dim _productoSinComandera As String = dgvPedido.Rows(intCont).Cells("Producto").Value.Trim
                        ' Only lines with a positive quantity are saved, and lines whose trimmed
                        ' product name is made only of dashes are skipped; an empty name also
                        ' counts as all dashes.
                        If dgvPedido.Rows(intCont).Cells("Cantidad").Value > 0 And Not _productoSinComandera.All(Function(c) c = "-"c) Then
                            ' The grid ID is 0 for new lines, so each line is saved as a new
                            ' detail record.
                            ctlDet.SetID(VariableGeneral.NZ(dgvPedido.Rows(intCont).Cells("ID").Value, 0))
                            Dim _precioRegular As Double

                            ' Si hay Combos, primerizar el producto primero
                            If VariableGeneral.NZ(dgvPedido.Rows(intCont).Cells("ProductosCombo").Value, "").ToString.Length > 0 And _Desc <> 1 Then
                                ' Aplica para cargar la cadena de productos de combos, implementando _Desc para cada uno
                                ' Devolver los precios regulares
                                dgvPedido.Rows(intCont).Cells("Precio").Value = dgvPedido.Rows(intCont).Cells("Precio").Value / _Desc
                                ctlDet._Desc = _Desc
                            End If

                            _precioRegular = dgvPedido.Rows(intCont).Cells("Precio").Value

                            ' The two save calls differ in where the line total goes (seventh
                            ' argument with False in mode 1, sixth argument with True otherwise);
                            ' the remaining arguments are the same.
                            If frmCobro._pagandoConCuenta = 1 Then
                                ctlDet.Save1(dgvPedido.Rows(intCont).Cells("Cantidad").Value, Now,
                                                     ctlVis.GetID,
                                                     dgvPedido.Rows(intCont).Cells("ProductoID").Value,
                                                     dgvPedido.Rows(intCont).Cells("Precio").Value,
                                                     0, dgvPedido.Rows(intCont).Cells("Cantidad").Value * dgvPedido.Rows(intCont).Cells("Precio").Value,
                                                     False, dgvPedido.Rows(intCont).Cells("MeseroID").Value,
                                                     dgvPedido.Rows(intCont).Cells("ManejarStock").Value, VariableGeneral.NZ(dgvPedido.Rows(intCont).Cells("ProductosCombo").Value, ""), False, frmCobro._pagandoConCuenta, _meseroIDlogged,
                                                     VariableGeneral.NZ(dgvPedido.Rows(intCont).Cells("Observaciones").Value, ""),
                                                     0,
                                                     False, _SectorMeSirvoParaMandarAImprimirComandas, _nroOrden, 0, dgvPedido.Rows(intCont).Cells("AlmacenID").Value, If(ctlVis.GetParaLlevarID > 0, True, False), 0, 0)
                            Else
                                ctlDet.Save1(dgvPedido.Rows(intCont).Cells("Cantidad").Value, Now,
                                                     ctlVis.GetID,
                                                     dgvPedido.Rows(intCont).Cells("ProductoID").Value,
                                                     dgvPedido.Rows(intCont).Cells("Precio").Value,
                                                     dgvPedido.Rows(intCont).Cells("Cantidad").Value * dgvPedido.Rows(intCont).Cells("Precio").Value, 0,
                                                     True, dgvPedido.Rows(intCont).Cells("MeseroID").Value,
                                                     dgvPedido.Rows(intCont).Cells("ManejarStock").Value, VariableGeneral.NZ(dgvPedido.Rows(intCont).Cells("ProductosCombo").Value, ""), False, frmCobro._pagandoConCuenta, _meseroIDlogged,
                                                     VariableGeneral.NZ(dgvPedido.Rows(intCont).Cells("Observaciones").Value, ""),
                                                     0,
                                                     False, _SectorMeSirvoParaMandarAImprimirComandas, _nroOrden, 0, dgvPedido.Rows(intCont).Cells("AlmacenID").Value, If(ctlVis.GetParaLlevarID > 0, True, False), 0, 0)

                            End If
                            ' Puts the price shown for combo lines back to the value it had before
                            ' the save step.
                            If VariableGeneral.NZ(dgvPedido.Rows(intCont).Cells("ProductosCombo").Value, "").Length > 0 Then dgvPedido.Rows(intCont).Cells("Precio").Value = _precioRegular
                        End If

                    Next
                    'Imprimiendo TODO
                    ' --> Print items data 
                    dgvPedido.Focus()

                    ' Mode 1 prints the visit's account as an invoice; other modes open invoicing
                    ' only when a physical invoice printer is configured.
                    If frmCobro._pagandoConCuenta = 1 Then
                        ImprimiendoComandas.SetFechaExpiracion(Today.AddDays(dias))
                        ImprimiendoComandas._ImprimiendoObs = ""
                        Dim ct As New ctlDetalleCuenta

                        ImprimiendoComandas.printCuentaTotalFactura(ct.ToReturnCuentaTotalFromVisitaFacturacion(ctlVis.GetID, 0), "", "", True, _nroOrden, ctlVis.GetID, True, "", "")
                    Else
                        Dim im As New ctlImpresoras
                        If im.DevolverImprimirFacturaFisico.Length > 0 Then cfacturandoThread(frmCobro.txtNombre.Text, frmCobro.txtNit.Text)

                    End If
                Else
                    Exit Sub
                End If

                Try
                    ' The kitchen tickets are printed from the table bound to the grid, including
                    ' quantity 0 lines; a print error is shown but the checkout still continues to
                    ' the reset.
                    Dim pedidoLleno As DataTable = CType(dgvPedido.DataSource, DataTable)
                    Call ImprimiendoComandas.printComandas(pedidoLleno, False, _nroOrden, _mensaje, If(chbEnMesa, 0, 1), "Kiosko", "Kiosko: ", If(chbEnMesa, "En Mesa", "Para Llevar"), True, ctlVis.GetID, "", "")

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

            ' The visit is released only when no take-away record was created.
            If ctlParaLLevar.GetParaLlevarID > 0 Then
            Else
                ctlVis.Ocupar1(False)
            End If

            reiniciarCuenta()
        End If
    End Sub

    ''' <summary>
    ''' Clears the visit ID, empties the order, returns to the dine-in/take-away panel and resets
    ''' the multiplier; used after payment and by PictureBox1.
    ''' </summary>
    Sub reiniciarCuenta()
        ctlVis.SetID(0)
        volverTodo()

        GroupBox2.Visible = False
        GroupBox1.Visible = True
        _Desc = 1
    End Sub

    ''' <summary>
    ''' Removes row 0 once per row, so the grid empties from the top while a new-row placeholder
    ''' stays in place; then reloads the same category and recomputes the total, which becomes 0.
    ''' </summary>
    Sub volverTodo()
        For i = 0 To dgvPedido.Rows.Count - 1
            If Not dgvPedido.Rows(0).IsNewRow Then
                dgvPedido.Rows.RemoveAt(0)
            Else
                dgvPedido.CurrentCell = dgvPedido.Rows(0).Cells(dgvPedido.Columns("Codigo").Index)
            End If
        Next
        recargarProductos(_categoriaSeleccionada)
        CalcularMontoPedido()
    End Sub


    ''' <summary>
    ''' Invoice amount: sums quantity x price x _Desc over positive-quantity rows, skipping the
    ''' keyboard placeholder row, using the same rounding modes as the grid totals and rounding the
    ''' final sum again.
    ''' </summary>
    Function CalcularMontoFactura() As Double
        Dim MontoPedido As Double = 0
        Dim lastNum As Integer = dgvPedido.RowCount - 1

        If ConfigToptech.configuration.gVentaExpressTeclado Then lastNum -= 1

        _Desc = 1

        For i = 0 To lastNum

            If dgvPedido.Rows(i).Cells("Cantidad").Value > 0 Then
                If VariableGeneral.gRedonderCentavosGlocal = 1 Then
                    ' Mode 1 rounds each line to the nearest 0.5: 3 x 2.3 = 6.9, doubled 13.8,
                    ' rounded 14, halved 7.0.
                    MontoPedido += FormatNumber((Math.Round(Convert.ToDouble(dgvPedido.Rows(i).Cells("Cantidad").Value *
                                (dgvPedido.Rows(i).Cells("Precio").Value * _Desc)) * 2) / 2), 1)
                Else
                    If VariableGeneral.gRedonderCentavosGlocal = 2 Then
                        MontoPedido += Convert.ToDouble(VariableGeneral.toDecimalSIN(Convert.ToDouble(dgvPedido.Rows(i).Cells("Cantidad").Value *
                                (dgvPedido.Rows(i).Cells("Precio").Value * _Desc)), 0))

                    Else
                        MontoPedido += Convert.ToDouble(VariableGeneral.toDecimalSIN(Convert.ToDouble(dgvPedido.Rows(i).Cells("Cantidad").Value *
                                                                                                      (dgvPedido.Rows(i).Cells("Precio").Value * _Desc)), 2))

                    End If
                End If
            End If
        Next

        ' The final rounding follows the mode: one decimal for mode 1, whole units for mode 2, and
        ' toDecimalSIN with 2 for the rest.
        If VariableGeneral.gRedonderCentavosGlocal = 1 Then
            Return Math.Round(MontoPedido, 1)
        ElseIf VariableGeneral.gRedonderCentavosGlocal = 2 Then
            Return Math.Round(MontoPedido, 0)
        Else
            Return Convert.ToDouble(VariableGeneral.toDecimalSIN(MontoPedido, 2))
        End If
    End Function

    ''' <summary>
    ''' Opens the invoicing form for the saved visit with the customer name and tax ID from the
    ''' cobro dialog, only when a physical invoice printer is configured and the invoice amount is
    ''' positive.
    ''' </summary>
    Sub cfacturandoThread(nombre As String, nit As String)
        ImprimiendoFacturahilos = False
        Dim im As New ctlImpresoras

        If im.DevolverImprimirFacturaFisico.Length > 0 Then
            If CalcularMontoFactura() > 0 Then
                ' A visit ID of 0 means the sale was not saved, so invoicing stops with a message.
                If ctlVis.GetID = 0 Then
                    MsgBox("Algo paso mal, no guardo la venta, revisar!")
                    Exit Sub
                End If

                Dim fac = New frmFacturacion1
                fac._tipoUsuarioID = _tipoUsuarioID
                ' CalcularMontoFactura is computed again here, so the amount reflects the grid at
                ' this moment.
                fac.ini_(ctlVis.GetID, 0, CalcularMontoFactura, _nroOrden, 0, _meseroIDlogged, "", "", 0, _tipoUsuarioID, _pagandoConCuenta, 1)
                fac._fromKioskoNit = nit
                fac._fromKioskoNombre = nombre
                fac._fromKiosko = True
                fac.ShowDialog()

            End If
        End If

    End Sub

    Private ReadOnly flagAdicionandoProd As Boolean = False

    ''' <summary>
    ''' Keeps Total in step with Cantidad and Precio for rows that have a product ID; rows without
    ''' one, such as the placeholder, are ignored.
    ''' </summary>
    Private Sub dgvDetalle_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedido.CellValueChanged
        If flagAdicionandoProd = True Then Exit Sub

        If e.RowIndex = -1 Then Exit Sub
        Dim colIndex As Integer = e.ColumnIndex
        With dgvPedido
            If VariableGeneral.NZ(.Rows(e.RowIndex).Cells("ProductoID").Value, 0) = 0 Then Exit Sub

            If .Columns(e.ColumnIndex).Name = "Cantidad" Or .Columns(e.ColumnIndex).Name = "Precio" Then
                If e.RowIndex = -1 Then Exit Sub
                ' A null quantity becomes 0, which fires this handler again and gives the row a
                ' Total of 0.
                If IsDBNull(.Rows(e.RowIndex).Cells("Cantidad").Value) Then .Rows(e.RowIndex).Cells("Cantidad").Value = 0
                If .Rows(e.RowIndex).Cells("Cantidad").Value = 0 Then
                    .Rows(e.RowIndex).Cells("Total").Value = 0
                Else
                    Dim _total As Double

                    ' Same rounding modes as the combo edit: 0.5 steps for mode 1, toDecimalSIN
                    ' with 0 for mode 2, with 2 otherwise.
                    If VariableGeneral.gRedonderCentavosGlocal = 1 Then
                        _total = FormatNumber((Math.Round(Convert.ToDouble(
                                .Rows(e.RowIndex).Cells("Cantidad").Value * .Rows(e.RowIndex).Cells("Precio").Value) * 2) / 2), 1)
                    Else
                        If VariableGeneral.gRedonderCentavosGlocal = 2 Then
                            _total = Convert.ToDouble(VariableGeneral.toDecimalSIN(Convert.ToDouble(.Rows(e.RowIndex).Cells("Cantidad").Value * VariableGeneral.NZ(.Rows(e.RowIndex).Cells("Precio").Value, 0)), 0))
                        Else
                            _total = Convert.ToDouble(VariableGeneral.toDecimalSIN(Convert.ToDouble(.Rows(e.RowIndex).Cells("Cantidad").Value * VariableGeneral.NZ(.Rows(e.RowIndex).Cells("Precio").Value, 0)), 2))
                        End If
                    End If
                    .Rows(e.RowIndex).Cells("Total").Value = _total
                End If

                ' For by-weight sales a line total above 500 asks for confirmation; answering No
                ' sets the quantity to 0, which re-enters this handler and zeroes the total.
                If ConfigToptech.configuration.gManejaComidaKilo Then
                    If .Rows(e.RowIndex).Cells("Total").Value > 500 Then
                        Dim rpta = MsgBox("seguro que la cantidad es la correcta?", vbYesNo, " Verificar ")
                        If rpta <> vbYes Then
                            .Rows(e.RowIndex).Cells("Cantidad").Value = 0
                        End If
                    End If
                End If
                ' Outside keyboard mode, the current cell is reset and placed on the Cantidad cell
                ' of the current row; a failure here is ignored.
                If Not ConfigToptech.configuration.gVentaExpressTeclado Then
                    Dim fil2 As Integer = .CurrentRow.Index
                    Try
                        .CurrentCell = Nothing
                        .CurrentCell = .Rows(fil2).Cells(dgvPedido.Columns("Cantidad").Index)
                    Catch ex As Exception

                    End Try
                End If

                ' Every quantity or price change also refreshes the displayed order total.
                Call CalcularMontoPedido()


            End If
            If ConfigToptech.configuration.gVentaExpressTeclado Then
                If .Columns(e.ColumnIndex).Name = "Cantidad" Then
                End If

                If .Columns(e.ColumnIndex).Name = "Codigo" Then
                End If
            End If
        End With
    End Sub


    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' Tapping this picture discards the current order and returns to the first panel.
        reiniciarCuenta()
    End Sub

    Private Sub pbMain_DoubleClick(sender As Object, e As EventArgs) Handles pbMain.DoubleClick
        ' A double-click on the main picture closes the kiosk form.
        Me.Close()
    End Sub


End Class
