' Loads the rows returned by ctlTrasp.DevolverReporte for a date range into a Syncfusion grouping
' grid and formats its summary cells. On load the form sets a Spanish (Bolivia) culture with comma
' decimals, picks a default range and binds the grid. The button reloads the grid for the chosen
' range and adds a "Total" summary row. The cell-style handler then formats summary cells column
' by column.
Imports Syncfusion.Windows.Forms.Grid
Imports System.Globalization
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports ControlConsumoLib

Public Class frmReportePreprocesamientos
    Inherits frmAHeredarReporte
    ReadOnly ctlTrasp As New ctlPreProcesamientos
    Dim ctlMes As New ctlMeseros
    Private dtFac As DataTable

    Private Sub frmReporteCompraN_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The thread culture drives how the grid shows numbers and dates, so 1234.5 appears as
        ' "1234,5" and dates as dd/MM/yyyy.
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("es-BO")
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
        dtpDesdeDate.Value = Today
        ' If today is D at 00:00, the end becomes D+1 at 23:59:00.059, so the default range spans
        ' today and tomorrow.
        dtpHastaDate.Value = Today.AddDays(1).AddHours(23).AddMinutes(59).AddMilliseconds(59)

        Dim dt = ctlTrasp.DevolverReporte(dtpDesdeDate.Value, dtpHastaDate.Value)

        Dim gridGroupingCol As GridColumnDescriptor
        For Each gridGroupingCol In GridGroupingControl2.TableDescriptor.Columns
            gridGroupingCol.AllowFilter = True
        Next
        ' The table name must equal the form's Text, because the button handler looks up the table
        ' descriptor by that same name.
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        ' Group captions show sums in their cells, and the separate per-group summary rows are
        ' hidden.
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The grid is unbound first, so rebinding starts from the new table's schema.
        Me.GridGroupingControl2.DataSource = Nothing
        Dim Dt = ctlTrasp.DevolverReporte(dtpDesdeDate.Value, dtpHastaDate.Value)
        Dim gridGroupingCol As GridColumnDescriptor

        For Each gridGroupingCol In GridGroupingControl2.TableDescriptor.Columns
            gridGroupingCol.AllowFilter = True
        Next

        Dt.TableName = Me.Text
        GridGroupingControl2.DataSource = Dt
        ' Sums the "Total" column as doubles and shows the sum as currency with one decimal.
        Dim summary As GridSummaryColumnDescriptor = New GridSummaryColumnDescriptor("Total", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Total", "{Sum:c1}")
        Dim tradeSummaryRow As GridSummaryRowDescriptor = New GridSummaryRowDescriptor("Total", "Total", summary)
        tradeSummaryRow.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        tradeSummaryRow.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(tradeSummaryRow)
        ' Runs again after the new table is bound, so the columns in the refreshed descriptor also
        ' allow filtering.
        For Each gridGroupingCol In GridGroupingControl2.TableDescriptor.Columns
            gridGroupingCol.AllowFilter = True
        Next
    End Sub

    Private Sub GridGroupingControl2_QueryCellStyleInfo(sender As Object, e As GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo

        ' Only caption and table summary cells are restyled. Record cells keep their default
        ' style.
        If ((e.TableCellIdentity.TableCellType = GridTableCellType.CaptionSummaryCell) OrElse
            (e.TableCellIdentity.TableCellType = GridTableCellType.TableSummaryCell)) Then
            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Monto" Then
                ' With the es-BO culture, a sum of 1234.5 displays as "1234,5".
                e.Style.Format = "##.##"
            End If

            If e.TableCellIdentity.Column.MappingName = "Importe_Total_Venta" Or
                e.TableCellIdentity.Column.MappingName = "Importe_Ice" Or
                e.TableCellIdentity.Column.MappingName = "Ventas_Gravadas" Or
                e.TableCellIdentity.Column.MappingName = "Subtotal" Or
                e.TableCellIdentity.Column.MappingName = "Descuentos" Or
                e.TableCellIdentity.Column.MappingName = "Importe_Base" Or
                e.TableCellIdentity.Column.MappingName = "Importe_Excento" Or
                e.TableCellIdentity.Column.MappingName = "Imp_Sujeto" Or
                e.TableCellIdentity.Column.MappingName = "Debito_Fiscal" Then

                ' The trailing 0 forces two decimals, so 1234.5 displays as "1234,50".
                e.Style.Format = "#0.#0"
            End If

            If e.TableCellIdentity.Column.MappingName = "Fecha" Then
                e.Style.Format = "dd/MM/yyyy"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens frmReporteLibros with the same date range as this form.
    ''' </summary>
    Private Sub butExcelContables_Click(sender As Object, e As EventArgs)
        Dim f As New frmReporteLibros
        f.dtpDesdeDate.Value = dtpDesdeDate.Value
        f.dtpHastaDate.Value = dtpHastaDate.Value
        f.Show()
    End Sub

    ''' <summary>
    ''' Quotes a value in CSV style. If it contains the separator, each group character is doubled
    ''' and the value is wrapped in group characters. With group " and separator ;, the input a;b"c
    ''' becomes "a;b""c". A value without the separator is returned unchanged.
    ''' </summary>
    Function wrapValue(ByVal value As String, ByVal group As String, ByVal separator As String) As String
        If (value.Contains(separator)) Then
            If (value.Contains(group)) Then
                value = value.Replace(group, group & group)
            End If
            value = group & value & group
        End If
        Return value
    End Function

    Private Sub GridGroupingControl2_TableControlCellDoubleClick(sender As Object, e As GridTableControlCellClickEventArgs) Handles GridGroupingControl2.TableControlCellDoubleClick
    End Sub
End Class
