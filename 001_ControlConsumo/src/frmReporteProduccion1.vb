' A Windows Forms production report that loads rows from ctlDetalleProduccion for a date range and
' binds them to a Syncfusion grouping grid. The grid can be filtered by column and shows a caption
' summary. Loading fills the grid with today's range. The button re-queries with the chosen dates
' and adds a "Cantidad" sum row. A style handler formats numeric and date columns in two cell
' types.
Imports Syncfusion.XlsIO
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Grid.Grouping

Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Public Class frmReporteProduccion1

    ''' <summary>
    ''' Shared by both queries; each call returns a new DataTable for the given range.
    ''' </summary>
    Private ReadOnly ctlDet As New ControlConsumoLib.ctlDetalleProduccion
    Private dtFac As System.Data.DataTable

    Private Sub frmReporteCompraN_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Bolivian Spanish culture with separators forced to dot grouping and comma decimals, so
        ' 1234.5 formats as "1.234,5" on this thread.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
        dtpDesdeDate.Value = Today
        ' The end of the range is the following day, 23 hours, 59 minutes and 59 milliseconds
        ' after today's midnight, so it spans nearly two days.
        dtpHastaDate.Value = Today.AddDays(1).AddHours(23).AddMinutes(59).AddMilliseconds(59)
        Dim dt As System.Data.DataTable = ctlDet.DevolverReporteProduccion(dtpDesdeDate.Value, dtpHastaDate.Value)
        For Each col As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            col.AllowFilter = True
        Next
        ' Names the table after the form caption; GetTableDescriptor(Text) in the button handler
        ' looks the table up by this same name.
        dt.TableName = Text
        GridGroupingControl2.DataSource = dt
        ' Group captions show sums and "{RecordCount} Items", and the separate summary rows under
        ' each group are hidden.
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Detaches the old table before the new query result is bound.
        GridGroupingControl2.DataSource = Nothing
        Dim dt As System.Data.DataTable = ctlDet.DevolverReporteProduccion(dtpDesdeDate.Value, dtpHastaDate.Value)
        For Each col As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            col.AllowFilter = True
        Next
        dt.TableName = Text
        GridGroupingControl2.DataSource = dt

        ' Sums the Cantidad column as doubles and shows it as currency with one decimal, using the
        ' culture set at load.
        Dim sd As GridSummaryColumnDescriptor = New GridSummaryColumnDescriptor("Cantidad", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Cantidad", "{Sum:c1}")

        ' Create a GridSummaryRowDescriptor providing the summary name
        ' and the GridSummaryColumnDescriptor instance containing
        ' information about the summary's displayed value
        Dim summaryRowDesc As GridSummaryRowDescriptor = New GridSummaryRowDescriptor("Cantidad", "Cantidad", sd)

        ' Set some appearance properties for summary row descriptor
        summaryRowDesc.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        summaryRowDesc.Appearance.AnyCell.BackColor = Color.Cornsilk

        ' Add the summary row descriptor to the table descriptor
        GridGroupingControl2.GetTableDescriptor(Text).SummaryRows.Add(summaryRowDesc)

        ' Column filtering is enabled again after the descriptor now bound to the new table has
        ' been changed.
        For Each col As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns

            col.AllowFilter = True
        Next
    End Sub

    Private Sub GridGroupingControl2_QueryCellStyleInfo(sender As Object, e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        ' Only two cell types, chosen by their numeric enum values, are switched to static text
        ' and get the column formats below.
        If e.TableCellIdentity.TableCellType = CType(25, GridTableCellType) Or e.TableCellIdentity.TableCellType = CType(26, GridTableCellType) Then
            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Monto" Then
                e.Style.Format = "##.##"
            End If
            ' These amount columns show digits with no group separator and up to two decimals.
            If e.TableCellIdentity.Column.MappingName = "Cantidad" Or
                e.TableCellIdentity.Column.MappingName = "Importe_Ice" Or
                e.TableCellIdentity.Column.MappingName = "Ventas_Gravadas" Or
                e.TableCellIdentity.Column.MappingName = "Subtotal" Or
                e.TableCellIdentity.Column.MappingName = "Descuentos" Or
                e.TableCellIdentity.Column.MappingName = "Importe_Base" Or
                e.TableCellIdentity.Column.MappingName = "Importe_Excento" Or
                e.TableCellIdentity.Column.MappingName = "Imp_Sujeto" Or
                e.TableCellIdentity.Column.MappingName = "Debito_Fiscal" Then

                e.Style.Format = "#0.#0"
            End If

            If e.TableCellIdentity.Column.MappingName = "Fecha" Then
                e.Style.Format = "dd/MM/yyyy"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens the books report with the same date range copied from this form.
    ''' </summary>
    Private Sub butExcelContables_Click(sender As Object, e As EventArgs)

        Dim frm As New frmReporteLibros
        frm.dtpDesdeDate.Value = dtpDesdeDate.Value
        frm.dtpHastaDate.Value = dtpHastaDate.Value
        frm.Show()

    End Sub
    ''' <summary>
    ''' Quotes a value for delimited text only when it contains the separator, and doubles any quote
    ''' characters inside it. For example, a"b;c with group " and separator ; becomes "a""b;c". A
    ''' value without the separator is returned unchanged.
    ''' </summary>
    Public Function wrapValue(value As String, group As String, separator As String) As String

        If value.Contains(separator) Then

            If value.Contains(group) Then

                value = value.Replace(group, group & group)

            End If

            value = group & value & group

        End If

        Return value
    End Function

    Private Sub GridGroupingControl2_TableControlCellDoubleClick(sender As Object, e As GridTableControlCellClickEventArgs) Handles GridGroupingControl2.TableControlCellDoubleClick

    End Sub
End Class
