''' <summary>
''' Windows form that shows a purchase report in a Syncfusion grouping grid, filtered by a date
''' range, supplier and warehouse. On load it fills the date pickers and combo boxes, queries the
''' compras controller, binds the resulting DataTable and adds a summed ImporteCompra row. Button1
''' re-queries and rebinds with the current filters, while the public generar repeats the full load
''' sequence. The table is named after the form's Text so that GetTableDescriptor(Text) finds the
''' descriptor that receives the summary row. A QueryCellStyleInfo handler renders record cells as
''' static text with ImporteCompra formatted.
''' </summary>
Public Class frmReporteCompra
    ''' <summary>
    ''' Supplies the supplier list for cboProveedor; ctlComp supplies the report rows for all three
    ''' query paths.
    ''' </summary>
    Private ReadOnly ctlPEr As New ControlConsumoLib.ctlProveedores
    Private ReadOnly ctlComp As New ControlConsumoLib.ctlCompras

    Private Sub frmReporteCompraN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ctlAlm As New ControlConsumoLib.ctlAlmacenes

        dtpDesdeDate.Value = Today
        ' The upper bound is tomorrow at 23:00, not the end of today; for example, if Today is day
        ' D at 00:00, the range runs from D 00:00 to D+1 23:00.
        dtpHastaDate.Value = Today.AddDays(1).AddHours(23)
        PropiedadesGenerales.RellenarComboBox(cboProveedor, ctlPEr.devolverProveedoresPorNombreEmpresa(), True, "Todos")
        PropiedadesGenerales.RellenarComboBox(cboAlmacen, ctlAlm.DevolverTodosAlmacenesInternos(-1, Nothing), True, "Todos")

        Dim tabla As DataTable
        ' Any supplier value that is not greater than zero is sent as 0, while the warehouse value
        ' is passed through CInt unchanged.
        If (cboProveedor.SelectedValue > 0) Then
            tabla = ctlComp.devolverCompraReporte(dtpDesdeDate.Value, dtpHastaDate.Value, CInt(cboProveedor.SelectedValue), CInt(cboAlmacen.SelectedValue))
        Else
            tabla = ctlComp.devolverCompraReporte(dtpDesdeDate.Value, dtpHastaDate.Value, 0, CInt(cboAlmacen.SelectedValue))
        End If

        ' Runs before the new table is assigned, so it only affects the columns the descriptor
        ' holds at that moment.
        For Each item As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            item.AllowFilter = True
        Next
        ' Must match the name passed to GetTableDescriptor below, or the summary row is attached
        ' to a different descriptor.
        tabla.TableName = Text

        GridGroupingControl2.DataSource = tabla

        ' With the custom format ##.##, a sum of 1234.567 shows as 1234.57, and a sum of 0 shows
        ' as an empty string.
        Dim summaryColumn As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("ImporteCompra", Syncfusion.Grouping.SummaryType.DoubleAggregate, "ImporteCompra", "{Sum:##.##}")
        Dim MainSummaryRow As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("ImporteCompra", "ImporteCompra", summaryColumn)

        MainSummaryRow.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        MainSummaryRow.Appearance.AnyCell.BackColor = Color.Cornsilk

        GridGroupingControl2.GetTableDescriptor(Text).SummaryRows.Add(MainSummaryRow)
        ' Group captions show the summed cells and a record count, and separate summary rows
        ' inside groups are hidden.
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub

    ''' <summary>
    ''' Only reloads and rebinds the data; the summary row and caption options set during Load are
    ''' left in place.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'OBS: Lo primero es obtener la información de la base de datos.
        Dim tabla As DataTable
        If (cboProveedor.SelectedValue > 0) Then
            tabla = ctlComp.devolverCompraReporte(dtpDesdeDate.Value, dtpHastaDate.Value, CInt(cboProveedor.SelectedValue), CInt(cboAlmacen.SelectedValue))
        Else
            tabla = ctlComp.devolverCompraReporte(dtpDesdeDate.Value, dtpHastaDate.Value, 0, CInt(cboAlmacen.SelectedValue))
        End If
        For Each item As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            item.AllowFilter = True
        Next
        tabla.TableName = Text
        GridGroupingControl2.DataSource = tabla
    End Sub

    ''' <summary>
    ''' Repeats the Load query, binding and summary setup using whatever filter values are currently
    ''' selected.
    ''' </summary>
    Public Sub generar()
        Dim tabla As DataTable

        If (cboProveedor.SelectedValue > 0) Then
            tabla = ctlComp.devolverCompraReporte(dtpDesdeDate.Value, dtpHastaDate.Value, CInt(cboProveedor.SelectedValue), CInt(cboAlmacen.SelectedValue))
        Else
            tabla = ctlComp.devolverCompraReporte(dtpDesdeDate.Value, dtpHastaDate.Value, 0, CInt(cboAlmacen.SelectedValue))
        End If

        For Each item As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            item.AllowFilter = True
        Next
        tabla.TableName = Text

        GridGroupingControl2.DataSource = tabla
        Dim summaryColumn As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("ImporteCompra", Syncfusion.Grouping.SummaryType.DoubleAggregate, "ImporteCompra", "{Sum:##.##}")
        Dim MainSummaryRow As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("ImporteCompra", "ImporteCompra", summaryColumn)

        MainSummaryRow.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        MainSummaryRow.Appearance.AnyCell.BackColor = Color.Cornsilk

        GridGroupingControl2.GetTableDescriptor(Text).SummaryRows.Add(MainSummaryRow)
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

    End Sub

    Private Sub GridGroupingControl2_QueryCellStyleInfo(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        ' Applies only to data cells, including alternate rows; caption, header and summary cells
        ' keep their own styles.
        If (e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.RecordFieldCell OrElse e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.AlternateRecordFieldCell) Then
            ' Static cells display their value as text instead of an editable box.
            e.Style.CellType = "Static"
            If (e.TableCellIdentity.Column.MappingName = "ImporteCompra") Then
                ' Matches the summary's format, so 12.345 displays as 12.35 and 0 displays as
                ' blank.
                e.Style.Format = "##.##"
            End If
        End If
    End Sub

End Class
