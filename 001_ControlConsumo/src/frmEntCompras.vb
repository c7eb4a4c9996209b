' Edits one purchase: a header with voucher number, reception date, supplier, warehouse, comment
' and total, plus two child grids holding the purchased product lines and the payments recorded
' against it. The first word of the form's Text ("Insertar", "Modificar" or "Ver") selects the
' mode. In insert mode the header row is written only when the first child is added or the form is
' saved, and Insertar then switches Text to modify mode so no second header is created. Every
' change to product lines reloads the detail grid and calls recalcularMonto, which recomputes and
' saves the total. reCalacularMontosPagos then refreshes the paid, scheduled and remaining boxes.
' Lines can also come from the code box, a spreadsheet import or the ICE cost spread, and these
' paths change product stock in the selected warehouse.
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports ControlConsumoLib
Imports System.IO

Public Class frmEntCompras
    ''' <summary>
    ''' Holds the purchase being edited. CargarDatos sets its ID with SetCompraID, and every grid
    ''' reload, child form and report takes the ID back from GetCompraID.
    ''' </summary>
    Private ReadOnly ctlCom As New ctlCompras
    Private ReadOnly ctlProv As New ctlProveedores
    ''' <summary>
    ''' Reads and deletes product lines and updates their costs, always keyed by the ID it was last
    ''' given.
    ''' </summary>
    Private ReadOnly ctlDetProCom As New ctlDetalleProductosCompra
    Private imprimio As Boolean = False
    ''' <summary>
    ''' Latest reception date among this purchase's lines. New payments take their scheduled date
    ''' from it plus the supplier's credit days.
    ''' </summary>
    Private _FechaRecepcion As Date
    ''' <summary>
    ''' User ID passed to every header save, payment form and log entry. It also restricts the
    ''' warehouse list for a new purchase.
    ''' </summary>
    Private _MeseroID As Integer
    ''' <summary>
    ''' A value of 1 lets a new purchase list all warehouses instead of only this user's.
    ''' </summary>
    Private _TipoUsuarioID As Integer
    Private bandera As Boolean = False
    ''' <summary>
    ''' Supplies the payment rows shown in dgvPagos and deletes a payment by ID.
    ''' </summary>
    Private ReadOnly ctlRecCom As New ControlConsumoLib.ctlGastos

    ''' <summary>
    ''' Creates the purchase header from the current fields, enables both grids and switches the
    ''' form to modify mode. When the purchase-type combo is shown, its text is stored in front of
    ''' the comment, separated by "|". The load and line-insert paths later cut that prefix off
    ''' again for display.
    ''' </summary>
    Public Sub Insertar()

        If cboTipoCompra.Visible = True Then
            ComentariosCuadroDeTexto.Text = cboTipoCompra.Text & "|" & ComentariosCuadroDeTexto.Text
        End If

        ctlCom.GuardarCompra(NroComprobanteCuadroDeTexto.Text, Me.dtpFechaRecepcion.Value, Me.ImporteCompraCuadroDeTexto.Text, Me.ComentariosCuadroDeTexto.Text, Me.ProveedorIDComboSYBEMEX.SelectedValue, Me._MeseroID,
                             Me.cboAlmacen1.SelectedValue)
        ' Copies the new header's ID into the voucher box's EsUnicoID, the same way CargarDatos
        ' does for an existing purchase.
        Me.NroComprobanteCuadroDeTexto.EsUnicoID = ctlCom.GetCompraID
        Me.HabilitarNiveles(True)
        Me.HabilitarBotonesNivel1()
        Me.AddDirtyEvent(Me)
        ' Changing the title is what stops the later "Insertar" prefix checks in Guardar, the
        ' child-insert handlers and the import from creating a second header.
        Me.Text = "Modificar Compra"
    End Sub

    ''' <summary>
    ''' Validates the supplier, saves the header according to the mode and closes the form. The
    ''' modify check runs before the insert check on purpose. Insertar rewrites Text to "Modificar
    ''' Compra", so if the order were reversed a new purchase would be saved twice in one click.
    ''' </summary>
    Public Overrides Sub Guardar()

        Try
            'chequeo controles obligatorios
            If ProveedorIDComboSYBEMEX.SelectedValue = 0 Then
                MsgBox("Debe seleccionar un proveedor", 64 + 0, "Compras")
                Exit Sub
            End If

            Me.is_Dirty = False
            ' Substring(0, 9) needs a title of at least nine characters. A shorter title throws,
            ' and the Catch shows the message without saving or closing.
            If Me.Text.Substring(0, 9) = "Modificar" Then
                ' Adds the type prefix back. Load removed it from the comment box, so without this
                ' the stored comment would lose the purchase type.
                If cboTipoCompra.Visible = True Then
                    ComentariosCuadroDeTexto.Text = cboTipoCompra.Text & "|" & ComentariosCuadroDeTexto.Text
                End If


                ctlCom.GuardarCompra(NroComprobanteCuadroDeTexto.Text, Me.dtpFechaRecepcion.Value, Me.ImporteCompraCuadroDeTexto.Text, Me.ComentariosCuadroDeTexto.Text,
                                     Me.ProveedorIDComboSYBEMEX.SelectedValue, Me._MeseroID, Me.cboAlmacen1.SelectedValue)
                ' Only modify mode sets an OK result. Insert mode saves through Insertar and
                ' leaves DialogResult unchanged.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If


            If Me.Text.Substring(0, 8) = "Insertar" Then
                Me.Insertar()
            End If

            ' For one configured style a ticket is printed right after saving, using the comment
            ' text that now carries any type prefix.
            If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.toptech6 Then
                ReporteComprasTicket(ctlCom.GetCompraID(), ComentariosCuadroDeTexto.Text)
            End If

            ' Close raises FormClosing, which can cancel when payments fall short of the total. In
            ' that case the form stays open and the amounts below are refreshed.
            Me.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Runs after success and after a caught error alike, so the amount boxes always reflect
        ' the payments grid.
        Me.reCalacularMontosPagos()
    End Sub

    ''' <summary>
    ''' Fills the form for one purchase: warehouse list, header fields, supplier list, the detail
    ''' grid, the payment grid, column layouts and finally the payment totals. A CompraID of 0 means
    ''' a new purchase. It is meant to run before the form is shown, because the Load handler picks
    ''' the mode from Text and strips the comment prefix from the value set here.
    ''' </summary>
    Public Sub CargarDatos(Pos As Integer, CompraID As Integer, NroComprobante As Integer,
                           FechaRecepcion As Date, ImporteCompra As Double, Comentarios As String, ProveedorID As String, dgvGeneral1 As DataGridView, MeseroID As Integer, AlmacenID As Integer, TipoUsuarioID As Integer, TipoCompra As String)

        Dim ctlAlm As New ctlAlmacenes
        Me._TipoUsuarioID = TipoUsuarioID
        Me._MeseroID = MeseroID
        ' An existing purchase lists every warehouse (-1), so its stored warehouse can be selected
        ' whoever opens it. A new one lists the user's warehouses, or all warehouses for user type
        ' 1; the second fill replaces the first.
        If CompraID > 0 Then
            PropiedadesGenerales.RellenarComboBox(cboAlmacen1, ctlAlm.DevolverTodosAlmacenesInternos(-1, Nothing), False, "")
        Else
            PropiedadesGenerales.RellenarComboBox(cboAlmacen1, ctlAlm.DevolverTodosAlmacenesInternos(Me._MeseroID, Nothing), False, "")
            If Me._TipoUsuarioID = 1 Then
                PropiedadesGenerales.RellenarComboBox(cboAlmacen1, ctlAlm.DevolverTodosAlmacenesInternos(-1, Nothing), False, "")
            Else
                PropiedadesGenerales.RellenarComboBox(cboAlmacen1, ctlAlm.DevolverTodosAlmacenesInternos(Me._MeseroID, Nothing), False, "")
            End If
        End If
        ' The ID is set before anything loads, because the payment query below reads it back
        ' through GetCompraID.
        ctlCom.SetCompraID(CompraID)
        Me.NroComprobanteCuadroDeTexto.Text = NroComprobante
        Me.NroComprobanteCuadroDeTexto.EsUnicoID = CompraID
        Me.dtpFechaRecepcion.Value = FechaRecepcion
        ' The total is shown rounded to two decimals; recalcularMonto later overwrites it from the
        ' lines.
        Me.ImporteCompraCuadroDeTexto.Text = Math.Round(ImporteCompra, 2)
        Me.ComentariosCuadroDeTexto.Text = Comentarios
        PropiedadesGenerales.RellenarComboBox(ProveedorIDComboSYBEMEX, ctlProv.devolverProveedoresPorNombreEmpresa, True, "")
        ' The supplier arrives as a display name, so it is selected by setting Text after the list
        ' has been filled.
        ProveedorIDComboSYBEMEX.Text = ProveedorID
        cboAlmacen1.SelectedValue = AlmacenID

        cboTipoCompra.Text = TipoCompra

        ' Line rows for this purchase. The column names configured below must exist in this result
        ' or the indexer throws.
        dgvDetalleCompra.DataSource = ctlDetProCom.devolverDetalleProductosCompraXcompraID(CompraID)
        ' Starting value for payment due dates; inserting a new line replaces it with the date
        ' reported by the line form.
        _FechaRecepcion = ctlDetProCom.devolverMaxFechaRecepcionXcompraID(CompraID)
        ' Kept so the child forms opened later get the same layout grid.
        dgvGeneral = dgvGeneral1


        ' Applies the preset layout from dgvGeneral first; the per-column settings below run
        ' afterwards and therefore take precedence.
        cargarGrillaPredefinida(dgvGeneral, dgvDetalleCompra)
        dgvDetalleCompra.Columns("DetalleProductoCompraID").Visible = False
        ' Cell formats are copied from the ColumnaMiles and ColumnaDerecha template columns.
        dgvDetalleCompra.Columns("DetalleProductoCompraID").DefaultCellStyle = ColumnaMiles.DefaultCellStyle
        dgvDetalleCompra.Columns("PosibleFechaEntrega").Visible = True
        dgvDetalleCompra.Columns("PosibleFechaEntrega").DefaultCellStyle = ColumnaDerecha.DefaultCellStyle
        dgvDetalleCompra.Columns("FechaEntrega").Visible = True
        dgvDetalleCompra.Columns("FechaEntrega").DefaultCellStyle = ColumnaDerecha.DefaultCellStyle

        dgvDetalleCompra.Columns("Cantidad").Visible = True
        dgvDetalleCompra.Columns("Cantidad").DefaultCellStyle = ColumnaMiles.DefaultCellStyle
        dgvDetalleCompra.Columns("CostoUnitario").Visible = True
        dgvDetalleCompra.Columns("CostoUnitario").DefaultCellStyle = ColumnaMiles.DefaultCellStyle
        dgvDetalleCompra.Columns("CompraID").Visible = False
        dgvDetalleCompra.Columns("CompraID").DefaultCellStyle = ColumnaMiles.DefaultCellStyle

        dgvDetalleCompra.Columns("CostoBruto").Visible = True
        dgvDetalleCompra.Columns("CostoBruto").DefaultCellStyle = ColumnaMiles.DefaultCellStyle

        ' The product name is moved to the first display position. The handlers that select the
        ' last row after a reload point at this column.
        dgvDetalleCompra.Columns("Productos").DisplayIndex = 0

        dgvDetalleCompra.Columns("DetalleProductoCompraID").HeaderText = "Detalle Producto CompraID"
        ' This later setting leaves PosibleFechaEntrega hidden, even though it is made visible
        ' above.
        dgvDetalleCompra.Columns("PosibleFechaEntrega").Visible = False
        dgvDetalleCompra.Columns("FechaEntrega").HeaderText = "Recepcion"

        ' Payment rows are loaded through the ID set above. The grid is read-only, so payments
        ' change only through frmEntGastos.
        dgvPagos.DataSource = ctlRecCom.devolverPagosXcompraID(ctlCom.GetCompraID)
        dgvPagos.ReadOnly = True
        dgvPagos.Columns("GastoID").Visible = False
        dgvPagos.Columns("FechaSalida").Visible = True
        dgvPagos.Columns("FechaProgramada").Visible = True
        dgvPagos.Columns("Monto").Visible = True

        dgvPagos.Columns("RecibiFactura").Visible = True
        dgvPagos.Columns("Observacion").Visible = False
        dgvPagos.Columns("TiposGastos").Visible = True
        dgvPagos.Columns("TipoCambio").Visible = True
        dgvPagos.Columns("CompraID").Visible = False
        dgvPagos.Columns("Cuentas").Visible = False
        dgvPagos.Columns("FechaSalida").HeaderText = "Fecha Pago"
        dgvPagos.Columns("FechaProgramada").HeaderText = "Fecha Programada"
        dgvPagos.Columns("RecibiFactura").HeaderText = "Con Factura"
        dgvPagos.Columns("TiposGastos").HeaderText = "Tipos Gastos"

        ' ID stays hidden but is still read from the row and passed to the line form when a line
        ' is opened.
        dgvDetalleCompra.Columns("ID").Visible = False

        ' Works from the payments just loaded. The total box keeps the stored ImporteCompra here
        ' and is not rebuilt from the lines.
        reCalacularMontosPagos()

        ' The preset layout is applied to the payment grid after its own column settings.
        cargarGrillaPredefinida(dgvGeneral, dgvPagos)
    End Sub

    ''' <summary>
    ''' Opens the supplier form empty in insert mode. Afterwards it reloads the supplier list and
    ''' selects the supplier by the name that form exposes in _Nombre.
    ''' </summary>
    Private Sub butProveedores_Click(sender As Object, e As EventArgs) Handles butProveedores.Click
        Dim frm As New frmEntProveedores
        frm.CargarDatos(0, 0, "", "", "", 0, 0, 0, "", "", "", 0, "", "", "")
        frm.Text = "Insertar Proveedores"

        frm.ShowDialog()
        PropiedadesGenerales.RellenarComboBox(ProveedorIDComboSYBEMEX, ctlProv.devolverProveedoresPorNombreEmpresa, True, "")
        Me.ProveedorIDComboSYBEMEX.Text = frm._Nombre
    End Sub

    ''' <summary>
    ''' Recomputes the purchase total as the sum of Cantidad × CostoBruto over all detail rows, with
    ''' null cells counted as 0, and rounds it to two decimals. For example, rows of 3 × 2.50 and 2
    ''' × 4.00 give 7.50 + 8.00 = 15.50. Every path that adds, edits or deletes a line calls it,
    ''' then reCalacularMontosPagos, because the remaining amount depends on this total.
    ''' </summary>
    Public Sub recalcularMonto()
        Dim MontoTotal As Double = 0
        For i As Integer = 0 To Me.dgvDetalleCompra.RowCount - 1
            Dim cantidad As Double = If(IsDBNull(Me.dgvDetalleCompra.Rows(i).Cells("Cantidad").Value), 0,
                                  CDbl(Me.dgvDetalleCompra.Rows(i).Cells("Cantidad").Value))
            Dim CostoTotal As Double = If(IsDBNull(Me.dgvDetalleCompra.Rows(i).Cells("CostoBruto").Value), 0,
                                          CDbl(Me.dgvDetalleCompra.Rows(i).Cells("CostoBruto").Value))
            MontoTotal += cantidad * CostoTotal
        Next
        ImporteCompraCuadroDeTexto.Text = Math.Round(MontoTotal, 2)

        ' Saves the header each time, so the stored total follows the lines and the other header
        ' fields are committed as currently shown.
        ctlCom.GuardarCompra(NroComprobanteCuadroDeTexto.Text, Me.dtpFechaRecepcion.Value, Me.ImporteCompraCuadroDeTexto.Text, Me.ComentariosCuadroDeTexto.Text, Me.ProveedorIDComboSYBEMEX.SelectedValue, Me._MeseroID, Me.cboAlmacen1.SelectedValue)
    End Sub

    ''' <summary>
    ''' Insert mode starts with both grids disabled because child rows need a saved header ID.
    ''' </summary>
    Public Sub HabilitarNiveles(ByVal habilitar As Boolean)

        Me.dgvDetalleCompra.Enabled = habilitar
        dgvPagos.Enabled = habilitar
    End Sub

    ''' <summary>
    ''' Sets both grids' toolbar buttons from the mode and the row count. Outside Ver mode with
    ''' rows, delete, modify and view are enabled and insert keeps its current state; with no rows
    ''' only insert is enabled. In Ver mode with rows only view is enabled, and with no rows nothing
    ''' is changed. RowsAdded and RowsRemoved call it, so the buttons follow every grid reload.
    ''' </summary>
    Public Sub HabilitarBotonesNivel1()
        '-----------DetalleProductosCompras
        'hordenador tsbDetalleCompra
        If (Me.Text.Substring(0, 3) <> "Ver") Then
            If (Me.dgvDetalleCompra.RowCount > 0) Then
                tsbDetalleCompraEliminar.Enabled = True
                tsbDetalleCompraModificar.Enabled = True
                tsbDetalleCompraVer.Enabled = True
            Else
                tsbDetalleCompraInsertar.Enabled = True
                tsbDetalleCompraEliminar.Enabled = False
                tsbDetalleCompraModificar.Enabled = False
                tsbDetalleCompraVer.Enabled = False
            End If
        Else
            If (Me.dgvDetalleCompra.RowCount > 0) Then
                ' In Ver mode the toolbar itself is enabled so that the view button can be used.
                tsDetalleCompra.Enabled = True
                tsbDetalleCompraInsertar.Enabled = False
                tsbDetalleCompraEliminar.Enabled = False
                tsbDetalleCompraModificar.Enabled = False
                tsbDetalleCompraVer.Enabled = True
            End If

        End If
        '------------Recepciones
        'hordenador tsbRecepciones
        If (Me.Text.Substring(0, 3) <> "Ver") Then
            If (Me.dgvPagos.RowCount > 0) Then
                tsbPagosEliminar.Enabled = True
                tsbPagosModificar.Enabled = True
                tsbPagosVer.Enabled = True
            Else
                tsbPagosInsertar.Enabled = True
                tsbPagosEliminar.Enabled = False
                tsbPagosModificar.Enabled = False
                tsbPagosVer.Enabled = False
            End If
        Else
            If (Me.dgvPagos.RowCount > 0) Then
                tsPagos.Enabled = True
                tsbPagosInsertar.Enabled = False
                tsbPagosEliminar.Enabled = False
                tsbPagosModificar.Enabled = False
                tsbPagosVer.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adds a product line. In insert mode the header is created first so the line has a purchase
    ''' ID. An empty discount is defaulted to "0" before it is handed to the line form. After the
    ''' dialog the grid is reloaded, the last row is selected and the totals are recomputed.
    ''' </summary>
    Private Sub tsbDetalleCompraInsertar_Click(sender As Object, e As EventArgs) Handles tsbDetalleCompraInsertar.Click
        If (Me.Text.Substring(0, 8) = "Insertar") Then
            Me.Insertar()
        End If

        If DescuentoCuadroDeTexto.Text = "" Then
            DescuentoCuadroDeTexto.Text = "0"
        End If
        Dim frm As New frmEntDetalleProductosCompra
        frm.Text = "Insertar Detalle Productos de Compras"
        frm._Descuento = Me.DescuentoCuadroDeTexto.Text
        frm.CargarDatos(0, 0, Now, Now, 0, 1, 0, 0, Me.ctlCom.GetCompraID, 0,
                                0, Me.dgvGeneral, cboAlmacen1.SelectedValue)

        frm.ShowDialog()
        ' Insertar may have put the type prefix into the comment box. Only the segment after the
        ' first "|" is kept for display; text after a second "|" is dropped.
        If Me.ComentariosCuadroDeTexto.Text.Contains("|") Then
            Me.ComentariosCuadroDeTexto.Text = Me.ComentariosCuadroDeTexto.Text.Split("|")(1)
        End If
        ' The line form reports its reception date, which becomes the base for new payment due
        ' dates.
        _FechaRecepcion = frm._FechaRecepcion
        Me.dgvDetalleCompra.DataSource = ctlDetProCom.devolverDetalleProductosCompraXcompraID(ctlCom.GetCompraID)
        If Me.dgvDetalleCompra.RowCount > 0 Then
            ' Selects the last row, assumed here to be the line just inserted.
            Me.dgvDetalleCompra.CurrentCell = Me.dgvDetalleCompra.Rows(Me.dgvDetalleCompra.RowCount - 1).Cells("Productos")
        End If
        recalcularMonto()
        Me.reCalacularMontosPagos()
    End Sub

    Private Sub tsbDetalleCompraModificar_Click(sender As Object, e As EventArgs) Handles tsbDetalleCompraModificar.Click
        Me.ModificarDetalleComprasEnvasados()
    End Sub

    ''' <summary>
    ''' Opens the current line in the line form for editing. Null cells become 0 or Today, and the
    ''' two 0/1 flags tell the form whether each date was present. Afterwards it logs the edit for
    ''' one configured style, reloads the lines, recomputes the totals and reselects the same cell.
    ''' It needs a current row; the modify button is enabled only while the grid has rows.
    ''' </summary>
    Public Sub ModificarDetalleComprasEnvasados()

        Dim FilaActual As Integer
        Dim ColumnaActual As Integer

        FilaActual = dgvDetalleCompra.CurrentRow.Index
        ColumnaActual = dgvDetalleCompra.CurrentCell.ColumnIndex

        If FilaActual >= 0 Then
            Dim frm As New frmEntDetalleProductosCompra
            frm._Descuento = Me.DescuentoCuadroDeTexto.Text
            frm.Text = "Modificar Detalle Productos Compras"
            frm.CargarDatos(FilaActual,
                            If(IsDBNull(Me.dgvDetalleCompra.Rows(FilaActual).Cells("DetalleProductoCompraID").Value), 0, Me.dgvDetalleCompra.Rows(FilaActual).Cells("DetalleProductoCompraID").Value), If(IsDBNull(Me.dgvDetalleCompra.Rows(FilaActual).Cells("PosibleFechaEntrega").Value), Today, Me.dgvDetalleCompra.Rows(FilaActual).Cells("PosibleFechaEntrega").Value), If(IsDBNull(Me.dgvDetalleCompra.Rows(FilaActual).Cells("FechaEntrega").Value), Today, Me.dgvDetalleCompra.Rows(FilaActual).Cells("FechaEntrega").Value), If(IsDBNull(Me.dgvDetalleCompra.Rows(FilaActual).Cells("PosibleFechaEntrega").Value), 0, 1), If(IsDBNull(Me.dgvDetalleCompra.Rows(FilaActual).Cells("FechaEntrega").Value), 0, 1), If(IsDBNull(Me.dgvDetalleCompra.Rows(FilaActual).Cells("Cantidad").Value), 0, Me.dgvDetalleCompra.Rows(FilaActual).Cells("Cantidad").Value), If(IsDBNull(Me.dgvDetalleCompra.Rows(FilaActual).Cells("CostoUnitario").Value), 0, Me.dgvDetalleCompra.Rows(FilaActual).Cells("CostoUnitario").Value), If(IsDBNull(Me.dgvDetalleCompra.Rows(FilaActual).Cells("CompraID").Value), 0, Me.dgvDetalleCompra.Rows(FilaActual).Cells("CompraID").Value),
                            If(IsDBNull(Me.dgvDetalleCompra.Rows(FilaActual).Cells("ID").Value), 0, Me.dgvDetalleCompra.Rows(FilaActual).Cells("ID").Value), If(IsDBNull(Me.dgvDetalleCompra.Rows(FilaActual).Cells("CostoBruto").Value), 0, Me.dgvDetalleCompra.Rows(FilaActual).Cells("CostoBruto").Value), Me.dgvGeneral, cboAlmacen1.SelectedValue)
            frm.ShowDialog()
            If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Boliches302 Then
                Dim objLogg As New ControlConsumoLib.clsLogg

                ' The product name is read from the row before the reload below, so the log shows
                ' the line as it was selected.
                objLogg.Insertar("Compras", "Se edito el producto  " & dgvDetalleCompra.Rows(FilaActual).Cells("Productos").Value & "  de la compra " & Me.NroComprobanteCuadroDeTexto.Text, Me._MeseroID)
            End If
            dgvDetalleCompra.DataSource = ctlDetProCom.devolverDetalleProductosCompraXcompraID(ctlCom.GetCompraID)
            recalcularMonto()
            Me.reCalacularMontosPagos()

            ' Reselects the same row and column index after the reload.
            dgvDetalleCompra.CurrentCell = dgvDetalleCompra.Rows(FilaActual).Cells(ColumnaActual)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Private Sub tsbDetalleCompraVer_Click(sender As Object, e As EventArgs) Handles tsbDetalleCompraVer.Click
        Me.VerDetalleComprasEnvasados()
    End Sub

    ''' <summary>
    ''' Deletes a product line and reverses its effect on the product. The product cost is
    ''' recomputed as the average without this line, the line's quantity is subtracted from stock,
    ''' and only then is the line deleted. getProductoIDdeCompra reads the product from the stored
    ''' line, so it must run while that line still exists.
    ''' </summary>
    Private Sub tsbDetalleCompraEliminar_Click(sender As Object, e As EventArgs) Handles tsbDetalleCompraEliminar.Click

        Dim FilaActual As Integer
        Dim ColumnaActual As Integer

        FilaActual = dgvDetalleCompra.CurrentRow.Index
        ColumnaActual = dgvDetalleCompra.CurrentCell.ColumnIndex

        If FilaActual >= 0 Then
            Dim resp As MsgBoxResult

            resp = MsgBox(" Realmente desea eliminar este detalle de compra ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If resp = MsgBoxResult.Yes Then


                ' The first cell is taken as DetalleProductoCompraID, so that column must stay
                ' first in the detail query.
                ctlDetProCom.SetDetalleProductoCompraID(CInt(dgvDetalleCompra.Rows(FilaActual).Cells.Item(0).Value))

                Dim productoID As Integer = ctlDetProCom.getProductoIDdeCompra()
                Dim cantidadResta As Double = dgvDetalleCompra.Rows(FilaActual).Cells("Cantidad").Value

                Dim ctlp2 As New ControlConsumoLib.ctlProductos
                ctlp2.SetProductoID(productoID)
                ctlp2.LlenarClase()
                If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Boliches302 Then
                    Dim objLogg As New ControlConsumoLib.clsLogg

                    objLogg.Insertar("Compras", "Se elimino el producto  " & ctlp2.getNombre & "  de la compra " & Me.NroComprobanteCuadroDeTexto.Text, Me._MeseroID)
                End If


                ' Example: stock 10 at cost 5 and a line of 4 at CostoUnitario 8 give cantAnterior
                ' 6. The new cost is (10 × 5 − 4 × 8) / 6 = 3. When the stock left would be 0 or
                ' less, the cost is set to 0 instead of dividing.
                Dim cantAnterior As Double = ctlp2.getStock - cantidadResta
                Dim precioPromedioAnt As Double = 0
                If cantAnterior > 0 Then
                    precioPromedioAnt = ((ctlp2.getStock * ctlp2.getCosto()) - (Me.dgvDetalleCompra.Rows(FilaActual).Cells("CostoUnitario").Value * cantidadResta)) / cantAnterior
                    Dim costo As Double = cantAnterior * precioPromedioAnt / cantAnterior
                    ctlp2.modificarCosto(costo)
                Else
                    ctlp2.modificarCosto(0)
                End If

                ctlp2.modificarCostoProductosYPreparacionesByProductoNOseUSAmas()
                ' The negative quantity removes the line's units from the currently selected
                ' warehouse. DataSourceChanged locks that choice while lines exist, so it matches
                ' where the units were added.
                ctlp2.anhadirStockProducto(cantidadResta * -1, cboAlmacen1.SelectedValue)
                ctlDetProCom.EliminarDetalleProductoCompra()
                dgvDetalleCompra.DataSource = ctlDetProCom.devolverDetalleProductosCompraXcompraID(ctlCom.GetCompraID)
                ' The row above the deleted one is selected; when the first row was deleted, no
                ' selection is set.
                If FilaActual > 0 Then
                    dgvDetalleCompra.CurrentCell = dgvDetalleCompra.Rows(FilaActual - 1).Cells(ColumnaActual)
                Else
                End If
                recalcularMonto()
                Me.reCalacularMontosPagos()
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    ''' <summary>
    ''' Passes the same values as ModificarDetalleComprasEnvasados but opens the line form in view
    ''' mode. Nothing is saved, so no reload or recalculation follows.
    ''' </summary>
    Public Sub VerDetalleComprasEnvasados()

        Dim FilaActual As Integer

        FilaActual = dgvDetalleCompra.CurrentRow.Index

        If FilaActual >= 0 Then
            Dim frm As New frmEntDetalleProductosCompra
            frm.Text = "Ver Detalle Productos Compras"
            frm.CargarDatos(FilaActual,
                            If(IsDBNull(dgvDetalleCompra.Rows(FilaActual).Cells("DetalleProductoCompraID").Value), 0, Me.dgvDetalleCompra.Rows(FilaActual).Cells("DetalleProductoCompraID").Value), If(IsDBNull(dgvDetalleCompra.Rows(FilaActual).Cells("PosibleFechaEntrega").Value), Today, dgvDetalleCompra.Rows(FilaActual).Cells("PosibleFechaEntrega").Value), If(IsDBNull(dgvDetalleCompra.Rows(FilaActual).Cells("FechaEntrega").Value), Today, dgvDetalleCompra.Rows(FilaActual).Cells("FechaEntrega").Value), If(IsDBNull(dgvDetalleCompra.Rows(FilaActual).Cells("PosibleFechaEntrega").Value), 0, 1), If(IsDBNull(dgvDetalleCompra.Rows(FilaActual).Cells("FechaEntrega").Value), 0, 1), If(IsDBNull(Me.dgvDetalleCompra.Rows(FilaActual).Cells("Cantidad").Value), 0, Me.dgvDetalleCompra.Rows(FilaActual).Cells("Cantidad").Value), If(IsDBNull(Me.dgvDetalleCompra.Rows(FilaActual).Cells("CostoUnitario").Value), 0, Me.dgvDetalleCompra.Rows(FilaActual).Cells("CostoUnitario").Value), If(IsDBNull(Me.dgvDetalleCompra.Rows(FilaActual).Cells("CompraID").Value), 0, Me.dgvDetalleCompra.Rows(FilaActual).Cells("CompraID").Value),
                            If(IsDBNull(Me.dgvDetalleCompra.Rows(FilaActual).Cells("ID").Value), 0, Me.dgvDetalleCompra.Rows(FilaActual).Cells("ID").Value), If(IsDBNull(Me.dgvDetalleCompra.Rows(FilaActual).Cells("CostoBruto").Value), 0, Me.dgvDetalleCompra.Rows(FilaActual).Cells("CostoBruto").Value), Me.dgvGeneral, cboAlmacen1.SelectedValue)
            frm.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    ''' <summary>
    ''' Assigning a new DataSource adds rows, so the buttons are re-evaluated after every reload.
    ''' </summary>
    Private Sub dgvDetalleCompras_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvDetalleCompra.RowsAdded
        HabilitarBotonesNivel1()
    End Sub

    Private Sub dgvDetalleCompras_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvDetalleCompra.RowsRemoved
        HabilitarBotonesNivel1()
    End Sub

    ''' <summary>
    ''' Double-clicking opens the line read-only in Ver mode and for editing in any other mode.
    ''' </summary>
    Private Sub dgvDetalleCompras_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDetalleCompra.CellDoubleClick
        If Me.Text.Substring(0, 3) = "Ver" Then
            Me.VerDetalleComprasEnvasados()
        Else
            Me.ModificarDetalleComprasEnvasados()
        End If
    End Sub

    ''' <summary>
    ''' Prepares the form for the mode read from Text. Insert mode gets the next voucher number and
    ''' disabled grids until a header exists. Ver mode disables both grids but re-enables the detail
    ''' grid as read-only, so lines can still be opened for viewing. Modify mode enables both grids.
    ''' Style settings then lock the date or show the type combo, and the comment is cut to its
    ''' displayed part.
    ''' </summary>
    Private Sub frmEntCompras_Load_1(sender As Object, e As EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        txtCodigoProc.Visible = True
        Label11.Visible = True
        'habilitar botones navegacion
        If (Me.Text.Substring(0, 8) = "Insertar") Then
            ' Proposes the next voucher number; nothing is stored until Insertar runs.
            NroComprobanteCuadroDeTexto.Text = ctlCom.DevolverSgteNro

            Me.HabilitarNiveles(False)
            Me.HabilitarBotonesNivel1()
        Else
            If Me.Text.Substring(0, 3) = "Ver" Then
                Me.HabilitarNiveles(False)
                Me.dgvDetalleCompra.Enabled = True
                Me.dgvDetalleCompra.ReadOnly = True
            Else
                Me.HabilitarNiveles(True)
            End If
            Me.HabilitarBotonesNivel1()
        End If
        Me.AddDirtyEvent(Me)
        butImprimirCuenta.Enabled = True

        ' For this configured style the reception date cannot be changed by hand.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Boliches406 Then
            dtpFechaRecepcion.Enabled = False
        End If

        ' The type combo becomes visible only here, and that visibility is what Insertar and
        ' Guardar test before adding the type prefix.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Boliches550 Then
            Label13.Visible = True
            cboTipoCompra.Visible = True
            ' DropDownList restricts the type to the listed entries, so the prefix always matches
            ' a known value.
            cboTipoCompra.DropDownStyle = ComboBoxStyle.DropDownList


        End If



        ' Shows only the text after the first "|", hiding the stored type prefix.
        If Me.ComentariosCuadroDeTexto.Text.Contains("|") Then
            Me.ComentariosCuadroDeTexto.Text = Me.ComentariosCuadroDeTexto.Text.Split("|")(1)
        End If
    End Sub

    ''' <summary>
    ''' Adds a payment. It needs a supplier and creates the header first in insert mode. The payment
    ''' form opens with the unpaid amount and a scheduled date of _FechaRecepcion plus the
    ''' supplier's credit days. For example, with an importe of 1000, 400 already paid and 30 credit
    ''' days, the form gets 600, scheduled 30 days after the latest reception date.
    ''' </summary>
    Private Sub tsbRecepcionesInsertar_Click(sender As Object, e As EventArgs) Handles tsbPagosInsertar.Click
        If Me.ProveedorIDComboSYBEMEX.SelectedValue = 0 Then
            MsgBox("Debe seleccionar un proveedor", 64 + 0, "Compras")
            Exit Sub
        End If
        If (Me.Text.Substring(0, 8) = "Insertar") Then
            Me.Insertar()
        End If
        Dim frm As New frmEntGastos
        frm.Text = "Insertar Pagos de compras"
        ' Both boxes hold text, and Visual Basic converts them to numbers for the subtraction; a
        ' non-numeric box throws here.
        frm._MontoTotal = Me.ImporteCompraCuadroDeTexto.Text - Me.MontoPagadoCuadroDeTexto.Text
        ' SetProveedorID must come before DevolverDiasCredito, which reads the credit days of that
        ' supplier.
        ctlProv.SetProveedorID(Me.ProveedorIDComboSYBEMEX.SelectedValue)
        frm.CargarDatos(0, 0, Now,
                        DateAdd("d", ctlProv.DevolverDiasCredito(), Me._FechaRecepcion),
                        True, False, 0, False, "", "Compras", Me.ctlCom.GetCompraID,
                        _MeseroID, 0, True, 1, ProveedorIDComboSYBEMEX.SelectedValue)
        frm.ShowDialog()
        dgvPagos.DataSource = ctlRecCom.devolverPagosXcompraID(ctlCom.GetCompraID)
        ' Selects column 1 of the last payment row after the reload.
        If dgvPagos.RowCount > 0 Then dgvPagos.CurrentCell = dgvPagos.Rows(dgvPagos.RowCount - 1).Cells(1)
        Me.reCalacularMontosPagos()
    End Sub

    Private Sub tsbRecepcionesModificar_Click(sender As Object, e As EventArgs) Handles tsbPagosModificar.Click
        Me.ModificarRecepciones()
    End Sub

    ''' <summary>
    ''' Opens the current payment in the payment form for editing. Null cells become 0 or Today, and
    ''' 0/1 flags say whether each date was present. Afterwards it reloads the payments, reselects
    ''' the same cell and refreshes the amount boxes. CompraID is passed without a null check, so
    ''' every payment listed here must carry it.
    ''' </summary>
    Public Sub ModificarRecepciones()

        Dim FilaActual As Integer
        Dim ColumnaActual As Integer

        FilaActual = dgvPagos.CurrentRow.Index
        ColumnaActual = dgvPagos.CurrentCell.ColumnIndex

        If FilaActual >= 0 Then
            Dim frm As New frmEntGastos
            frm.Text = "Modificar Pagos Compras"
            frm.CargarDatos(FilaActual,
                            If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("GastoID").Value), 0, Me.dgvPagos.Rows(FilaActual).Cells("GastoID").Value),
                            If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("FechaSalida").Value), Today, Me.dgvPagos.Rows(FilaActual).Cells("FechaSalida").Value),
                            If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("FechaProgramada").Value), Today, Me.dgvPagos.Rows(FilaActual).Cells("FechaProgramada").Value),
                            If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("FechaSalida").Value), 0, 1),
                            If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("FechaProgramada").Value), 0, 1),
                            If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("Monto").Value), 0, Me.dgvPagos.Rows(FilaActual).Cells("Monto").Value),
                            If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("RecibiFactura").Value), 0, Me.dgvPagos.Rows(FilaActual).Cells("RecibiFactura").Value),
                            If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("Observacion").Value), 0, Me.dgvPagos.Rows(FilaActual).Cells("Observacion").Value),
                            If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("TiposGastos").Value), 0, Me.dgvPagos.Rows(FilaActual).Cells("TiposGastos").Value), Me.dgvPagos.Rows(FilaActual).Cells("CompraID").Value, _MeseroID, If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("Cuentas").Value), 0, Me.dgvPagos.Rows(FilaActual).Cells("Cuentas").Value), False, If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("TipoCambio").Value), 0, Me.dgvPagos.Rows(FilaActual).Cells("TipoCambio").Value), If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("ProveedorID").Value), 0, Me.dgvPagos.Rows(FilaActual).Cells("ProveedorID").Value))
            frm.ShowDialog()
            dgvPagos.DataSource = ctlRecCom.devolverPagosXcompraID(ctlCom.GetCompraID)

            dgvPagos.CurrentCell = dgvPagos.Rows(FilaActual).Cells(ColumnaActual)
        Else
            MsgBox("Seleccione alguna celda")
        End If
        Me.reCalacularMontosPagos()

    End Sub

    Private Sub tsbRecepcionesVer_Click(sender As Object, e As EventArgs) Handles tsbPagosVer.Click
        Me.VerRecepciones()
    End Sub

    ''' <summary>
    ''' After a Yes answer, deletes the payment whose ID is in the first cell (GastoID), reloads the
    ''' grid and selects the row above. The amount boxes are refreshed even when the answer is No.
    ''' </summary>
    Private Sub tsbRecepcionesEliminar_Click(sender As Object, e As EventArgs) Handles tsbPagosEliminar.Click

        Dim FilaActual As Integer
        Dim ColumnaActual As Integer

        FilaActual = dgvPagos.CurrentRow.Index
        ColumnaActual = dgvPagos.CurrentCell.ColumnIndex

        If FilaActual >= 0 Then
            Dim resp As MsgBoxResult

            resp = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If resp = MsgBoxResult.Yes Then
                ctlRecCom.SetGastoID(CInt(dgvPagos.Rows(FilaActual).Cells.Item(0).Value))
                ctlRecCom.EliminarGasto()
                dgvPagos.DataSource = ctlRecCom.devolverPagosXcompraID(ctlCom.GetCompraID)
                If FilaActual > 0 Then
                    dgvPagos.CurrentCell = dgvPagos.Rows(FilaActual - 1).Cells(ColumnaActual)
                Else
                End If
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
        Me.reCalacularMontosPagos()
    End Sub

    ''' <summary>
    ''' Opens the current payment in view mode with the same argument mapping as
    ''' ModificarRecepciones; nothing is reloaded afterwards.
    ''' </summary>
    Public Sub VerRecepciones()

        Dim FilaActual As Integer

        FilaActual = dgvPagos.CurrentRow.Index

        If FilaActual >= 0 Then
            Dim frm As New frmEntGastos
            frm.Text = "Ver Pagos Compras"
            frm.CargarDatos(FilaActual,
                            If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("GastoID").Value), 0, Me.dgvPagos.Rows(FilaActual).Cells("GastoID").Value), If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("FechaSalida").Value), Today, Me.dgvPagos.Rows(FilaActual).Cells("FechaSalida").Value), If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("FechaProgramada").Value), Today, Me.dgvPagos.Rows(FilaActual).Cells("FechaProgramada").Value), If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("FechaSalida").Value), 0, 1), If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("FechaProgramada").Value), 0, 1), If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("Monto").Value), 0, Me.dgvPagos.Rows(FilaActual).Cells("Monto").Value), If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("RecibiFactura").Value), 0, Me.dgvPagos.Rows(FilaActual).Cells("RecibiFactura").Value), If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("Observacion").Value), 0, Me.dgvPagos.Rows(FilaActual).Cells("Observacion").Value), If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("TiposGastos").Value), 0, Me.dgvPagos.Rows(FilaActual).Cells("TiposGastos").Value),
                            Me.dgvPagos.Rows(FilaActual).Cells("CompraID").Value, _MeseroID, If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("Cuentas").Value), 0, Me.dgvPagos.Rows(FilaActual).Cells("Cuentas").Value),
                            False, If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("TipoCambio").Value), 0, Me.dgvPagos.Rows(FilaActual).Cells("TipoCambio").Value), If(IsDBNull(Me.dgvPagos.Rows(FilaActual).Cells("ProveedorID").Value), 0, Me.dgvPagos.Rows(FilaActual).Cells("ProveedorID").Value))
            frm.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If

    End Sub

    Private Sub dgvRecepcioness_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvPagos.RowsAdded
        HabilitarBotonesNivel1()
    End Sub

    Private Sub dgvRecepcioness_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvPagos.RowsRemoved
        HabilitarBotonesNivel1()
    End Sub

    ''' <summary>
    ''' Double-clicking a payment opens it read-only in Ver mode and for editing otherwise.
    ''' </summary>
    Private Sub dgvRecepcioness_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPagos.CellDoubleClick

        If Me.Text.Substring(0, 3) = "Ver" Then
            Me.VerRecepciones()
        Else
            Me.ModificarRecepciones()
        End If

    End Sub


    ''' <summary>
    ''' Asks before closing when the listed payments add up to less than the purchase total;
    ''' answering No keeps the form open. Both sides are rounded to whole units first, so small gaps
    ''' pass: payments of 99.6 against a total of 100.4 both round to 100 and the form closes
    ''' without asking. Every payment row counts here, paid or only scheduled, and TipoCambio is not
    ''' applied.
    ''' </summary>
    Private Sub frmEntCompras_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim suma As Double

        For i As Integer = 0 To dgvPagos.RowCount - 1
            suma += If(IsDBNull(Me.dgvPagos.Rows(i).Cells("monto").Value), 0, Me.dgvPagos.Rows(i).Cells("monto").Value)

        Next
        If Math.Round(suma) < Math.Round(Convert.ToDouble(Me.ImporteCompraCuadroDeTexto.Text)) Then
            Dim resp As MsgBoxResult
            ' The shortfall in the message uses the unrounded values, so it can show fractions.
            resp = MsgBox("No ha programado el pago total de la compra, faltan " & (Convert.ToDouble(Me.ImporteCompraCuadroDeTexto.Text) - suma).ToString & " Bs. desea salir? ", MsgBoxStyle.YesNo, " Salir ")
            If resp = MsgBoxResult.No Then
                e.Cancel = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Order matters: the remaining amount is computed from the boxes that the first two steps
    ''' fill.
    ''' </summary>
    Public Sub reCalacularMontosPagos()

        reCalcularDeuda()
        reCalcularDeudaProgramado()
        reCalcularDeudaSinProgramar()
    End Sub

    ''' <summary>
    ''' Writes to the paid box the sum of monto × TipoCambio over payments that have a FechaSalida.
    ''' For example, 100 at rate 6.96 plus 50 at rate 1 gives 746. A null TipoCambio counts as 0, so
    ''' that payment adds nothing.
    ''' </summary>
    Public Sub reCalcularDeuda()
        Dim MontoPagoTotal As Double
        For i As Integer = 0 To dgvPagos.RowCount - 1
            ' The date is converted to a string only to test whether it is present; DBNull maps to
            ' a value the length test treats as no date.
            Dim fecha As String = If(IsDBNull(Me.dgvPagos.Rows(i).Cells("FechaSalida").Value), "", Me.dgvPagos.Rows(i).Cells("FechaSalida").Value)

            If fecha.Length > 0 Then MontoPagoTotal += If(IsDBNull(Me.dgvPagos.Rows(i).Cells("monto").Value), 0, Me.dgvPagos.Rows(i).Cells("monto").Value) * If(IsDBNull(Me.dgvPagos.Rows(i).Cells("TipoCambio").Value), 0, Me.dgvPagos.Rows(i).Cells("TipoCambio").Value)
        Next
        MontoPagadoCuadroDeTexto.Text = MontoPagoTotal
    End Sub

    ''' <summary>
    ''' Same sum as reCalcularDeuda, but over rows that have a FechaProgramada. A row with both
    ''' dates counts in both the paid and the scheduled box.
    ''' </summary>
    Public Sub reCalcularDeudaProgramado()
        Dim MontoPagoTotal As Double
        For i As Integer = 0 To dgvPagos.RowCount - 1
            Dim fecha As String = If(IsDBNull(Me.dgvPagos.Rows(i).Cells("FechaProgramada").Value), "", Me.dgvPagos.Rows(i).Cells("FechaProgramada").Value)

            If fecha.Length > 0 Then MontoPagoTotal += If(IsDBNull(Me.dgvPagos.Rows(i).Cells("monto").Value), 0, Me.dgvPagos.Rows(i).Cells("monto").Value) * If(IsDBNull(Me.dgvPagos.Rows(i).Cells("TipoCambio").Value), 0, Me.dgvPagos.Rows(i).Cells("TipoCambio").Value)
        Next
        MontoProgramadoCuadroDeTexto.Text = MontoPagoTotal
    End Sub

    ''' <summary>
    ''' Remaining = total − (scheduled + paid); for example, 1000 − (300 + 400) = 300. If any box
    ''' fails to parse, the exception is swallowed and the previous remaining value stays.
    ''' </summary>
    Public Sub reCalcularDeudaSinProgramar()
        Try
            MontoRestanteCuadroDeTexto.Text = Double.Parse(ImporteCompraCuadroDeTexto.Text) - (Double.Parse(MontoProgramadoCuadroDeTexto.Text) + Double.Parse(MontoPagadoCuadroDeTexto.Text))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Chooses the report by configured style. One style gets a note that includes the user's name,
    ''' a second gets its own layout, and all others get the general purchase report with warehouse
    ''' and supplier. Errors are shown in a message box.
    ''' </summary>
    Private Sub butImprimirCuenta_Click(sender As Object, e As EventArgs) Handles butImprimirCuenta.Click
        Me.imprimio = True
        Try


            Dim frmInf As New FrmInforme
            If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Boliches137 Then
                Dim ctlMeseroNota As New ControlConsumoLib.ctlMeseros
                ' The user ID is set so that devolverNombre returns this user's name for the note.
                ctlMeseroNota.SetMeseroID(Me._MeseroID)


                frmInf.rptNotaSalidaCompras(ctlCom.GetCompraID(), ProveedorIDComboSYBEMEX.Text, ComentariosCuadroDeTexto.Text, Me.dtpFechaRecepcion.Value, Me.NroComprobanteCuadroDeTexto.Text, ctlMeseroNota.devolverNombre())
                frmInf.ShowDialog()
            ElseIf ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Boliches172 Then
                frmInf.ReporteComprasRalsaro(ctlCom.GetCompraID(), ComentariosCuadroDeTexto.Text)

                frmInf.ShowDialog()
            Else
                frmInf.ReporteCompras(ctlCom.GetCompraID(), ComentariosCuadroDeTexto.Text, cboAlmacen1.Text, ProveedorIDComboSYBEMEX.SelectedValue)
                frmInf.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ReporteComprasTicket(ctlCom.GetCompraID(), ComentariosCuadroDeTexto.Text)
    End Sub

    ''' <summary>
    ''' Prints a ticket straight to the account printer. It writes the header values loaded for the
    ''' purchase, then one row per product with name, quantity and unit cost, then cuts the paper.
    ''' If the printer is not found it shows a message and stops. Any other failure is shown in a
    ''' message instead of being thrown, so callers such as Guardar carry on.
    ''' </summary>
    Public Sub ReporteComprasTicket(ComproID As Integer, comentarios As String)
        Try
            Dim ctlCompDet As New ctlDetalleProductosCompra
            Dim ctlcompra As New ctlCompras
            Dim dts As New dtsComprasGastosNew
            Dim ComproNro As Integer
            Dim FComp As Date
            Dim prove As String = ""
            Dim imp As Double
            Dim imgFotos As String = ""

            ' Fills the first table of dts with this purchase's product rows, which the loop below
            ' prints.
            ctlCompDet.DevolverDataSetComproGastos(dts, "CampraGastos", ComproID)
            ' The number, date, supplier and amount printed below come back from this call through
            ' its arguments.
            ctlcompra.DevolverDatosComprasPorComprasID(ComproNro, FComp, prove, imp, ComproID, imgFotos)
            Dim ctlImpresoras As New ControlConsumoLib.ctlImpresoras
            Dim printer_found As Boolean = False

            Dim m_Report As PrinterClass = New PrinterClass(Application.StartupPath, ctlImpresoras.devolverImpresoraCuentaFisico(), printer_found, "Welravio Cuenta", False)
            ' The printer object reports through printer_found whether the configured printer
            ' exists, and nothing is printed without it.
            If printer_found = False Then
                MsgBox("No puedo encontrar la impresora " & ctlImpresoras.devolverImpresoraCuentaFisico())
                Exit Sub
            End If
            With m_Report
                .BigFont()
                .Bold = True
                .GotoSixth(2)


                .UnderlineOn()
                .WriteLine("        COMPRA")
                .UnderlineOff()
                .GotoSixth(1)
                .NormalBiggerFont()
                .WriteLine("Nro: " & ComproNro)


                .WriteLine("Proveedor: " & prove)
                .WriteLine("Fecha: " & FComp)
                .WriteLine("Importe: " & imp)
                .WriteLine("Comentarios: " & comentarios)
                .FeedPaper(2)
                .Bold = True
                .DrawLine()
                .GotoSixth(1)

                .WriteChars("Descripcion")
                .GotoSixth(4.0)
                .WriteChars("Cant.")
                .GotoSixth(5.5)
                .WriteChars("C.N.")
                .Bold = False
                .WriteLine("")
                .DrawLine()
                .NormalFont()


                For Each dr As DataRow In dts.Tables(0).Rows
                    .GotoSixth(1)
                    Dim predictable As String = ""
                    Dim vf As New Font("FontA1x1", 9)
                    Dim strWidth As Drawing.Size
                    Dim tamanho As Integer = 0
                    ' Trims the product name to fit the description column. Characters are added
                    ' one at a time and the text is measured at 9 points. Once the width exceeds
                    ' 155 pixels, the last two characters are dropped and the loop stops. For
                    ' example, if the 20th character pushes the width past the limit, the first 18
                    ' are printed. A name that fits is printed whole.
                    While tamanho < dr("Nombre").ToString.Length
                        predictable &= dr("Nombre").ToString.Substring(tamanho, 1)
                        strWidth = System.Windows.Forms.TextRenderer.MeasureText(predictable, vf)
                        If strWidth.Width > 155 Then
                            predictable = predictable.Substring(0, predictable.Length - 2)

                            Exit While
                        End If
                        tamanho += 1
                    End While

                    .WriteChars(predictable)
                    .GotoSixth(4.5)
                    ' Quantity and unit cost are rounded to three decimals and placed at fixed
                    ' column positions.
                    .WriteChars(CStr(Math.Round(dr("Cantidad"), 3)))
                    .GotoSixth(5.6)
                    .WriteChars(CStr(Math.Round(dr("CostoUnitario"), 3)))

                    .WriteLine("")
                Next

                .CutPaper()
                .EndDoc()
            End With
        Catch ex As Exception
            MsgBox("No es posible imprimir." & vbCrLf + _
                   "Error generado: " & ex.Message)
        End Try
        Me.MaximizeBox = True
    End Sub

    ''' <summary>
    ''' Handles Enter in the code box. For two configured styles, a 13-character code is read as a
    ''' label holding a product code and an amount, and the line is saved directly. Any other
    ''' length, or a product that is not found, falls back to meterProducto with the full text.
    ''' Other styles always use meterProducto. Errors play No.wav and show the message.
    ''' </summary>
    Private Sub txtCodigoProc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoProc.KeyPress
        Try
            If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Boliches202 Or ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Boliches512 Then
                Dim keyascii As Short = CShort(Asc(e.KeyChar))

                If keyascii = 13 Then
                    Dim codigo As String = txtCodigoProc.Text
                    ' A code that is not 13 characters long is treated as a plain product code.
                    If codigo.Length <> 13 Then
                        meterProducto(txtCodigoProc.Text)
                        Exit Sub
                    End If
                    Dim codProducto As String = ""
                    Dim codPesoVol As Double
                    If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Boliches202 Then
                        ' Example: "2012345001250" gives characters 1–4 "0123", converted to 123
                        ' (dropping the leading zero). Characters 7–9 "001" give 1 and characters
                        ' 10–12 "250" add 0.25, so codPesoVol is 1.25.
                        codProducto = codigo.Substring(1, 4)
                        codProducto = Convert.ToInt32(codProducto)
                        codPesoVol = codigo.Substring(7, 3) 'kilos
                        codPesoVol += CDbl(codigo.Substring(10, 3)) / 1000
                    ElseIf ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Boliches512 Then
                        ' This style uses characters 1–5 for the product, 6–9 for the whole part
                        ' and 10–12 for thousandths. For example, "2001230001500" gives product
                        ' 123 and 1 + 0.5 = 1.5.
                        codProducto = codigo.Substring(1, 5)
                        codProducto = Convert.ToInt32(codProducto)
                        codPesoVol = codigo.Substring(6, 4) 'kilos
                        codPesoVol += CDbl(codigo.Substring(10, 3)) / 1000

                    Else
                        MsgBox("No esta config")
                    End If

                    Dim CantidadNeto As Double = 0
                    ' This path checks for a missing purchase ID rather than the title before
                    ' creating the header, then enables the grids and refreshes the totals on the
                    ' new header.
                    If ctlCom.GetCompraID = 0 Then
                        Insertar()
                        Me.NroComprobanteCuadroDeTexto.EsUnicoID = ctlCom.GetCompraID
                        Me.HabilitarNiveles(True)
                        Me.HabilitarBotonesNivel1()
                        recalcularMonto()
                        reCalacularMontosPagos()

                    End If
                    Dim ctlp As New ctlProductos
                    Dim ProductoPesable As Integer = 0
                    ' Looks up the product by the code part. 0 means not found, and then the whole
                    ' scanned text goes to meterProducto instead.
                    Dim ProductoID As Integer = ctlp.cargarIdDesdeCodigo(codProducto, ProductoPesable)
                    If ProductoID = 0 Then
                        meterProducto(txtCodigoProc.Text)
                    Else
                        My.Computer.Audio.Play(Directory.GetCurrentDirectory() & "/beep.wav")

                        ctlp.CargarPrecio()

                        ' The scanned amount is divided by the product's price to get the
                        ' quantity; for example, 1.25 with a price of 25 gives 0.05.
                        CantidadNeto = codPesoVol / ctlp.getPrecio() 'precio = al precio kilo


                        Dim ctlDetCom As New ctlDetalleProductosCompra
                        ' Both cost arguments are 0 (the import passes its costs in these
                        ' positions), so a scanned line adds nothing to the total in
                        ' recalcularMonto.
                        ctlDetCom.GuardarDetalleProductoCompra(Now, Now, 0, 1, CantidadNeto, 0, ctlCom.GetCompraID, ProductoID, 0)
                        ctlp.SetProductoID(ProductoID)
                        ' Stock is increased in the selected warehouse by the computed quantity.
                        ctlp.anhadirStockProducto(CantidadNeto, Me.cboAlmacen1.SelectedValue)
                    End If


                    Me.dgvDetalleCompra.DataSource = ctlDetProCom.devolverDetalleProductosCompraXcompraID(ctlCom.GetCompraID)

                    recalcularMonto()

                    ' Clears and refocuses the box, ready for the next scan.
                    txtCodigoProc.Text = ""
                    txtCodigoProc.Focus()

                End If
            Else
                Dim keyascii As Short = CShort(Asc(e.KeyChar))
                If keyascii = 13 Then
                    meterProducto(txtCodigoProc.Text)
                End If

            End If
        Catch ex As Exception
            My.Computer.Audio.Play(Directory.GetCurrentDirectory() & "/No.wav")

            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Adds a line for a product found by code, through the line form with the product preselected.
    ''' In insert mode it creates the header first. The tab order is set so quantity is typed first,
    ''' then total cost and net cost. An unknown code only plays No.wav and leaves the text in the
    ''' box.
    ''' </summary>
    Public Sub meterProducto(ByVal codigo As String)
        If (Me.Text.Substring(0, 8) = "Insertar") Then
            Me.Insertar()
        End If

        Dim ctlp As New ctlProductos
        Dim ProductoPesable As Integer = 0
        Dim ProductoID As Integer = ctlp.cargarIdDesdeCodigo(codigo, ProductoPesable)
        If ProductoID > 0 Then
            Dim frm As New frmEntDetalleProductosCompra
            frm.Text = "Insertar Detalle Productos de Compras"

            frm.CargarDatos(0, 0, Now, Now, 0, 1, 0, 0, Me.ctlCom.GetCompraID, ProductoID,
                            0, Me.dgvGeneral, cboAlmacen1.SelectedValue)
            frm.CantidadCuadroDeTexto.TabIndex = 0
            frm.txtCostoTotal.TabIndex = 1
            frm.TxtCostoNeto.TabIndex = 2
            frm.CantidadCuadroDeTexto.Focus()
            frm.ShowDialog()

            Me.dgvDetalleCompra.DataSource = ctlDetProCom.devolverDetalleProductosCompraXcompraID(ctlCom.GetCompraID)
            If Me.dgvDetalleCompra.RowCount > 0 Then
                Me.dgvDetalleCompra.CurrentCell = Me.dgvDetalleCompra.Rows(Me.dgvDetalleCompra.RowCount - 1).Cells("Productos")
            End If

            txtCodigoProc.Text = ""
            txtCodigoProc.Focus()
            recalcularMonto()
            Me.reCalacularMontosPagos()

        Else
            My.Computer.Audio.Play(Directory.GetCurrentDirectory() & "/No.wav")
        End If
    End Sub

    ''' <summary>
    ''' Locks the warehouse while the purchase has lines, because each line's stock was added to the
    ''' warehouse selected at that time; with no lines the warehouse can be changed again.
    ''' </summary>
    Private Sub dgvDetalleCompra_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvDetalleCompra.DataSourceChanged
        If Me.dgvDetalleCompra.RowCount > 0 Then
            Me.cboAlmacen1.Enabled = False
        Else
            Me.cboAlmacen1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the discount calculator; its result is passed to the line form when the next line is
    ''' inserted.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim frm As New FrmCalcularDescuentoCompra
        frm.ShowDialog()
        Me.DescuentoCuadroDeTexto.Text = frm._Descuento
    End Sub

    ''' <summary>
    ''' Spreads the ICE amount over all lines by unit bought. The amount is divided by the total
    ''' quantity, and the result is added to each line's CostoUnitario and CostoBruto. For example,
    ''' 100 over lines of 10 and 15 units adds 4 to each unit cost. The change is written straight
    ''' to the stored lines; product costs and stock are not touched here.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim resp As MsgBoxResult

        resp = MsgBox("El ICE se aplicara a todos los productos existentes en la grilla y este cambio no se podra deshacer, esta Seguro ???? ", MsgBoxStyle.YesNo, " Aplicar ")
        If resp = MsgBoxResult.Yes Then
            Dim PreCostoBruto As Double = 0
            Dim PreCostoNeto As Double = 0

            Dim TotalCantidadComprada As Double = 0
            Dim nuevoCosto As Double = 0
            For i As Integer = 0 To dgvDetalleCompra.Rows.Count - 1
                TotalCantidadComprada += dgvDetalleCompra.Rows(i).Cells("Cantidad").Value

            Next
            nuevoCosto = ControlConsumoLib.VariableGeneral.NZ(MontoICECuadroDeTexto.Text, 0) / TotalCantidadComprada 'esto genera el costo que hay que sumar a cada producto

            For i As Integer = 0 To dgvDetalleCompra.Rows.Count - 1
                PreCostoNeto = dgvDetalleCompra.Rows(i).Cells("CostoUnitario").Value + nuevoCosto
                PreCostoBruto = dgvDetalleCompra.Rows(i).Cells("CostoBruto").Value + nuevoCosto
                ' Each line is updated by its own DetalleProductoCompraID, read from the row being
                ' processed.
                ctlDetProCom.SetDetalleProductoCompraID(dgvDetalleCompra.Rows(i).Cells("DetalleProductoCompraID").Value)
                ctlDetProCom.ActualizarCostos(PreCostoNeto, PreCostoBruto)
            Next
        End If
        Me.dgvDetalleCompra.DataSource = ctlDetProCom.devolverDetalleProductosCompraXcompraID(ctlCom.GetCompraID)
        Me.recalcularMonto()
        Me.reCalacularMontosPagos()
        MontoICECuadroDeTexto.Text = 0
        MsgBox("ICE aplicado")
    End Sub

    ''' <summary>
    ''' Shows the discount group only while the box is checked.
    ''' </summary>
    Private Sub chbDescuento_CheckedChanged(sender As Object, e As EventArgs) Handles chbDescuento.CheckedChanged
        If chbDescuento.Checked = True Then
            gbDescuento.Visible = True
        Else
            gbDescuento.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the ICE group only while the box is checked.
    ''' </summary>
    Private Sub chbICE_CheckedChanged(sender As Object, e As EventArgs) Handles chbICE.CheckedChanged
        If chbICE.Checked = True Then
            gbICE.Visible = True
        Else
            gbICE.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A confirmed search reloads the supplier list and selects the supplier by ID and name. A
    ''' cancelled search clears the selection, which Guardar and payment insertion then reject.
    ''' </summary>
    Private Sub BtnBuscar_Click(sender As Object, e As EventArgs) Handles BtnBuscar.Click
        Dim frm As New FormBuscarProveedores
        frm.ShowDialog()
        If frm.DialogResult = Windows.Forms.DialogResult.OK Then
            PropiedadesGenerales.RellenarComboBox(ProveedorIDComboSYBEMEX, ctlProv.devolverProveedoresPorNombreEmpresa, True, "")
            ProveedorIDComboSYBEMEX.SelectedValue = frm._ProveedorID
            ProveedorIDComboSYBEMEX.Text = frm.resultadoNombreEmpresa
        Else
            ProveedorIDComboSYBEMEX.SelectedValue = 0
        End If
    End Sub

    ''' <summary>
    ''' Imports product lines from a spreadsheet. It uses NombreProducto, Cantidad, Categoria,
    ''' CostoUnitNeto and CostoUnitBruto, plus Codigo and PrecioVenta when those columns are
    ''' present. A first pass checks that every row with a quantity matches exactly one product. For
    ''' one style missing products are then created; for the others any mismatch aborts before
    ''' anything is written. Only after that is the header created and each line saved, with stock,
    ''' cost and price updated.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim ff1 As New OpenFileDialog
        ff1.InitialDirectory = "My Documents:\"
        ff1.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        ff1.FilterIndex = 2
        ff1.RestoreDirectory = True

        Dim varArchivo As String = ""
        If ff1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            varArchivo = ff1.FileName
        End If


        ' Locked up front because the stock for every imported line goes to the warehouse selected
        ' now.
        cboAlmacen1.Enabled = False

        Dim ctlp As New ctlProductos
        ' Products that are not deleted, not preparations and not combos, with current stock as
        ' Cantidad. Sheet rows are matched against this table in memory.
        Dim dtproductos As DataTable = BD.ConsultaVer("id,  codigo, Nombre, Costo, CostoBruto, (" & ctlp.devolverStocksXXX & ") as Cantidad", "Productos",
                                                        "borrado=" & VariableGeneral.armarBolean(False) & " And TienePreparacion=" & VariableGeneral.armarBolean(False) & " And esCombo=" & VariableGeneral.armarBolean(False))
        ' Categories, used to find the category named in the sheet for a product that has to be
        ' created.
        Dim dt2 As DataTable = ctlp.devolverTipoProductosPorDescripcion
        Try

            Dim ds As DataSet = New DataSet()

            Dim cadconexion As String


            cadconexion = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & varArchivo &
                ";" & "Extended Properties=Excel 12.0;"


            Dim olecn As New OleDb.OleDbConnection(cadconexion)
            Dim oleda As New OleDb.OleDbDataAdapter
            Dim olecmd As New OleDb.OleDbCommand
            olecmd.Connection = olecn
            ' Reads Sheet1 from cell A1 onward; the provider takes the first row as column names,
            ' which the column lookups below rely on.
            olecmd.CommandText = "SELECT * FROM [Sheet1$A1:ZZ]"
            oleda.SelectCommand = olecmd
            oleda.Fill(ds, "Importando")

            Dim Dt As DataTable

            Dt = ds.Tables(0)
            Dim hayprecio As Boolean = Dt.Columns.Contains("PrecioVenta")
            Dim hayCodigo As Boolean = Dt.Columns.Contains("Codigo")
            Dim nohayproducto As Boolean = True
            Dim mensaje As String = ""
            Dim faltacategoria As String = ""
            For i As Integer = 0 To Dt.Rows.Count - 1
                Dim nombrepro As String = Dt.Rows(i)("NombreProducto").ToString.Trim()
                Dim codpro As String = ""
                If hayCodigo Then codpro = Dt.Rows(i)("Codigo").ToString.Trim()
                ' A null Cantidad becomes -1, so that row is skipped in every pass.
                Dim cantidad As Double = ControlConsumoLib.VariableGeneral.NZ(Dt.Rows(i)("Cantidad"), -1)
                If cantidad >= 0 Then
                    ' Quotes are doubled for the DataTable filter syntax. Without wildcards, like
                    ' compares the whole trimmed name or code.
                    Dim r() As DataRow = dtproductos.Select("TRIM(Nombre) like '" & nombrepro.Replace("'", "''") & "'" & If(codpro.Length > 0, " or TRIM(Codigo) like '" & codpro.Replace("'", "''") & "'", ""))
                    ' Exactly one match is the accepted case and needs nothing here.
                    If r.Count = 1 Then
                    ElseIf r.Count = 0 Then
                        mensaje &= "No existe el producto " & nombrepro
                        Dim r2() As DataRow = dt2.Select("TRIM(Descripcion) like '" & Dt.Rows(i)("Categoria").ToString.Replace("'", "''") & "'")
                        ' Collects the categories named for missing products that do not exist
                        ' yet.
                        If r2.Count = 0 Then faltacategoria &= " " & Dt.Rows(i)("Categoria") & vbCr
                        nohayproducto = False
                    Else
                        mensaje &= "Hay mas de un producto con ese mismo nombre " & nombrepro & " o codigo " & codpro & vbCr
                        nohayproducto = False
                    End If
                End If
            Next


            ' For this style missing products are created instead of rejected, but only if every
            ' category they need already exists. Otherwise the missing categories are listed and
            ' nothing is imported.
            If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Boliches187 Then
                If nohayproducto = False Then
                    If faltacategoria.Length > 0 Then
                        MsgBox("Debe crear a mano estas categorias:" & vbCr & faltacategoria)
                        nohayproducto = False
                        Exit Sub
                    End If

                    For i As Integer = 0 To Dt.Rows.Count - 1
                        Dim nombrepro As String = Dt.Rows(i)("NombreProducto").ToString.Trim()
                        Dim codpro As String = ""
                        If hayCodigo Then codpro = Dt.Rows(i)("Codigo").ToString.Trim()
                        Dim cantidad As Double = ControlConsumoLib.VariableGeneral.NZ(Dt.Rows(i)("Cantidad"), -1)
                        If cantidad >= 0 Then
                            Dim r() As DataRow = dtproductos.Select("TRIM(Nombre) like '" & nombrepro.Replace("'", "''") & "'" & If(codpro.Length > 0, " or TRIM(Codigo) like '" & codpro.Replace("'", "''") & "'", ""))
                            If r.Count = 0 Then
                                Dim r2() As DataRow = dt2.Select("TRIM(Descripcion) like '" & Dt.Rows(i)("Categoria").ToString.Replace("'", "''") & "'")
                                ctlp.SetProductoID(0)
                                ' Creates the product with its name, code and the ID of the first
                                ' matching category (r2(0)(0)); the other arguments are fixed
                                ' values.
                                ctlp.Save(nombrepro, "", 0, Now, 0, 0, 0, False, True, r2(0)(0),
                                                          False, False, False, 0,
                                                          codpro, False, 0, 0, 0, 0, "", "", "", 0, False, 0, 0, 0, 0, 0, 0, 0,
                                                          Nothing, "", False, 0, 0, 0, 0, 0, False, "",
                                                          False, False, False)
                            End If
                        End If
                    Next
                    ' Reloaded so the final pass finds the products that were just created.
                    dtproductos = BD.ConsultaVer("id,  codigo, Nombre, Costo, CostoBruto, (" & ctlp.devolverStocksXXX & ") as Cantidad", "Productos",
                                                           "borrado=" & VariableGeneral.armarBolean(False) & " And TienePreparacion=" & VariableGeneral.armarBolean(False) & " And esCombo=" & VariableGeneral.armarBolean(False))
                    nohayproducto = True
                End If
            Else
                ' For other styles, any unknown or ambiguous product stops the import before
                ' anything is written.
                If nohayproducto = False Then
                    MsgBox(mensaje)
                    Exit Sub
                End If
            End If
            ' The header is created only now, after validation, so an aborted import leaves no
            ' empty purchase.
            If Me.Text.Substring(0, 8) = "Insertar" Then
                Me.Insertar()
            End If

            For i As Integer = 0 To Dt.Rows.Count - 1
                Dim nombrepro As String = Dt.Rows(i)("NombreProducto").ToString.Trim()
                Dim codpro As String = ""
                If hayCodigo Then codpro = Dt.Rows(i)("Codigo").ToString.Trim()
                Dim cantidad As Double = ControlConsumoLib.VariableGeneral.NZ(Dt.Rows(i)("Cantidad"), -1)
                If cantidad >= 0 Then
                    Dim r() As DataRow = dtproductos.Select("TRIM(Nombre) like '" & nombrepro.Replace("'", "''") & "'" & If(codpro.Length > 0, " or TRIM(Codigo) like '" & codpro.Replace("'", "''") & "'", ""))
                    If r.Count = 1 Then

                        'cargamos el costo
                        Dim costouni As Double
                        ' A product with no cost yet takes the sheet's net cost. Otherwise, when
                        ' weighted averaging is enabled, the new cost is (stock × cost + quantity
                        ' × sheet cost) / (stock + quantity). For example, stock 10 at 5 plus 5
                        ' more at 8 gives (50 + 40) / 15 = 6.
                        If r(0)("costo") = 0 Then
                            costouni = Dt.Rows(i)("CostoUnitNeto")
                        Else
                            If ControlConsumoLib.VariableGeneral.getUsaPromedioPonderado Then
                                costouni = ((r(0)("cantidad") * r(0)("costo")) + (Dt.Rows(i)("Cantidad") * Dt.Rows(i)("CostoUnitNeto"))) / (r(0)("Cantidad") + Dt.Rows(i)("Cantidad"))
                            Else
                                costouni = Dt.Rows(i)("CostoUnitNeto")
                            End If
                        End If

                        'obtiene el costo bruto
                        Dim costouniBruto As Double
                        ' The gross cost follows the same rule using CostoBruto and
                        ' CostoUnitBruto.
                        If r(0)("costoBruto") = 0 Then
                            costouniBruto = Dt.Rows(i)("CostoUnitBruto")
                        Else
                            If ControlConsumoLib.VariableGeneral.getUsaPromedioPonderado Then
                                costouniBruto = ((r(0)("cantidad") * r(0)("CostoBruto")) + (Dt.Rows(i)("Cantidad") * Dt.Rows(i)("CostoUnitBruto"))) / (r(0)("Cantidad") + Dt.Rows(i)("Cantidad"))
                            Else
                                costouniBruto = Dt.Rows(i)("CostoUnitBruto")
                            End If
                        End If

                        Dim ctlp2 As New ctlDetalleProductosCompra
                        ' The line stores the sheet's own costs, while the product receives the
                        ' averaged costs below.
                        ctlp2.GuardarDetalleProductoCompra(Now, Now, 0, 1, cantidad, Dt.Rows(i)("CostoUnitNeto"), Me.ctlCom.GetCompraID, r(0)("ID"), Dt.Rows(i)("CostoUnitBruto"))
                        ctlp.SetProductoID(r(0)("ID"))
                        ' Stock is added for the imported quantity; the average above used the
                        ' stock read into dtproductos before this row.
                        ctlp.anhadirStockProducto(Dt.Rows(i)("Cantidad"), Me.cboAlmacen1.SelectedValue)


                        ctlp.modificarCosto(costouni)
                        ctlp.modificarCostoBruto(costouniBruto)
                        ctlp.modificarCostoProductosYPreparacionesByProductoNOseUSAmas()
                        If hayprecio Then
                            ' A PrecioVenta of 0 or less leaves the product's price unchanged.
                            If Dt.Rows(i)("PrecioVenta") > 0 Then
                                ctlp.modificarPrecio(Dt.Rows(i)("PrecioVenta"))
                            End If

                        End If

                    Else
                        ' Reached when the name or code matches more than one product; that row is
                        ' skipped and the loop continues.
                        MsgBox("Hay productos duplicados, por nombre  " & nombrepro & " o codigo " & codpro)
                    End If


                End If

            Next
            Dt = Nothing


            ' Reloads the lines and selects the last one, then trims the comment the same way as
            ' after a manual insert.
            Me.dgvDetalleCompra.DataSource = ctlDetProCom.devolverDetalleProductosCompraXcompraID(ctlCom.GetCompraID)
            If Me.dgvDetalleCompra.RowCount > 0 Then
                Me.dgvDetalleCompra.CurrentCell = Me.dgvDetalleCompra.Rows(Me.dgvDetalleCompra.RowCount - 1).Cells("Productos")
            End If
            If Me.ComentariosCuadroDeTexto.Text.Contains("|") Then
                Me.ComentariosCuadroDeTexto.Text = Me.ComentariosCuadroDeTexto.Text.Split("|")(1)
            End If
            ' The total and the amount boxes are recomputed once, after all rows have been saved.
            recalcularMonto()
            Me.reCalacularMontosPagos()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rejects a reception date earlier than the last inventory adjustment. The user is told the
    ''' adjustment date, the picker is reset to now and focus returns to it. When no adjustment
    ''' exists, any date is accepted.
    ''' </summary>
    Private Sub FechaRecepcionDateTimePicker_Leave(sender As Object, e As EventArgs) Handles dtpFechaRecepcion.Leave


        Dim ctlaj As New ControlConsumoLib.ctlAjustes
        Dim fechamayor As Date? = ctlaj.getLastDate()

        If fechamayor.HasValue Then
            If Me.dtpFechaRecepcion.Value < fechamayor Then
                MsgBox("No puede hacer una compra en una fecha anterior por que ya hay un ajuste de inventario en fecha " & fechamayor, 64 + 0, "Welravio")
                Me.dtpFechaRecepcion.Value = Now
                Me.dtpFechaRecepcion.Focus()
            End If
        End If

    End Sub


End Class
