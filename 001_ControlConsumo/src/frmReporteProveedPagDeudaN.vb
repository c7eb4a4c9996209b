' Shows a grid report of supplier purchases, payments and debt, filtered by the selected supplier
' and warehouse. On load the two combo boxes are filled and the first data set is fetched with
' their current values. GridGroupingControl2 then gets summary rows and group caption options.
' Each button clears the grid, fetches a different data set through the same clrde instance and
' rebuilds the summaries. Every DataTable is named after the form caption because the summary rows
' are attached through GetTableDescriptor(Me.Text).
Imports Syncfusion.Grouping

Imports Syncfusion.Windows.Forms

Imports Syncfusion.Windows.Forms.Grid

Imports Syncfusion.Windows.Forms.Grid.Grouping

Public Class frmReporteProveedPagDeudaN

    ''' <summary>
    ''' Shared by the load handler and all three buttons, which read every data set through it.
    ''' </summary>
    Private ReadOnly clrde As New ControlConsumoLib.ctlDetalleProductosCompra
    ''' <summary>
    ''' Used only at load, to fill the supplier combo.
    ''' </summary>
    Private ReadOnly ctlPEr As New ControlConsumoLib.ctlProveedores
    Private Sub frmReporteProveedPagDeudaN_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim ctlEsp As New ControlConsumoLib.ctlAlmacenes
        ' The combos are filled before the query below so that their selected values can serve as
        ' its filters.
        PropiedadesGenerales.RellenarComboBox(cboAlmacen, ctlEsp.DevolverTodosAlmacenesInternos(-1, Nothing), True, "Todos")
        PropiedadesGenerales.RellenarComboBox(cboProveedor, ctlPEr.devolverProveedoresPorNombreEmpresa, True, "Todos")
        ' CInt of each SelectedValue gives the supplier and warehouse IDs; if nothing is selected,
        ' SelectedValue is Nothing and CInt yields 0.
        Dim Dt As DataTable = clrde.devolverDetalleProvePgDeuda(CInt(cboProveedor.SelectedValue), CInt(cboAlmacen.SelectedValue))

        Me.BackColor = PropiedadesGenerales.ColorFondo

        ' Enables filtering on every column the table descriptor holds at this point.
        For Each d As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In Me.GridGroupingControl2.TableDescriptor.Columns
            d.AllowFilter = True
        Next

        ' Naming the table after the form caption lets GetTableDescriptor(Me.Text) below find this
        ' table's descriptor; changing either side breaks the summary lookups.
        Dt.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = Dt
        ' The {Sum:c1} format shows the total as currency with one decimal, so a sum of 1234.56
        ' appears as 1234.6 with the current culture's currency symbol and grouping.
        Dim Col As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Total_Compras", CType(5, Syncfusion.Grouping.SummaryType), "Total_Compras", "{Sum:c1}")
        ' Each summary row carries one column descriptor, so the purchase, payment and debt totals
        ' each appear on a row of their own.
        Dim Row As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Totales Compras", "Total_Compras", Col)
        Row.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        Row.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(Row)

        Dim Col1 As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Total_Pago", CType(5, Syncfusion.Grouping.SummaryType), "Total_Pago", "{Sum:c1}")
        Dim Row1 As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Totales Pagos", "Total_Pago", Col1)
        Row1.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        Row1.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(Row1)

        Dim Col2 As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Total_Deuda", CType(5, Syncfusion.Grouping.SummaryType), "Total_Deuda", "{Sum:c1}")
        Dim Row2 As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Totales Deuda", "Total_Deuda", Col2)
        Row2.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        Row2.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(Row2)

        ' Group captions show summary cells while separate per-group summary rows are hidden; the
        ' caption counts records, so a group of 3 records reads "3 Items".
        Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
        ' Default end of the range passed by butPagosProgramados: seven days after the current
        ' date and time.
        Me.dtpHasta.Value = DateAdd("d", 7, Now)

    End Sub

    ''' <summary>
    ''' Raised by the grid for each cell it styles. For the two cell types compared here the cell
    ''' becomes Static, and the three total columns get the format ##.##, which keeps at most two
    ''' decimals, so 1234.567 shows as 1234.57 and 1234.5 as 1234.5.
    ''' </summary>
    Private Sub GridGroupingControl2_QueryCellStyleInfo(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        If (e.TableCellIdentity.TableCellType = CType(25, GridTableCellType)) Or (e.TableCellIdentity.TableCellType = CType(26, GridTableCellType)) Then
            e.Style.CellType = "Static"
            If (e.TableCellIdentity.Column.MappingName = "Total_Compras") Or (e.TableCellIdentity.Column.MappingName = "Total_Pago") Or (e.TableCellIdentity.Column.MappingName = "Total_Deuda") Then
                e.Style.Format = ("##.##")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reruns the load query with the current combo values and rebuilds the same three summary
    ''' rows, using ##.## instead of c1, so a sum of 1234.567 shows as 1234.57 with no currency
    ''' symbol.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Unbinding first empties the grid before the new table is bound.
        Me.GridGroupingControl2.DataSource = Nothing
        Dim Dt As DataTable = clrde.devolverDetalleProvePgDeuda(CInt(cboProveedor.SelectedValue), CInt(cboAlmacen.SelectedValue))

        For Each d As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In Me.GridGroupingControl2.TableDescriptor.Columns
            d.AllowFilter = True
        Next
        ' Same naming rule as at load, since GetTableDescriptor(Me.Text) relies on it.
        Dt.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = Dt

        For Each d As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In Me.GridGroupingControl2.TableDescriptor.Columns
            d.AllowFilter = True
        Next
        Dt.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = Dt

        ' The summary type and the mapping name select the Total_Compras column of the bound
        ' table.
        Dim Col As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Total_Compras", CType(5, Syncfusion.Grouping.SummaryType), "Total_Compras", "{Sum:##.##}")
        Dim Row As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Totales Compras", "Total_Compras", Col)
        Row.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        Row.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(Row)

        Dim Col1 As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Total_Pago", CType(5, Syncfusion.Grouping.SummaryType), "Total_Pago", "{Sum:##.##}")
        Dim Row1 As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Totales Pagos", "Total_Pago", Col1)
        Row1.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        Row1.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(Row1)

        Dim Col2 As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Total_Deuda", CType(5, Syncfusion.Grouping.SummaryType), "Total_Deuda", "{Sum:##.##}")
        Dim Row2 As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Totales Deuda", "Total_Deuda", Col2)
        Row2.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        Row2.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(Row2)

        ' Caption settings are applied again after rebinding so that groups keep showing their
        ' record counts and sums.
        Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub

    ''' <summary>
    ''' Binds the table returned by devolverDetalleDeudasVencidas for the same supplier and
    ''' warehouse filters and adds only the debt total row.
    ''' </summary>
    Private Sub butDeudasVencidas_Click(sender As System.Object, e As System.EventArgs) Handles butDeudasVencidas.Click
        Me.GridGroupingControl2.DataSource = Nothing
        ' The same CInt conversion as at load, so an empty selection sends 0 as the filter.
        Dim Dt As DataTable = clrde.devolverDetalleDeudasVencidas(CInt(cboProveedor.SelectedValue), CInt(cboAlmacen.SelectedValue))

        For Each d As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In Me.GridGroupingControl2.TableDescriptor.Columns
            d.AllowFilter = True
        Next
        Dt.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = Dt

        For Each d As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In Me.GridGroupingControl2.TableDescriptor.Columns
            d.AllowFilter = True
        Next
        Dt.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = Dt

        ' The only summary in this view, mapped to the Total_Deuda column of the returned table.
        Dim Col2 As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Total_Deuda", CType(5, Syncfusion.Grouping.SummaryType), "Total_Deuda", "{Sum:##.##}")
        Dim Row2 As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Totales Deuda", "Total_Deuda", Col2)
        Row2.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        Row2.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(Row2)

        ' Group captions behave as in the other views: summary cells inline and a record count as
        ' text.
        Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub

    ''' <summary>
    ''' Follows the same flow as the other buttons, but the query also receives the dtpDesde and
    ''' dtpHasta values, whose end value defaults to one week ahead at load.
    ''' </summary>
    Private Sub butPagosProgramados_Click(sender As System.Object, e As System.EventArgs) Handles butPagosProgramados.Click
        Me.GridGroupingControl2.DataSource = Nothing
        ' Both picker values are passed with their time parts as they stand, so the range depends
        ' on the time of day as well as the date.
        Dim Dt As DataTable = clrde.devolverPagosProgramados(CInt(cboProveedor.SelectedValue), CInt(cboAlmacen.SelectedValue), dtpDesde.Value, dtpHasta.Value)
        For Each d As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In Me.GridGroupingControl2.TableDescriptor.Columns
            d.AllowFilter = True
        Next
        Dt.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = Dt

        For Each d As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In Me.GridGroupingControl2.TableDescriptor.Columns
            d.AllowFilter = True
        Next
        Dt.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = Dt

        ' As in the debt view, only Total_Deuda is summed, formatted with ##.##.
        Dim Col2 As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Total_Deuda", CType(5, Syncfusion.Grouping.SummaryType), "Total_Deuda", "{Sum:##.##}")
        Dim Row2 As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Totales Deuda", "Total_Deuda", Col2)
        Row2.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        Row2.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(Row2)

        ' These caption options are repeated so that grouping here shows the same counts and sums
        ' as in the other views.
        Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub
End Class
