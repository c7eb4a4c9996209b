' Shows the product catalogue in a grid and opens the product editor, category, printer and rule
' forms from it. loadGrid is the one place that reloads the table into tbProd. It reapplies the
' previous sort, hides columns and buttons according to the user type and the global style
' settings, and formats numeric columns. buscar narrows that table through its
' DefaultView.RowFilter, using the column of the current cell. While the Editar Precios toggle is
' on, CellBeginEdit records a price or commission and CellEndEdit saves it only if it changed. On
' closing, the form runs three catalogue consistency checks and lists the products that fail them.
Imports System.ComponentModel
Imports ControlConsumoLib
Imports ConfigRennelor.configuration

Public Class frmProductos

    Inherits ControlConsumo.FrmAheredar2
    Dim ApiClientePedidosYaMenu As ReceptionSdk.ApiClient

    ''' <summary>
    ''' Shared by search, barcode change, delete and inline price editing; each caller sets the
    ''' product ID on it with SetProductoID before calling an update method.
    ''' </summary>
    Private ReadOnly ctlPro As New ControlConsumoLib.ctlProductos
    Public _tipoUsuarioId As Integer
    Public _MeseroId As Integer
    ''' <summary>
    ''' Stays True until the end of frmProductos_Load, so the chbAlaVenta and category handlers do
    ''' not reload the grid while the form is still being built.
    ''' </summary>
    Dim loading As Boolean = True
    ''' <summary>
    ''' Table bound to dgvProductos; buscar filters it through DefaultView instead of querying
    ''' again, so it must be loaded before a search runs.
    ''' </summary>
    Dim tbProd As DataTable
    ''' <summary>
    ''' Column index buscar falls back to when no cell is current, which is the case just after
    ''' loadGrid clears the selection.
    ''' </summary>
    Dim _lastColumn As Integer = 0
    ''' <summary>
    ''' Value of the edited cell as it was when editing began; CellEndEdit compares against it so
    ''' that an unchanged value causes no database write.
    ''' </summary>
    Dim precioOriginal As Double = 0
    Dim ComisionOriginal As Double = 0

    ''' <summary>
    ''' The consolidate-branches checkbox is shown only when at least one external warehouse with a
    ''' connection exists. In supermarket mode the grid is not filled here; it is first loaded when
    ''' a search runs.
    ''' </summary>
    Private Sub frmProductos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Productos"
        Dim objctlAlmacen As New ControlConsumoLib.ctlAlmacenes
        Dim datos As DataTable = objctlAlmacen.DevolverTodosAlmacenesExternosConConexion()

        If (datos.Rows.Count > 0) Then

            chbConsolidarSuc.Visible = True

        Else
            chbConsolidarSuc.Visible = False
        End If

        cargarGrillaPredefinida(dgvGeneral, dgvProductos)
        If gSupermercado Then

        Else
            loadGrid()
        End If

        ' The condition is true when _tipoUsuarioId is 1, 7 or 8. For example, 7 makes the inner
        ' test (7<>1 AndAlso 7<>7) False, so Not gives True; 5 makes it True, so the recipe import
        ' and price editing stay hidden.
        If Not (_tipoUsuarioId <> 1 AndAlso _tipoUsuarioId <> 7) OrElse _tipoUsuarioId = 8 Then
            ImportarRecetasToolStripMenuItem.Visible = True
            butEditarPrecios.Visible = True
        Else
            ImportarRecetasToolStripMenuItem.Visible = False
            butEditarPrecios.Visible = False

            butCategorias.Visible = False
            butImpresoras.Visible = False


        End If

        If gSoloFacturacionGrande Then

            butNuevo.Visible = False
            butModificar.Visible = False

        End If


        chbConsolidarSuc.BackColor = Color.LightGray
        chbAlaVenta.BackColor = Color.LightGray
        dgvProductos.AllowUserToOrderColumns = True
        dgvProductos.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        ' Handlers that check this flag may reload the grid from here on.
        loading = False

        If dgvProductos.RowCount > 0 Then
            dgvProductos.CurrentCell = dgvProductos.Rows(0).Cells("Nombre")
        End If
        If gMODO_ACCESS = 1 Then
            PonerRoductosEnMinusculasToolStripMenuItem.Visible = False
        End If


        bdnGeneral.ContextMenuStrip = MiMenu


    End Sub

    ''' <summary>
    ''' A right-click selects the clicked row and cell before showing the context menu, so menu
    ''' actions work on the row under the mouse and not on an older selection. A right-click on the
    ''' header row is ignored.
    ''' </summary>
    Private Sub dgvProductos_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvProductos.CellMouseClick
        If e.Button = MouseButtons.Right Then
            If e.RowIndex < 0 Then Exit Sub

            dgvProductos.ClearSelection()
            dgvProductos.Rows(e.RowIndex).Selected = True
            dgvProductos.CurrentCell = dgvProductos.Rows(e.RowIndex).Cells(e.ColumnIndex)
            MiMenu.Show(Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' Rebinding can replace the grid's columns, so the sorted column and its direction are saved
    ''' before the reload and looked up again by name afterwards.
    ''' </summary>
    Public Overrides Sub loadGrid()

        Dim sortedColumn As DataGridViewColumn = dgvProductos.SortedColumn
        Dim sortDirection As ListSortDirection

        If Not (sortedColumn Is Nothing) Then
            If (dgvProductos.SortOrder = SortOrder.Ascending) Then
                sortDirection = ListSortDirection.Ascending
            Else
                sortDirection = ListSortDirection.Descending
            End If
        End If


        If gSupermercado Then
            ' In supermarket mode the text in txtCodigo is passed to the query as well, so only
            ' matching products come back; otherwise the full list is loaded and narrowed later by
            ' buscar.
            tbProd = ctlPro.devolverProductos(chbAlaVenta.Checked, txtCodigo.Text)
        Else
            tbProd = ctlPro.devolverProductos(chbAlaVenta.Checked, "")
        End If

        dgvProductos.DataSource = tbProd
        filterManager.ActivateAllFilters(False)

        dgvProductos.Columns("ID").Visible = False
        If (Not butEditarPrecios.Checked) Then
            dgvProductos.Columns("Comision").Visible = False
        End If

        dgvProductos.Columns("Codigo").Visible = True
        dgvProductos.Columns("Descripcion").Visible = False

        ' And binds tighter than Or here, so this reads (user type not 1 and not 3 and style 361)
        ' Or lite version. In the lite version the stock column is always hidden; with style 361
        ' it is hidden for every user type except 1 and 3.
        If _tipoUsuarioId <> 1 And _tipoUsuarioId <> 3 And gStyleBoliches1 = 361 Or gVersionLite Then
            dgvProductos.Columns("Stock").Visible = False
        End If
        If Not gManejaComidaKilo Then
            dgvProductos.Columns("esPorPeso").Visible = False
        Else
            dgvProductos.Columns("esPorPeso").Visible = True
        End If
        If gStyleBoliches1 = 172 Then
            dgvProductos.Columns("Orden").Visible = True
        Else
            dgvProductos.Columns("Orden").Visible = False
        End If
        If gStyleBoliches1 = 557 Then

            dgvProductos.Columns("TienePreparacion").Visible = False
            dgvProductos.Columns("Habilitado").Visible = False

        Else
            dgvProductos.Columns("Costo").Visible = False
        End If


        dgvProductos.Columns("TienePreparacion").HeaderText = "Tiene Preparacion"
        dgvProductos.Columns("TiposProductos").HeaderText = "Tipos Productos"

        ' The saved column belongs to the old binding, so the matching column of the new binding
        ' is found by name and the sort is applied again. Sorting does not set the header arrow
        ' here, so it is set explicitly.
        If sortedColumn IsNot Nothing Then
            For x As Integer = 0 To dgvProductos.Columns.Count - 1
                If sortedColumn.Name = dgvProductos.Columns(x).Name Then
                    sortedColumn = dgvProductos.Columns(x)
                    Exit For
                End If
            Next

            dgvProductos.Sort(sortedColumn, sortDirection)

            If sortDirection = ListSortDirection.Ascending Then
                sortedColumn.HeaderCell.SortGlyphDirection = SortOrder.Ascending
            Else
                sortedColumn.HeaderCell.SortGlyphDirection = SortOrder.Descending
            End If

        End If


        With dgvProductos
            Dim i As Integer
            ' Integer columns get thousands grouping with no decimals. Double and Decimal columns
            ' allow up to two decimals. Because every digit in these formats is optional, a value
            ' of 0 is shown as an empty cell.
            For i = 0 To .ColumnCount - 1


                If (.Columns(i).ValueType IsNot Nothing) Then
                    If .Columns(i).ValueType.Name.ToString.Contains("Int") Then

                        .Columns(i).DefaultCellStyle.Format = "###,###,###"
                    ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###.##"
                    End If
                End If

            Next
            .ClearSelection()
            ' Clearing the current cell makes buscar fall back to _lastColumn until a row is
            ' selected again below.
            .CurrentCell = Nothing

        End With
        If tbProd Is Nothing Then
            BindingNavigatorCountItem.Text = " # 0"
        Else
            ' Counts every row in the table, not only the rows a RowFilter leaves visible.
            BindingNavigatorCountItem.Text = "# " & tbProd.Rows.Count
        End If

        If gSupermercado Then
            chbCodigo.Visible = True
        End If
        If gStyleBoliches1 = 166 And _tipoUsuarioId = 13 Then
            butVer.Visible = False
            butModificar.Visible = False
        End If
        If gStyleBoliches1 = 309 Or gStyleBoliches1 = 174 Then
            If _tipoUsuarioId <> 1 Then
                butNuevo.Visible = False
            End If
            If _tipoUsuarioId = 7 Then
                butModificar.Visible = False
            End If
        End If


        If gStyleBoliches1 = 221 And _tipoUsuarioId = 7 Then
            butModificar.Visible = True
        End If

        If gStyleBoliches1 = 292 Then
            If (_tipoUsuarioId = 3) Then
                butModificar.Visible = True
                butNuevo.Visible = False
                ' Limits this user type to two product categories. A later search in buscar
                ' replaces this RowFilter.
                tbProd.DefaultView.RowFilter = "TiposProductos like 'PENSIONADOS' Or TiposProductos like 'MENU DEL DIA'"
            End If
        End If
        If dgvProductos.RowCount > 0 Then
            dgvProductos.CurrentCell = dgvProductos.Rows(0).Cells("Nombre")
        End If
    End Sub


    ''' <summary>
    ''' Enter (character code 13) runs the same search as the find button.
    ''' </summary>
    Private Sub txtCodigo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        Dim kcode As Short = Asc(e.KeyChar)

        Select Case kcode
            Case 13
                buscar()
        End Select
    End Sub

    ''' <summary>
    ''' Filters the grid on the column of the current cell, or on the column last searched when no
    ''' cell is current. Text columns use a substring LIKE, and numeric columns need an exact
    ''' number. In supermarket mode the grid is reloaded first. If the typed text matches a product
    ''' code, that product opens straight away in the editor.
    ''' </summary>
    Sub buscar()
        Dim columna As Integer = 0
        Dim columname As String = ""
        If gSupermercado Then
            ' loadGrid ends by selecting the Nombre cell of the first row, so after this reload
            ' the search runs on the Nombre column.
            loadGrid()
        End If
        If (dgvProductos.CurrentCell Is Nothing) Then
            columna = _lastColumn
            columname = dgvProductos.Columns(columna).Name
        Else
            columna = dgvProductos.CurrentCell.ColumnIndex
            columname = dgvProductos.Columns(columna).Name
        End If
        _lastColumn = columna


        Dim tipo = dgvProductos.Columns(columna).GetType

        Dim nummerico As Boolean = False
        If dgvProductos.Columns(columna).ValueType.Name.ToString.Contains("Int") Then
            nummerico = True
        ElseIf dgvProductos.Columns(columna).ValueType.Name = "Double" Or dgvProductos.Columns(columna).ValueType.Name = "Decimal" Then
            nummerico = True
        End If
        Dim bt As New Syncfusion.Windows.Forms.BannerTextInfo
        bt.Text = "Buscar x " & columname

        BannerTextProvider1.SetBannerText(txtCodigo, bt)


        ' A single quote would end the quoted literal in the RowFilter expression, so it is
        ' replaced by a backtick before the filter is built.
        txtCodigo.Text = txtCodigo.Text.Replace("'", "`")
        If columname <> "ID" Then
            If txtCodigo.Text.Length = 0 Then

                ' With an empty search box the filter becomes nombre like '%%', which matches
                ' every name and so shows the whole list again.
                tbProd.DefaultView.RowFilter = "nombre like '%" + txtCodigo.Text + "%'"
            Else
                ' For numeric columns only a numeric entry produces a filter. For example,
                ' searching Precio for "150" gives "Precio = 150", while searching it for "abc"
                ' falls back to "1=1", which shows all rows.
                If nummerico Then

                    If IsNumeric(txtCodigo.Text) Then
                        tbProd.DefaultView.RowFilter = columname & " = " & txtCodigo.Text
                    Else
                        tbProd.DefaultView.RowFilter = "1=1"

                    End If
                Else
                    tbProd.DefaultView.RowFilter = columname & " like '%" + txtCodigo.Text + "%'"
                End If
            End If

            Try
                If dgvProductos.RowCount > 0 Then
                    ' Puts the cursor back on the searched column in the first row that is still
                    ' visible, so the next search uses the same column. An error while selecting
                    ' the cell is ignored.
                    dgvProductos.CurrentCell = dgvProductos.Rows(0).Cells(_lastColumn)

                End If

            Catch ex As Exception

            End Try


        End If


        If txtCodigo.Text.Length = 0 Then Exit Sub
        If gSupermercado Then
            ' A result greater than zero is taken as the ID of the product with that code. The
            ' editor is opened modally, and the box is cleared afterwards so the next scan starts
            ' empty.
            Dim idprodu = ctlPro.BuscarProductosXCodigo(txtCodigo.Text)

            If idprodu > 0 Then
                Dim frm As New frmEntProductos

                frm.Text = "Modificar Productos"

                frm.CargarDatos(idprodu, chbConsolidarSuc.Checked)

                frm._tipoUsuarioId = _tipoUsuarioId
                frm._MeseroId = _MeseroId
                frm.ShowDialog()

                If frm.DialogResult = DialogResult.OK Then loadGrid()

                txtCodigo.Text = ""


            End If


        End If


    End Sub

    ''' <summary>
    ''' Replaces the barcode of the product in the current row. InputBox returns an empty string
    ''' when the prompt is cancelled, and in that case nothing is changed. The grid is reloaded in
    ''' every case.
    ''' </summary>
    Sub CambiarCodigo()

        Dim fila As Integer
        Dim columna As Integer
        fila = dgvProductos.CurrentRow.Index
        columna = dgvProductos.CurrentCell.ColumnIndex

        If fila >= 0 Then
            Dim ProductoID As Integer = Convert.ToInt32(dgvProductos.Rows(fila).Cells("ID").Value.ToString)
            ctlPro.SetProductoID(ProductoID)
            Dim nuevoCodigo = InputBox("Introduzca el nuevo Codigo de Barra", "Codigo Barra", "")

            If nuevoCodigo <> "" Then
                ' A code that already exists is rejected, except when gStyleBoliches1 is 537,
                ' which allows duplicate codes.
                If Not ctlPro.ExisteCodigo(nuevoCodigo) Or gStyleBoliches1 = 537 Then

                    ctlPro.modificarCodigo(nuevoCodigo)
                Else
                    MsgBox("Ese codigo ya existe")
                End If
            End If
        End If

        loadGrid()

    End Sub


    ''' <summary>
    ''' CargarDatos(0, ...) opens the editor for a new product. The new product's enabled flag
    ''' starts out matching the "a la venta" filter, so it appears in the current list. The grid is
    ''' reloaded whatever the dialog result is.
    ''' </summary>
    Public Overrides Sub Insertar()
        If chbConsolidarSuc.Visible And chbConsolidarSuc.Checked = False Then
            MsgBox("Los cambios se haran solamente en este local, si quiere que sean para todos marque CONSOLIDAR SUCURSALES")
        End If


        Dim frm As New frmEntProductos

        frm.Text = "Insertar Productos"

        frm.CargarDatos(0, chbConsolidarSuc.Checked)
        frm.chbHabilitado.Checked = chbAlaVenta.Checked
        frm._tipoUsuarioId = _tipoUsuarioId
        frm._MeseroId = _MeseroId
        frm.ShowDialog()

        loadGrid()
    End Sub

    ''' <summary>
    ''' Opens the editor for the product in the current row and reloads only if the dialog returns
    ''' OK. Afterwards it selects the same row and column index again. Any exception in this method
    ''' ends it without a message.
    ''' </summary>
    Public Overrides Sub Modificar()
        Try
            If (dgvProductos.CurrentRow Is Nothing) Then Exit Sub

            If chbConsolidarSuc.Visible And chbConsolidarSuc.Checked = False Then
                MsgBox("Los cambios se haran solamente en este local, si quiere que sean para todos marque CONSOLIDAR SUCURSALES")

            End If


            Dim fila As Integer
            Dim columna As Integer
            fila = dgvProductos.CurrentRow.Index
            columna = dgvProductos.CurrentCell.ColumnIndex

            If fila >= 0 Then
                Dim frm As New frmEntProductos
                frm.Text = "Modificar Productos"

                frm.CargarDatos(dgvProductos.Rows(fila).Cells("ID").Value, chbConsolidarSuc.Checked)
                frm._tipoUsuarioId = _tipoUsuarioId
                frm._MeseroId = _MeseroId
                frm.ShowDialog()
                If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                    loadGrid()

                End If

                If dgvProductos.CurrentRow Is Nothing Then Exit Sub

                dgvProductos.CurrentCell = dgvProductos.Rows(fila).Cells(columna)
            Else
                MsgBox("Seleccione alguna celda")
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the editor in view mode for the current row, then always reloads the grid.
    ''' </summary>
    Public Overrides Sub Ver()
        Dim fila As Integer
        fila = dgvProductos.CurrentRow.Index

        If fila >= 0 Then
            Dim frm As New frmEntProductos
            frm._tipoUsuarioId = _tipoUsuarioId
            frm._MeseroId = _MeseroId
            frm.Text = "Ver Productos"
            frm.CargarDatos(dgvProductos.Rows(fila).Cells("ID").Value, chbConsolidarSuc.Checked)
            frm.ShowDialog()
            loadGrid()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    ''' <summary>
    ''' Runs the delete checks in a fixed order: protected IDs, the DELIVERY item, use as a
    ''' preparation elsewhere, and an extra key for one style. Only then does it remove this
    ''' product's own preparations and delete it, either physically or logically. The product is
    ''' read from cell 0 as its ID and cell 2 as its name, so this depends on the column order of
    ''' the table that devolverProductos returns.
    ''' </summary>
    Public Overrides Sub Eliminar()
        Try

            Dim fila As Integer
            Dim columna As Integer
            fila = dgvProductos.CurrentRow.Index
            columna = dgvProductos.CurrentCell.ColumnIndex

            If fila >= 0 Then


                Dim Res = MsgBox("Desea eliminar el producto? ", MsgBoxStyle.YesNo, " Eliminar ")
                If Res = MsgBoxResult.Yes Then

                    ctlPro.SetProductoID(dgvProductos.Rows(fila).Cells(0).Value)
                    ctlPro.SetNombre(dgvProductos.Rows(fila).Cells(2).Value)

                    ' Products with an ID of 3 or lower cannot be deleted.
                    If ctlPro.GetProductoID <= 3 Then
                        MsgBox("No puede eliminar este producto")
                        Exit Sub
                    End If


                    If dgvProductos.Rows(fila).Cells("Nombre").Value.ToString.ToUpper = "DELIVERY" Then
                        MsgBox("No puede eliminar el item DELIVERY")
                        Exit Sub
                    End If


                    Dim ctlPrepa As New ctlPreparaciones
                    ' Rows with Tipo 1 are reported as products that use this item and rows with
                    ' Tipo above 1 as categories. Either kind of row blocks the delete, even if no
                    ' message was built for it.
                    Dim tbTipos As DataTable = ctlPrepa.DevolverSiSoyUsadoComoPreparacion(ctlPro.GetProductoID)
                    If tbTipos.Rows.Count > 0 Then
                        Dim lista As String = ""
                        For i = 0 To tbTipos.Rows.Count - 1
                            If tbTipos.Rows(i)("Tipo") = 1 Then
                                lista &= tbTipos.Rows(i)(0) & ", "
                            End If
                        Next
                        lista = lista.Trim().TrimEnd(",")
                        If lista.Length > 0 Then
                            MsgBox("Este item no se puede eliminar por que se encuentra usado en Producto: " + lista)
                        End If
                        lista = ""
                        For i = 0 To tbTipos.Rows.Count - 1
                            If tbTipos.Rows(i)("Tipo") > 1 Then
                                lista &= tbTipos.Rows(i)(0) & ", "
                            End If
                        Next
                        lista = lista.Trim().TrimEnd(",")
                        If lista.Length > 0 Then
                            MsgBox("Este item no se puede eliminar por que se encuentra usado en Categoria: " + lista)
                        End If
                        Exit Sub
                    End If

                    ' With gStyleBoliches1 equal to 460, the entered key must equal the code
                    ' returned for a fixed waiter name before the delete goes ahead.
                    If gStyleBoliches1 = 460 Then
                        Dim ctlMesero As New ctlMeseros

                        Dim clave = InputBox("Por favor introduzca la clave para eliminar productos")
                        If clave <> ctlMesero.devolverCodigoxNombre("MARIO GOMEZ") Then
                            MsgBox("Clave incorrecta")
                            Exit Sub
                        End If

                    End If


                    Dim ctlDet As New ControlConsumoLib.ctlDetalleCuenta

                    Dim tbPreparaciones As DataTable

                    ' The product's own preparation rows are removed one by one before the sales
                    ' check, so they are gone whichever delete path follows.
                    tbPreparaciones = ctlPrepa.devolverPreparacionesParaProducto(ctlPro.GetProductoID, 0)

                    For i = 0 To tbPreparaciones.Rows.Count - 1
                        ctlPrepa.SetPreparacionID(tbPreparaciones.Rows(i)("PreparacionID"))
                        ctlPrepa.EliminarPreparacion()
                    Next

                    ' A product with sales history is marked as deleted instead of being removed,
                    ' so past sales still point to a row. With style 460 such a product is not
                    ' deleted at all.
                    If ctlDet.HayAlgunaVentaPorProductoID(ctlPro.GetProductoID) Then
                        If gStyleBoliches1 = 460 Then
                            MsgBox("No se puede eliminar este producto por que tiene historial de venta", MsgBoxStyle.Information, "Welravio")
                            Exit Sub

                        Else
                            ctlPro.DeleteLogico()
                        End If

                    Else

                        ' Without sales, stock adjustment details are removed first so the
                        ' physical delete can succeed. If Delete still returns False, the product
                        ' is marked as deleted instead.
                        Dim ctlDetAju As New ControlConsumoLib.ctlDetallesAjustes

                        ctlDetAju.EliminarDetalleAjustexProductoID(ctlPro.GetProductoID)


                        If Not ctlPro.Delete Then

                            ctlPro.DeleteLogico()


                        End If

                    End If

                    Dim objetologgs As New ControlConsumoLib.clsLogg
                    objetologgs.Insertar("Producto", "Se elimino el producto " & ctlPro.getNombre(), _MeseroId)

                    loadGrid()


                    ' After the reload the cursor moves to the row above the deleted one, in the
                    ' same column; if the first row was deleted, no cell is selected.
                    If fila > 0 Then
                        dgvProductos.CurrentCell = dgvProductos.Rows(fila - 1).Cells(columna)
                    Else
                    End If


                End If

            Else
                MsgBox("Selecione una celda")
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' While prices are being edited, a double-click only edits the cell. With chbCodigo checked, a
    ''' double-click changes the barcode. Otherwise it opens the editor, or view mode when Modificar
    ''' is hidden, or does nothing when both buttons are hidden.
    ''' </summary>
    Private Sub dgvProductos_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvProductos.MouseDoubleClick
        If butEditarPrecios.Checked Then Exit Sub
        If Not chbCodigo.Checked Then
            If Not butModificar.Visible Then
                If butVer.Visible Then Ver()
                Exit Sub
            End If
            Modificar()
        Else
            CambiarCodigo()
        End If
    End Sub


    ''' <summary>
    ''' Categories can change product columns such as TiposProductos, so the grid is reloaded after
    ''' the dialog once loading has finished.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCategorias.Click
        If chbConsolidarSuc.Visible And chbConsolidarSuc.Checked = False Then
            MsgBox("Los cambios se haran solamente en este local, si quiere que sean para todos marque CONSOLIDAR SUCURSALES")

        End If
        Dim frm As New FrmTipoProductos
        frm._MeseroID = _MeseroId
        frm._TipoUsuarioID = _tipoUsuarioId
        frm._consolidarSucursales = chbConsolidarSuc.Checked
        frm.ShowDialog()
        If Not loading Then loadGrid()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butImpresoras.Click
        Dim frm As New FrmImpresoras()
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sorts the single selected column, reversing the order when that column is already sorted
    ''' ascending and sorting ascending in any other case. When no single column is selected, it
    ''' shows an error and does not sort.
    ''' </summary>
    Private Sub reOrdenando()
        Dim Orden As System.ComponentModel.ListSortDirection
        Dim selectedColumn As DataGridViewColumn

        If dgvProductos.Columns.GetColumnCount(DataGridViewElementStates.Selected) = 1 Then
            selectedColumn = dgvProductos.SelectedColumns(0)
        Else
            selectedColumn = Nothing
        End If

        Dim sortedColumn As DataGridViewColumn = dgvProductos.SortedColumn

        If Not (sortedColumn Is Nothing) Then
            If sortedColumn Is selectedColumn AndAlso _
               dgvProductos.SortOrder = SortOrder.Ascending Then
                Orden = ListSortDirection.Descending
            Else
                Orden = ListSortDirection.Ascending
                sortedColumn.HeaderCell.SortGlyphDirection = SortOrder.None
            End If
        Else
            Orden = ListSortDirection.Ascending
        End If

        If selectedColumn Is Nothing Then
            MessageBox.Show("Select a Double column and try again.", _
                "Error: Invalid Selection", MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
            Return
        End If

        'Sort the selected column.
        dgvProductos.Sort(selectedColumn, Orden)
        If Orden = System.ComponentModel.ListSortDirection.Ascending Then
            selectedColumn.HeaderCell.SortGlyphDirection = SortOrder.Ascending
        Else
            selectedColumn.HeaderCell.SortGlyphDirection = SortOrder.Descending
        End If


    End Sub

    Private Sub chbAlaVenta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbAlaVenta.CheckedChanged
        If Not loading Then
            loadGrid()
        End If

    End Sub

    ''' <summary>
    ''' Copies the whole grid to the clipboard with header text and the normally hidden ID column.
    ''' Afterwards it restores the copy mode used by ordinary copies and hides ID again.
    ''' </summary>
    Private Sub butOcultarProductos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOcultarProductos.Click

        dgvProductos.Columns("ID").Visible = True
        dgvProductos.MultiSelect = True
        dgvProductos.SelectAll()

        dgvProductos.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Dim dataObj As DataObject = dgvProductos.GetClipboardContent()
        If Not dataObj Is Nothing Then Clipboard.SetDataObject(dataObj)
        dgvProductos.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        dgvProductos.Columns("ID").Visible = False

    End Sub

    Private Sub ImportarRecetasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarRecetasToolStripMenuItem.Click
        Dim frm As New frmImportarRecetas
        frm.Show()
    End Sub

    Private Sub ReglasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReglasToolStripMenuItem.Click
        Dim frm As New frmReglas
        frm._MeseroID = _MeseroId
        frm._TipoUsuarioID = _tipoUsuarioId
        frm.ShowDialog()
    End Sub

    Private Sub butFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFind.Click
        buscar()
    End Sub

    ''' <summary>
    ''' The UCase syntax is used when gMODO_ACCESS is 1, and UPPER is used for the other database
    ''' dialect. The condition 1=1 applies the update to every product.
    ''' </summary>
    Private Sub PonerProductosEnMayusculasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PonerProductosEnMayusculasToolStripMenuItem.Click
        If gMODO_ACCESS = 1 Then

       
        BD.ConsultaModificar("Productos", "Nombre=UCase(nombre)", "1=1")
        Else
            BD.ConsultaModificar("Productos", "nombre=upper(nombre)", "1=1")
        End If
        loadGrid()
    End Sub

    ''' <summary>
    ''' Capitalises only the first letter of each name and lower-cases the rest, so "pIZZA GRANDE"
    ''' becomes "Pizza grande". The condition 2=2 applies the update to every product, and the SQL
    ''' changes with the database dialect.
    ''' </summary>
    Private Sub PonerRoductosEnMinusculasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PonerRoductosEnMinusculasToolStripMenuItem.Click
        If gMODO_ACCESS = 1 Then
            BD.ConsultaModificar("Productos", "Nombre = UCase(Left(Nombre, 1)) & LCase(Mid(Nombre, 2, Len(Nombre)-1))", "2=2")

        Else
            BD.ConsultaModificar("Productos", "Nombre = UPPER(SUBSTRING(Nombre, 1, 1)) + LOWER(SUBSTRING(Nombre, 2, LEN(Nombre))) ", "2=2")
        End If


        loadGrid()
    End Sub

    ''' <summary>
    ''' Before the form closes, three checks run. The first finds products that are not deleted,
    ''' have preparations, and are marked neither as combos nor as using a recipe, excluding those
    ''' with a production category. The second and third find products whose table or take-away
    ''' extra points to a product ID that no longer exists. The form closes whatever the checks
    ''' find.
    ''' </summary>
    Private Sub frmProductos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim tbFila As DataTable = BD.ConsultaVer("Nombre", "Productos", " esCombo=" + VariableGeneral.armarBolean(0) + " and TienePreparacion =" + VariableGeneral.armarBolean(0) + " and (select count(*) from Preparaciones where Preparaciones.ParaProductoID=id)>0
                                                   and Borrado =" + VariableGeneral.armarBolean(0) + " and (CategoriaProduccionID is null or CategoriaProduccionID=0)")
        If tbFila.Rows.Count > 0 Then
            Dim productos As String = ""
            For i As Integer = 0 To tbFila.Rows.Count - 1
                productos = productos & tbFila.Rows(i)("Nombre") & ", "
            Next
            MsgBox("Revisar estos productos, porque tiene preparaciones
pero no tienen marcado que usan recetas o son combos: 
" & productos)
        End If

        tbFila = BD.ConsultaVer("Nombre", "Productos", "ExtraEnMesaID >0 and ExtraEnMesaID not in (select id from productos)")
        If tbFila.Rows.Count > 0 Then
            Dim Extras As String = ""
            For i As Integer = 0 To tbFila.Rows.Count - 1
                Extras = Extras & tbFila.Rows(i)("Nombre") & ", "
            Next
            MsgBox("Revisar estos productos porque su extra para mesa no esta bien config 
" & Extras)
        End If
        tbFila = BD.ConsultaVer("Nombre", "Productos", "ExtraParaLlevarID >0 and ExtraParaLlevarID not in (select id from productos)")
        If tbFila.Rows.Count > 0 Then
            Dim Extras As String = ""
            For i As Integer = 0 To tbFila.Rows.Count - 1
                Extras = Extras & tbFila.Rows(i)("Nombre") & ", "
            Next
            MsgBox("Revisar estos productos porque su extra para llevar no esta bien config 
" & Extras)
        End If

    End Sub

    ''' <summary>
    ''' Toggles inline price editing. When it is turned on, every column is made read-only except
    ''' Precio, and Comision is shown and made editable only if at least one row has a numeric
    ''' commission above 0. When it is turned off, the grid is read-only again and Comision is
    ''' hidden.
    ''' </summary>
    Private Sub butEditarPrecios_Click(sender As Object, e As EventArgs) Handles butEditarPrecios.Click
        If Not butEditarPrecios.Checked Then

            butEditarPrecios.Checked = True
            butEditarPrecios.Text = "Editar Precios ✔"
            Me.Text = "Productos - Cambiando Precios"
            dgvProductos.ReadOnly = False
            For c As Integer = 0 To dgvProductos.ColumnCount - 1
                dgvProductos.Columns(c).ReadOnly = True
            Next

            dgvProductos.Columns("Precio").ReadOnly = False

            Dim table As DataTable = TryCast(dgvProductos.DataSource, DataTable)
            Dim hayComision = False
            If (Not table Is Nothing) Then
                Dim hayComisiones = table.AsEnumerable().Any(Function(row) Not row.IsNull("Comision") AndAlso IsNumeric(row("Comision")) AndAlso Convert.ToDecimal(row("Comision")) > 0)
                hayComision = hayComisiones
            End If
            If hayComision Then
                dgvProductos.Columns("Comision").Visible = True
                dgvProductos.Columns("Comision").ReadOnly = False
            End If
        Else

            dgvProductos.Columns("Comision").Visible = False

            butEditarPrecios.Checked = False
            butEditarPrecios.Text = "Editar Precios"
            dgvProductos.Columns("Precio").ReadOnly = True
            dgvProductos.ReadOnly = True
            Me.Text = "Productos"
        End If
    End Sub
    ''' <summary>
    ''' Saves the price or commission straight away, only when it differs from the value recorded in
    ''' CellBeginEdit. For example, if 150 is edited back to 150, nothing is written. Conversion
    ''' errors, such as an empty cell, are ignored, so the edit is not saved.
    ''' </summary>
    Private Sub dgvProductos_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.CellEndEdit
        Try


            If dgvProductos.Columns(e.ColumnIndex).Name = "Precio" Then
                Dim precioNuevo As Double = Convert.ToDecimal(dgvProductos.Rows(e.RowIndex).Cells("Precio").Value)
                If precioNuevo <> precioOriginal Then
                    Dim idProducto = Convert.ToInt32(dgvProductos.Rows(e.RowIndex).Cells("ID").Value)
                    ctlPro.SetProductoID(idProducto)

                    ctlPro.modificarPrecio(precioNuevo)
                End If


            ElseIf dgvProductos.Columns(e.ColumnIndex).Name = "Comision" Then
                Dim comisionNuevo As Double = Convert.ToDecimal(dgvProductos.Rows(e.RowIndex).Cells("Comision").Value)
                If comisionNuevo <> ComisionOriginal Then
                    Dim idProducto = Convert.ToInt32(dgvProductos.Rows(e.RowIndex).Cells("ID").Value)
                    ctlPro.SetProductoID(idProducto)

                    ctlPro.modificarComision(comisionNuevo)
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Records the cell value before editing starts so that CellEndEdit can tell whether it
    ''' changed.
    ''' </summary>
    Private Sub dgvProductos_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvProductos.CellBeginEdit
        If dgvProductos.Columns(e.ColumnIndex).Name = "Precio" Then
            precioOriginal = Convert.ToDecimal(dgvProductos.Rows(e.RowIndex).Cells("Precio").Value)
        ElseIf dgvProductos.Columns(e.ColumnIndex).Name = "Comision" Then
            ComisionOriginal = Convert.ToDecimal(dgvProductos.Rows(e.RowIndex).Cells("Comision").Value)

        End If
    End Sub

    ''' <summary>
    ''' The grid reuses one editing control for all cells, so the handler is removed before it is
    ''' added again. Without the removal, each edit would attach another copy of the handler. For
    ''' any other column the handler is removed.
    ''' </summary>
    Private Sub dgvProductos_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvProductos.EditingControlShowing
        If (dgvProductos.CurrentCell.ColumnIndex = dgvProductos.Columns("Precio").Index _
            Or dgvProductos.CurrentCell.ColumnIndex = dgvProductos.Columns("Comision").Index) Then
            'Referenciamos el KeyPress del control
            RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
            'Aquí agregamos nuestro manejador de evento
            AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
        Else
            'Simplemente removemos el manejo de este evento(Por si el usuario cambia de celda).
            RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
        End If
    End Sub

    ''' <summary>
    ''' Turns a typed period into a comma, so the decimal key always enters a comma as the decimal
    ''' separator in Precio and Comision.
    ''' </summary>
    Private Sub TextBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub
End Class
