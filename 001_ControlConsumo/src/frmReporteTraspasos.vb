' Shows a transfer report in a Syncfusion grouping grid, filtered by a date range and by the entry
' chosen in a combo box. On load it switches the thread to a Bolivian Spanish culture, sets
' default dates, fills the combo and binds the first result table. The button reruns the same
' query with the current inputs and adds a "Total" summary row. While cells are drawn, the style
' handler makes record cells static and gives them formats by column name.
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Grouping
Imports ControlConsumoLib

Imports System.Globalization.CultureInfo
Imports Microsoft.Office.Interop

Public Class frmReporteTraspasos

    Private ReadOnly ctlTrasp As New ctlTraspasos
    Private ReadOnly ctlMes As New ctlMeseros

    Private dtFac As DataTable

    Private Sub frmReporteCompraN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The culture applies to all later formatting on this thread, so a value like 1234.5
        ' displays as "1.234,5" with a dot for thousands and a comma for decimals.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
        Dim dt As DataTable

        Me.dtpDesdeDate.Value = Today()
        ' This gives tomorrow at 23:59 plus 59 milliseconds, so the default range covers today and
        ' all of tomorrow.
        Me.dtpHastaDate.Value = Today.AddDays(1).AddHours(23).AddMinutes(59).AddMilliseconds(59)

        RellenarComboBox(cboProveedor, ctlMes.devolverMeserosPorNombre, True, "Todos")

        ' The combo's SelectedValue is the third filter argument, so the combo must be filled
        ' before this query runs.
        dt = ctlTrasp.devolverReporteTraspasos(Me.dtpDesdeDate.Value, Me.dtpHastaDate.Value, cboProveedor.SelectedValue)
 
        Dim column As GridColumnDescriptor

        For Each column In Me.GridGroupingControl2.TableDescriptor.Columns
            column.AllowFilter = True
        Next

        ' The table is named after the form caption because the summary code looks up its table
        ' descriptor by that same name.
        dt.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = dt

        Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        ' Each group caption shows its record count, for example "5 Items".
        Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sd As GridSummaryColumnDescriptor
        Dim sr As GridSummaryRowDescriptor
        Dim dt As DataTable

        ' The grid is unbound first so the new table replaces the old one.
        Me.GridGroupingControl2.DataSource = Nothing

        dt = ctlTrasp.devolverReporteTraspasos(Me.dtpDesdeDate.Value, Me.dtpHastaDate.Value, cboProveedor.SelectedValue)

        Dim column As GridColumnDescriptor
        For Each column In Me.GridGroupingControl2.TableDescriptor.Columns
            column.AllowFilter = True
        Next
        dt.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = dt

        ' Building group summary
        sd = New GridSummaryColumnDescriptor("Total", SummaryType.DoubleAggregate, "Total", "{Sum:c1}")
        ' The row sums the "Total" column as doubles and formats it with "c1", a currency value
        ' with one decimal in the thread culture, so a sum of 1234.56 appears as 1.234,6 with the
        ' culture's currency symbol.
        sr = New GridSummaryRowDescriptor("Total", "Total", sd)
        ' Setting the Color of the Total Summary to CornSilk
        sr.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        sr.Appearance.AnyCell.BackColor = Color.Cornsilk

        ' The summary row is added to the descriptor of the table named after the form caption,
        ' which is the name given to the table just bound.
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sr)

        ' Filtering is switched on again after the summary row is added.
        For Each column In Me.GridGroupingControl2.TableDescriptor.Columns
            column.AllowFilter = True
        Next

    End Sub

    Private Sub GridGroupingControl2_QueryCellStyleInfo(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        ' Only data cells are restyled, so captions, headers and summary rows keep their own
        ' styles.
        If (e.TableCellIdentity.TableCellType = GridTableCellType.RecordFieldCell OrElse e.TableCellIdentity.TableCellType = GridTableCellType.AlternateRecordFieldCell) Then
            e.Style.CellType = "Static"
            If (e.TableCellIdentity.Column.MappingName = "Monto") Then
                ' With the comma decimal culture, 3.5 shows as "3,5".
                e.Style.Format = "##.##"
            End If

            If (e.TableCellIdentity.Column.MappingName = "Importe_Total_Venta" Or _
                 e.TableCellIdentity.Column.MappingName = "Importe_Ice" Or _
                 e.TableCellIdentity.Column.MappingName = "Ventas_Gravadas" Or _
                 e.TableCellIdentity.Column.MappingName = "Subtotal" Or _
                 e.TableCellIdentity.Column.MappingName = "Descuentos" Or _
                 e.TableCellIdentity.Column.MappingName = "Importe_Base" Or _
                 e.TableCellIdentity.Column.MappingName = "Importe_Excento" Or _
                 e.TableCellIdentity.Column.MappingName = "Imp_Sujeto" Or _
                 e.TableCellIdentity.Column.MappingName = "Debito_Fiscal") Then
                ' The trailing required zero forces two decimals, so 3.5 shows as "3,50".
                e.Style.Format = "#0.#0"
            End If

            If (e.TableCellIdentity.Column.MappingName = "Fecha") Then
                e.Style.Format = "dd/MM/yyyy"
            End If


        End If

    End Sub

    ''' <summary>
    ''' Opens another report form that starts with this form's date range.
    ''' </summary>
    Private Sub butExcelContables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim f As New frmReporteLibros

        f.dtpDesdeDate.Value = Me.dtpDesdeDate.Value
        f.dtpHastaDate.Value = Me.dtpHastaDate.Value

        f.Show()

    End Sub
    ''' <summary>
    ''' Wraps a value in the group character only when it contains the separator, and doubles any
    ''' group characters already inside it. For example, a,b"c with group " and separator , becomes
    ''' "a,b""c". A value without the separator comes back unchanged, even if it contains the group
    ''' character.
    ''' </summary>
    Public Function wrapValue(ByVal value As String, ByVal group As String, ByVal separator As String) As String
        If (value.Contains(separator)) Then
            If (value.Contains(group)) Then
                value = value.Replace(group, group + group)
            End If

            value = group + value + group
        End If

        Return value
    End Function

    Private Sub GridGroupingControl2_TableControlCellDoubleClick(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableControlCellClickEventArgs) Handles GridGroupingControl2.TableControlCellDoubleClick


    End Sub
End Class
