' Lists purchases in a grid and opens an entry form to insert, edit or view one. Deleting a
' purchase also reverses its stock and cost. The form loads in this order: set up the grid, load
' it, then apply the style checks. loadGrid is the one place that rebinds the grid while keeping
' the user's sort, and each action calls it afterwards. The checkbox handlers and the loading flag
' decide which list the grid shows: all purchases, a partial list, or purchases with debt.
Imports ConfigRennelor
Imports ConfigRennelor.configuration.styleBolichesId
Imports ControlConsumoLib

Public Class frmCompras
    Inherits FrmAheredar2

    ''' <summary>
    ''' A single instance is kept for the form's lifetime. Eliminar stores the selected ID in it
    ''' with SetCompraID and reads it back with GetCompraID before deleting.
    ''' </summary>
    Private ReadOnly ctlCom As New ControlConsumoLib.ctlCompras
    ''' <summary>
    ''' The caller must set both public fields before the form is shown, because Load reads
    ''' _TipoUsuarioID to hide buttons. Every entry form opened here receives both values.
    ''' </summary>
    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer
    ''' <summary>
    ''' Stays True until the grid is bound and its columns are configured. While True, the
    ''' chbCompras handler does nothing, so it cannot bind data too early.
    ''' </summary>
    Private loading As Boolean = True

    Private Sub frmCompras_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Compras"

        cargarGrillaPredefinida(Me.dgvGeneral, Me.dgvGrilla)
        loadGrid()
        Me.dgvGrilla.ReadOnly = True
        Me.dgvGrilla.Columns("CompraID").Visible = False
        Me.dgvGrilla.Columns("NroComprobante").Visible = True
        Me.dgvGrilla.Columns("FechaPedido").HeaderText = "FechaPedido"
        Me.dgvGrilla.Columns("FechaPedido").Visible = True
        Me.dgvGrilla.Columns("ImporteCompra").Visible = True
        Me.dgvGrilla.Columns("Comentarios").Visible = True
        Me.dgvGrilla.Columns("Proveedores").Visible = True
        Me.dgvGrilla.Columns("AlmacenID").Visible = False
        loading = False

        ' This runs after loading is cleared on purpose. Checking the box here fires its
        ' CheckedChanged handler, which then swaps in the debt list.
        If ConfigToptech.configuration.gStyleBoliches1 = ComprasDeudas Then
            chbCompras.Checked = True
        End If

        ' For this style, any user type other than 1 loses edit and delete. That also makes a
        ' double-click open the read-only view instead.
        If ConfigToptech.configuration.gStyleBoliches1 = Boliches1 And _TipoUsuarioID <> 1 Then

            Me.butModificar.Visible = False
            Me.butEliminar.Visible = False

        End If

    End Sub

    Public Overrides Sub loadGrid()



        ' Rebinding the DataSource resets the grid's sort, so the sorted column and its direction
        ' are captured first and reapplied afterwards.
        Dim sortedColumn As DataGridViewColumn = Me.dgvGrilla.SortedColumn
        Dim direction As System.ComponentModel.ListSortDirection

        '
        ' Si "sortedColumn" es Nothing esto significa que la grilla
        ' no tenia ordenamiento cuando se actualizaron sus contenidos
        ' (en general es el comportamiento posterior a una inserción
        ' de un nuevo elemento en la tabla).
        ' Al existir "sortedColumn", se debe determinar el tipo actual
        ' de ordenamiento, es decir, ascendente o descendente.
        '
        If (sortedColumn IsNot Nothing) Then
            If Me.dgvGrilla.SortOrder = SortOrder.Ascending Then
                direction = System.ComponentModel.ListSortDirection.Ascending
            Else
                direction = System.ComponentModel.ListSortDirection.Descending
            End If
        End If
        Dim DT As DataTable
        If Me.chbTodos.Checked = True Then
            DT = ctlCom.DevolverCompras1()
        Else
            DT = ctlCom.DevolverComprasParciales()
        End If

        ' Filters are switched off before the new table is bound.
        Me.filterManager.ActivateAllFilters(False)
        Me.dgvGrilla.DataSource = DT

        If (sortedColumn IsNot Nothing) Then
            Dim i As Integer = 0
            ' The saved reference belongs to the columns as they were before the rebind. The loop
            ' finds the column with the same name in the current collection, so Sort is called on
            ' a column the grid now owns.
            For i = 0 To Me.dgvGrilla.Columns.Count - 1

                If sortedColumn.Name = Me.dgvGrilla.Columns(i).Name Then
                    sortedColumn = Me.dgvGrilla.Columns(i)
                    Exit For
                End If
            Next
            Me.dgvGrilla.Sort(sortedColumn, direction)
            If direction = System.ComponentModel.ListSortDirection.Ascending Then
                sortedColumn.HeaderCell.SortGlyphDirection = SortOrder.Ascending
            Else
                sortedColumn.HeaderCell.SortGlyphDirection = SortOrder.Descending
            End If
        End If


        ' A null table from the data layer shows "# 0" instead of failing on Rows.
        If DT Is Nothing Then
            Me.BindingNavigatorCountItem.Text = "# 0"
        Else
            Me.BindingNavigatorCountItem.Text = "# " & CStr(DT.Rows.Count)
        End If

        With Me.dgvGrilla
            For i = 0 To .ColumnCount - 1
                If .Columns(i).ValueType IsNot Nothing Then
                    ' Matching "Int" covers Int16, Int32 and Int64. With the all-# formats, a
                    ' value of zero is shown as an empty cell.
                    If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###"
                    ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###.##"
                    End If
                End If
            Next
            .ClearSelection()
            ' Clearing the current cell leaves no row selected after a reload. Ver and Eliminar
            ' then report that nothing is selected until the user clicks a row.
            .CurrentCell = Nothing
        End With
        Me.dgvGrilla.Columns("Comentarios").DisplayIndex = 7
    End Sub

    Public Overrides Sub Insertar()

        Dim frm As New frmEntCompras
        frm.Text = "Insertar Compras"
        ' A new record is passed as row 0, ID 0, the current time, empty text, and 1 as the
        ' AlmacenID argument.
        frm.CargarDatos(0, 0, 0, Now, 0, "", 0, Me.dgvGeneral, _MeseroID, 1, _TipoUsuarioID, "")
        ' For this one style the entry form is modeless. loadGrid below therefore runs at once,
        ' not after the user saves.
        If ConfigToptech.configuration.gStyleBoliches1 = CyviFen Then
            frm.Show()
        Else
            frm.ShowDialog()
        End If

        loadGrid()

    End Sub

    Public Overrides Sub Modificar()
        Try


            ' If no row is current, CurrentRow is Nothing and this line throws. The empty Catch
            ' then ends the method silently with no message.
            Dim nx As Integer = Me.dgvGrilla.CurrentRow.Index
            Dim y As Integer = Me.dgvGrilla.CurrentCell.ColumnIndex
            If nx >= 0 Then
                Dim frm As New frmEntCompras
                frm.Text = "Modificar Compras"

                ' TipoCompra is read only in DalsaZa style, so other styles need no such column.
                frm.CargarDatos( _
                        nx, _
                        If(IsDBNull(Me.dgvGrilla.Rows(nx).Cells("CompraID").Value), 0, Me.dgvGrilla.Rows(nx).Cells("CompraID").Value), _
                        If(IsDBNull(Me.dgvGrilla.Rows(nx).Cells("NroComprobante").Value), 0, Me.dgvGrilla.Rows(nx).Cells("NroComprobante").Value), _
                        If(IsDBNull(Me.dgvGrilla.Rows(nx).Cells("FechaPedido").Value), Today, Me.dgvGrilla.Rows(nx).Cells("FechaPedido").Value), _
                        If(IsDBNull(Me.dgvGrilla.Rows(nx).Cells("ImporteCompra").Value), 0, Me.dgvGrilla.Rows(nx).Cells("ImporteCompra").Value), _
                        If(IsDBNull(Me.dgvGrilla.Rows(nx).Cells("Comentarios").Value), "", Me.dgvGrilla.Rows(nx).Cells("Comentarios").Value), _
                        If(IsDBNull(Me.dgvGrilla.Rows(nx).Cells("Proveedores").Value), 0, Me.dgvGrilla.Rows(nx).Cells("Proveedores").Value), Me.dgvGeneral, _MeseroID,
                        If(IsDBNull(Me.dgvGrilla.Rows(nx).Cells("AlmacenID").Value), 0, Me.dgvGrilla.Rows(nx).Cells("AlmacenID").Value),
                         _TipoUsuarioID,
                         If(ConfigToptech.configuration.gStyleBoliches1 = DalsaZa, If(IsDBNull(Me.dgvGrilla.Rows(nx).Cells("TipoCompra").Value), "", Me.dgvGrilla.Rows(nx).Cells("TipoCompra").Value), ""))
                frm.ShowDialog()
                loadGrid()
            Else
                MsgBox("Seleccione alguna celda")
            End If

        Catch ex As Exception
            ' no hay producto
        End Try

    End Sub
    Public Overrides Sub Ver()

        Dim nx As Integer = If(Me.dgvGrilla.CurrentRow Is Nothing, -1, Me.dgvGrilla.CurrentRow.Index)

        If nx >= 0 Then
            Dim frm As New frmEntCompras
            frm.Text = "Ver Compras"

            ' Unlike Modificar, this reads the first six cells by position. It depends on the
            ' bound table listing CompraID, NroComprobante, FechaPedido, ImporteCompra,
            ' Comentarios and Proveedores in that order.
            frm.CargarDatos( _
                    nx, _
                    If(IsDBNull(Me.dgvGrilla.Rows(nx).Cells(0).Value), 0, Me.dgvGrilla.Rows(nx).Cells(0).Value), _
                    If(IsDBNull(Me.dgvGrilla.Rows(nx).Cells(1).Value), 0, Me.dgvGrilla.Rows(nx).Cells(1).Value), _
                    If(IsDBNull(Me.dgvGrilla.Rows(nx).Cells(2).Value), Today, Me.dgvGrilla.Rows(nx).Cells(2).Value), _
                    If(IsDBNull(Me.dgvGrilla.Rows(nx).Cells(3).Value), 0, Me.dgvGrilla.Rows(nx).Cells(3).Value), _
                    If(IsDBNull(Me.dgvGrilla.Rows(nx).Cells(4).Value), "", Me.dgvGrilla.Rows(nx).Cells(4).Value), _
                    If(IsDBNull(Me.dgvGrilla.Rows(nx).Cells(5).Value), 0, Me.dgvGrilla.Rows(nx).Cells(5).Value), Me.dgvGeneral, _MeseroID,
                    If(IsDBNull(Me.dgvGrilla.Rows(nx).Cells("AlmacenID").Value), 0, Me.dgvGrilla.Rows(nx).Cells("AlmacenID").Value),
                     _TipoUsuarioID,
                    If(ConfigToptech.configuration.gStyleBoliches1 = DalsaZa, If(IsDBNull(Me.dgvGrilla.Rows(nx).Cells("TipoCompra").Value), "", Me.dgvGrilla.Rows(nx).Cells("TipoCompra").Value), ""))
            frm.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If


    End Sub
    Public Overrides Sub Eliminar()
        Dim nx As Integer = If(Me.dgvGrilla.CurrentRow Is Nothing, -1, Me.dgvGrilla.CurrentRow.Index)
        Dim y As Integer = If(Me.dgvGrilla.CurrentCell Is Nothing, -1, Me.dgvGrilla.CurrentCell.ColumnIndex)

        If nx >= 0 Then
            Dim resp As MsgBoxResult = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If resp = MsgBoxResult.Yes Then
                ' Column 0 is taken as the purchase ID. Every later step reads the ID back from
                ' ctlCom.
                ctlCom.SetCompraID(Me.dgvGrilla.Rows(nx).Cells(0).Value)
                Dim ctlDetCom As New ControlConsumoLib.ctlDetalleProductosCompra
                Dim ctlGst As New ControlConsumoLib.ctlGastos
                Dim DT As DataTable = ctlDetCom.devolverDetalleProductosCompraXcompraID(ctlCom.GetCompraID)
                ' Each detail line is undone before the purchase itself is removed: cost is
                ' recalculated, stock is reduced, then the line is deleted.
                For i = 0 To DT.Rows.Count - 1
                    ctlDetCom.SetDetalleProductoCompraID(DT.Rows(i).Item(0))

                    Dim productoID As Integer = ctlDetCom.getProductoIDdeCompra()
                    Dim cantidad As Double = CDbl(DT.Rows(i).Item("Cantidad"))


                    Dim producto As New ControlConsumoLib.ctlProductos
                    producto.SetProductoID(productoID)
                    producto.LlenarClase()
                    ' Worked example: stock 10 at cost 5, removing a line of 4 units at 8.
                    ' stockfinal = 6 and x = (50 − 32) / 6 = 3. nuevoCosto = 6 × 3 / 6, which is
                    ' also 3.
                    Dim stockfinal As Double = producto.getStock - DT.Rows(i).Item("Cantidad")
                    Dim nuevoCosto As Double = 0
                    ' A final stock of zero would divide by zero, so the cost is set to 0 instead.
                    If stockfinal = 0 Then
                        nuevoCosto = 0
                    Else
                        Dim x As Double = 0
                        x = ((producto.getStock * producto.getCosto) - (DT.Rows(i).Item("CostoUnitario") * DT.Rows(i).Item("Cantidad"))) / stockfinal
                        nuevoCosto = stockfinal * x / stockfinal
                    End If

                    producto.modificarCosto(nuevoCosto)
                    producto.modificarCostoProductosYPreparacionesByProductoNOseUSAmas()
                    ' The negative quantity takes the units back out of the warehouse stored on
                    ' the purchase row.
                    producto.anhadirStockProducto(cantidad * (-1), Me.dgvGrilla.Rows(nx).Cells("AlmacenID").Value)

                    ctlDetCom.EliminarDetalleProductoCompra()

                Next

                Dim DT2 As DataTable
                DT2 = ctlGst.devolverPagosXcompraID(ctlCom.GetCompraID)


                ' The GastoID rows linked to this purchase through devolverPagosXcompraID are
                ' deleted one by one.
                For k = 0 To DT2.Rows.Count - 1
                    ctlGst.SetGastoID(DT2.Rows(k).Item("GastoID"))
                    ctlGst.EliminarGasto()
                Next

                Dim motivo As String = ""
                If configuration.gStyleBoliches1 = Welravio1 Then
                    motivo = ", Motivo: " & InputBox("Por que motivo esta eliminando la compra?", "Welravio")
                End If

                Dim loggC As New clsLogg
                ' The log entry reads NroComprobante from grid row nx. It must run before loadGrid
                ' rebinds the grid and that row index points at different data.
                loggC.Insertar("Compras", "Se elimino la compra " & Me.dgvGrilla.Rows(nx).Cells("NroComprobante").Value & motivo, _MeseroID)

                ctlCom.EliminarCompra()
                loadGrid()

                ' After the reload, the cell in the same column one row up is selected. When the
                ' first row was deleted, nothing is selected.
                If nx > 0 Then

                    Me.dgvGrilla.CurrentCell = Me.dgvGrilla.Rows(nx - 1).Cells(y)

                End If


            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If


    End Sub

    Private Sub dgvGrilla_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' Edit takes precedence over view. If both buttons are hidden, a double-click does
        ' nothing.
        If butModificar.Visible Then
            Modificar()
        ElseIf butVer.Visible Then
            Ver()
        End If
    End Sub

    Private Sub txtNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Character code 13 is Enter, which reloads the grid.
        If KeyAscii = 13 Then
            loadGrid()
        End If
    End Sub

    Private Sub butBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        loadGrid()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chbCompras.CheckedChanged
        ' Binds the chosen list directly, without loadGrid's sort restore, filter reset or number
        ' formatting. Both branches also check chbTodos.
        If loading = False Then
            Dim DT As DataTable
            If Me.chbCompras.Checked = True Then
                DT = ctlCom.DevolverComprasDeudas
                Me.chbTodos.Checked = True
            Else
                DT = ctlCom.DevolverCompras1()
                Me.chbTodos.Checked = True
            End If

            Me.dgvGrilla.DataSource = DT

            If DT Is Nothing Then
                Me.BindingNavigatorCountItem.Text = "# 0"
            Else
                Me.BindingNavigatorCountItem.Text = "# " & CStr(DT.Rows.Count)
            End If


        End If
    End Sub

    ''' <summary>
    ''' Fires only when the checked state actually changes. loadGrid then chooses between the full
    ''' list and the partial list.
    ''' </summary>
    Private Sub chbTodos_CheckedChanged(sender As Object, e As EventArgs) Handles chbTodos.CheckedChanged
        loadGrid()
    End Sub
End Class
