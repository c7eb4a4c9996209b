' Builds a purchased-products report from a DataTable, queried either for one selected purchase or
' for a date range and warehouse, and shows it in a grouping grid with column filters and sum
' footers. Load fills the combos, sets default dates, runs the query once and attaches the summary
' rows, while the button reruns the same query. Summary rows are looked up by the table descriptor
' named after the form's Text, so the table's TableName must equal Me.Text before binding. The
' style handler turns summary cells into static text and formats totals.
Imports Syncfusion
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.Windows.Forms.Grid
Imports ControlConsumoLib
Public Class frmReporteCompraCantProductoN
    Private ReadOnly ctlCom As New ctlCompras ' control de compras
    Private ReadOnly ctlDt As New ctlDetalleProductosCompra
    Dim ctlPro As New ctlProductos
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim lMitabla As DataTable
        ' A positive value picks a single purchase and ignores the dates and warehouse; otherwise
        ' the date range and warehouse filter the report.
        If cbCompras.SelectedValue > 0 Then
            lMitabla = ctlDt.devolverReporteProductosCompraxfechaXcompraID(cbCompras.SelectedValue)
        Else
            lMitabla = ctlDt.devolverReporteProductosCompraxfecha(dtpDesdeDate.Value, dtpHastaDate.Value, cboAlmacen.SelectedValue)
        End If
        ' Filtering is enabled on the columns of the grid's current table descriptor before the
        ' new table is bound.
        For Each c As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            c.AllowFilter = True
        Next
        ' Naming the table after the form text lets GetTableDescriptor(Me.Text) in Load find the
        ' bound table.
        lMitabla.TableName = Me.Text
        GridGroupingControl2.DataSource = lMitabla


    End Sub

    Private Sub frmReporteCompraCantProductoN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtpDesdeDate.Value = Today
        ' Today is midnight, so the end date is tomorrow at 23:00, covering today and most of
        ' tomorrow.
        dtpHastaDate.Value = Today.AddDays(1).AddHours(23)
        PropiedadesGenerales.RellenarComboBoxOld(cbCompras, ctlCom.devolverComprasCodigos, True, "Todos")

        Dim ctlAL As New ctlAlmacenes
        PropiedadesGenerales.RellenarComboBox(cboAlmacen, ctlAL.DevolverTodosAlmacenesInternos(-1, Nothing), True, "Todos")


        Dim lMitabla As DataTable
        If cbCompras.SelectedValue > 0 Then
            lMitabla = ctlDt.devolverReporteProductosCompraxfechaXcompraID(cbCompras.SelectedValue)
        Else
            lMitabla = ctlDt.devolverReporteProductosCompraxfecha(dtpDesdeDate.Value, dtpHastaDate.Value, cboAlmacen.SelectedValue)
        End If
        For Each c As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            c.AllowFilter = True
        Next
        lMitabla.TableName = Me.Text
        GridGroupingControl2.DataSource = lMitabla

        ' Sums the CantidadTotal column as doubles with at most two decimals, so 1234.567 shows as
        ' 1234.57.
        Dim summaryLocal As New GridSummaryColumnDescriptor("CantidadTotal", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Cantidad Total", "{Sum:##.##}")

        Dim summaryRowFooter As New GridSummaryRowDescriptor("CantidadTotal", "Cantidad Total", summaryLocal)

        summaryRowFooter.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        summaryRowFooter.Appearance.AnyCell.BackColor = Color.Cornsilk

        ' Added after binding, so the descriptor named by Me.Text exists.
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowFooter)

        Dim summaryLocalTotal As New GridSummaryColumnDescriptor("Total", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Total", "{Sum:##.##}")

        Dim summaryRowFooterT As New GridSummaryRowDescriptor("Totales", "Total", summaryLocalTotal)

        summaryRowFooterT.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        summaryRowFooterT.Appearance.AnyCell.BackColor = Color.Cornsilk

        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowFooterT)

        ' Groups show sums in their caption row instead of separate summary rows, with the caption
        ' counting the group's records.
        Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = False

        Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

    End Sub

    Private Sub GridGroupingControl2_QueryCellStyleInfo(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo


        ' Caption and footer summary cells are made static so they display values and are not
        ' edited.
        If e.TableCellIdentity.TableCellType = GridTableCellType.CaptionSummaryCell OrElse e.TableCellIdentity.TableCellType = GridTableCellType.VisualSummaryCell Then
            e.Style.CellType = "Static"

            ' Only the Total and Costo Unitario columns get the two-decimal format in summary
            ' cells.
            If e.TableCellIdentity.Column.MappingName = "Total" Or e.TableCellIdentity.Column.MappingName = "Costo Unitario" Then
                e.Style.Format = "##.##"
            End If
        End If


    End Sub
End Class
