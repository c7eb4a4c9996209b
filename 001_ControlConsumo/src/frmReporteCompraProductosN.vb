' Lists purchased-product detail rows in a Syncfusion grouping grid, filtered by date range,
' purchase or supplier, product and warehouse. On load, the form fills the filter combos and
' queries once by purchase. It then adds two summary rows that total CostoTotal and PrecioTotal to
' the table descriptor named after the form's caption. The button runs the query again: the
' supplier query when the checkbox is set, the purchase query otherwise. The checkbox handler
' enables only the combo that matches that query. Each result table is named Me.Text, which is how
' the data reaches the descriptor holding the summaries.
Imports ControlConsumoLib
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Grid.Grouping

Public Class frmReporteCompraProductosN
    Private ReadOnly ctld As New ctlDetalleProductosCompra()
    Private ReadOnly ctlPEr As New ctlCompras
    Private ReadOnly ctlPro As New ctlProductos
    Private ReadOnly ctlPErs As New ctlProveedores()

    Private Sub frmReporteCompraProductosN_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        dtpDesdesDate.Value = Today
        ' The range starts today at midnight and ends at 23:00 tomorrow, because AddDays(1) moves
        ' to tomorrow's midnight and AddHours(23) adds 23 hours to that.
        dtpHastaDate.Value = Today.AddDays(1).AddHours(23)

        RellenarComboBoxOld(cboCompras, ctlPEr.devolverComprasCodigos(), True, "Todos")
        RellenarComboBox(cboProveedor, ctlPErs.devolverProveedoresPorNombreEmpresa, True, "Todos")
        Dim ctlAlmacen As New ctlAlmacenes
        RellenarComboBox(cboAlmacen, ctlAlmacen.DevolverTodosAlmacenesInternos, True, "Todos")

        'Buscamos detalle  de pedidos de productos
        Dim dtDetProducto As DataTable = ctld.devolverDetalleCompraProducto(dtpDesdesDate.Value, dtpHastaDate.Value, cboCompras.SelectedValue, cboProductos.SelectedValue, cboAlmacen.SelectedValue)
        For Each columnas As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            columnas.AllowFilter = True
        Next
        dtDetProducto.TableName = Me.Text
        'Asignamos los valores
        GridGroupingControl2.DataSource = dtDetProducto
        ' The format "{Sum:##.##}" shows at most two decimals and no leading zero, so a sum of
        ' 0.25 displays as ".25". Both summary rows are named "Totales" but sum different columns.
        Dim sumaDeVentas As GridSummaryColumnDescriptor = New GridSummaryColumnDescriptor("CostoTotal", Syncfusion.Grouping.SummaryType.DoubleAggregate, "CostoTotal", "{Sum:##.##}")
        Dim summaryRow As GridSummaryRowDescriptor = New GridSummaryRowDescriptor("Totales", "CostoTotal", sumaDeVentas)
        summaryRow.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        summaryRow.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRow)

        Dim sumaDeVentasIvas As GridSummaryColumnDescriptor = New GridSummaryColumnDescriptor("PrecioTotal", Syncfusion.Grouping.SummaryType.DoubleAggregate, "PrecioTotal", "{Sum:##.##}")
        Dim summaryRowiva As GridSummaryRowDescriptor = New GridSummaryRowDescriptor("Totales", "PrecioTotal", sumaDeVentasIvas)
        summaryRowiva.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        summaryRowiva.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowiva)

        Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        ' Group captions show the summaries in their caption cells, while separate per-group
        ' summary rows are hidden. Each caption reads as the record count followed by "Items".
        Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

        RellenarComboBox(cboProductos, ctlPro.ToReturnProductos, True, "Todos")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'Buscamos detalle  de pedidos de productos
        Dim dtDetProducto As DataTable
        ' The checkbox decides which key filters the search: cboProveedor for the supplier query,
        ' cboCompras for the purchase query. These are the same combos that
        ' CheckBox1_CheckedChanged enables.
        If (chbProveedor.Checked = True) Then
            dtDetProducto = ctld.devolverDetalleCompraProveedor(dtpDesdesDate.Value, dtpHastaDate.Value, cboProveedor.SelectedValue, cboProductos.SelectedValue, cboAlmacen.SelectedValue)
        Else
            dtDetProducto = ctld.devolverDetalleCompraProducto(dtpDesdesDate.Value, dtpHastaDate.Value, cboCompras.SelectedValue, cboProductos.SelectedValue, cboAlmacen.SelectedValue)
        End If

        For Each columnas As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            columnas.AllowFilter = True
        Next
        dtDetProducto.TableName = Me.Text
        'Asignamos los valores
        GridGroupingControl2.DataSource = dtDetProducto
    End Sub
    Private Sub GridGroupingControl2_QueryCellStyleInfo(sender As Object, e As GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        ' Only data cells, plain and alternate, are made static and formatted. The "Total" and
        ' "Costo Unitario" columns get "##.##", so 12.5 shows as "12.5". The "Fecha Recepcion"
        ' column uses the short date pattern.
        If e.TableCellIdentity.TableCellType = GridTableCellType.RecordFieldCell OrElse e.TableCellIdentity.TableCellType = GridTableCellType.AlternateRecordFieldCell Then
            e.Style.CellType = GridCellTypeName.Static
            If (e.TableCellIdentity.Column.MappingName = "Total") Or (e.TableCellIdentity.Column.MappingName = "Costo Unitario") Then
                e.Style.Format = "##.##"
            End If
            If e.TableCellIdentity.Column.MappingName = "Fecha Recepcion" Then
                e.Style.Format = "d"
            End If
        End If
    End Sub



    ''' <summary>
    ''' Exactly one of the two filter combos is enabled at a time, so the user can only change the
    ''' key that Button1_Click will actually send.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles chbProveedor.CheckedChanged
        If (chbProveedor.Checked = True) Then
            cboProveedor.Enabled = True
            cboCompras.Enabled = False
        Else
            cboProveedor.Enabled = False
            cboCompras.Enabled = True
        End If
    End Sub
End Class
