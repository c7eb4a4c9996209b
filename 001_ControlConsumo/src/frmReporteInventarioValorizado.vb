' Shows a valued inventory in a grouping grid, filtered by warehouse, category, product name and a
' checkbox option. Each data reload fetches a fresh DataTable from ControlConsumoLib.ctlProductos
' and binds it to the grid. It then re-runs the category and name handlers so the visible rows
' follow the current controls. Load also adds footer rows that total CostoTotal and VentaTotal,
' and a style handler sets number and date formats in caption and table summary cells.
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.GridHelperClasses

Public Class frmReporteInventarioValorizado

    Dim dt As DataTable
    Private Sub frmReporteDeudas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objalm As New ControlConsumoLib.ctlAlmacenes
        RellenarComboBox(cboAlmacen, objalm.DevolverTodosAlmacenesInternos(-1, Nothing), True, "Todos")

        Dim objProductos As New ControlConsumoLib.ctlProductos
        RellenarComboBox(cboCategoria, objProductos.devolverTiposProductosPorDescripcion1(), True, "Todos")
        dt = Nothing

        Dim obj As New ControlConsumoLib.ctlProductos
        ' The first query passes True for the second argument; later reloads pass the checkbox
        ' state instead.
        dt = obj.DevolverProductosInventarioValorizado(cboAlmacen.SelectedValue, True)
        ' The table name must equal the form's Text because the summary rows below look up the
        ' table descriptor by Me.Text.
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        For Each col As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            col.AllowFilter = True
        Next
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

        Try

            ' The format rounds to two decimals, for example a sum of 1234.5 shows as "1234.50".
            Dim sumodesc As New GridSummaryColumnDescriptor("CostoTotal", Syncfusion.Grouping.SummaryType.DoubleAggregate, "CostoTotal", "{Sum:##.#0}")
            ' Creating GridSummaryRowDescriptor
            Dim sumrowdesc As New GridSummaryRowDescriptor("CostoTotal", "CostoTotal", sumodesc)
            sumrowdesc.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
            sumrowdesc.Appearance.AnyCell.BackColor = Color.Cornsilk
            GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sumrowdesc)

            Dim sumodesc2 As New GridSummaryColumnDescriptor("VentaTotal", Syncfusion.Grouping.SummaryType.DoubleAggregate, "VentaTotal", "{Sum:##.#0}")
            ' Creating GridSummaryRowDescriptor
            Dim sumrowdesc2 As New GridSummaryRowDescriptor("VentaTotal", "VentaTotal", sumodesc2)
            sumrowdesc2.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
            sumrowdesc2.Appearance.AnyCell.BackColor = Color.Cornsilk
            GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sumrowdesc2)
        Catch ex As Exception

        End Try


    End Sub

    Private Sub gridGroupingControl1_QueryCellStyleInfo(sender As Object, e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        If e.TableCellIdentity.TableCellType = GridTableCellType.SummaryCaptionCell OrElse e.TableCellIdentity.TableCellType = GridTableCellType.TableSummaryCell Then
            ' "Static" makes summary cells display-only, so totals cannot be edited.
            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Stock" Or e.TableCellIdentity.Column.MappingName = "Total" Then
                ' For example 3.456 shows as "3.46" and 3 shows as "3".
                e.Style.Format = "#0.##"
            End If
            If e.TableCellIdentity.Column.MappingName = "PrecioVenta" Then
                e.Style.Format = "#0.0"
            End If
            If e.TableCellIdentity.Column.MappingName = "Costo" Then
                ' At least three decimals are shown, for example 2.5 shows as "2.500".
                e.Style.Format = "#0.##0"
            End If
            If e.TableCellIdentity.Column.MappingName = "Hora" Then
                e.Style.Format = "dd/MM/yyyy"
            End If
        End If


    End Sub

    Private Sub cboAlmacen_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAlmacen.SelectedValueChanged
        ' While the combo is still binding, SelectedValue can be a DataRowView instead of a key,
        ' so nothing is queried until a real value arrives.
        If (TypeOf cboAlmacen.SelectedValue Is DataRowView) Then Exit Sub

        ' The button that loads warehouses separately is shown only when the selected value is 0
        ' and the access mode is Nivel3.
        If cboAlmacen.SelectedValue = 0 And ConfigRennelor.configuration.gMODO_ACCESS = Entidades_rennelor.modosAcceso.Nivel3 Then
            ButAlmSeparados.Visible = True
        Else
            ButAlmSeparados.Visible = False
        End If

        Dim obj As New ControlConsumoLib.ctlProductos

        dt = obj.DevolverProductosInventarioValorizado(cboAlmacen.SelectedValue, Me.CheckBox1.Checked)
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        ' A new table starts unfiltered, so both filters are re-applied. The name handler runs
        ' last, and each handler replaces the whole RowFilter, so a non-empty search overrides the
        ' category filter.
        cboCategoria_SelectedIndexChanged(sender, e)
        CuadroDeTexto1_TextChanged(sender, e)

    End Sub



    Private Sub CheckBox1_Click(sender As Object, e As System.EventArgs) Handles CheckBox1.Click
        Dim obj As New ControlConsumoLib.ctlProductos

        dt = obj.DevolverProductosInventarioValorizado(cboAlmacen.SelectedValue, Me.CheckBox1.Checked)
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        cboCategoria_SelectedIndexChanged(sender, e)
        CuadroDeTexto1_TextChanged(sender, e)
    End Sub

    ''' <summary>
    ''' With an empty box the filter is not touched, so the category filter stays in force. Single
    ''' quotes are doubled so names like O'Neil stay valid in the filter expression.
    ''' </summary>
    Private Sub CuadroDeTexto1_TextChanged(sender As Object, e As EventArgs) Handles CuadroDeTexto1.TextChanged

        If CuadroDeTexto1.Text <> "" Then
            dt.DefaultView.RowFilter = "Nombre like '%" + CuadroDeTexto1.Text.Trim.Replace("'", "''") + "%'"
        End If


    End Sub

    Private Sub cboCategoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCategoria.SelectedIndexChanged
        If cboCategoria.Text = "Todos" Then
            ' "like '%'" matches every non-null category, which clears any earlier name filter.
            dt.DefaultView.RowFilter = "Categoria like '%'"
        Else
            dt.DefaultView.RowFilter = "Categoria like '%" + cboCategoria.Text.Trim.Replace("'", "''") + "%'"
        End If

    End Sub

    Private Sub ButAlmSeparados_Click(sender As Object, e As EventArgs) Handles ButAlmSeparados.Click
        Me.GridGroupingControl2.DataSource = Nothing
        Dim obj As New ControlConsumoLib.ctlProductos
        ' Unlike the other reloads, this query takes only the checkbox value and ignores the
        ' warehouse selection.
        dt = obj.DevolverInventarioValorizadoAlmacenesSeparados(Me.CheckBox1.Checked)
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        cboCategoria_SelectedIndexChanged(sender, e)
        CuadroDeTexto1_TextChanged(sender, e)
    End Sub
End Class
