' Shows adjustment records in a Syncfusion grouping grid, with filters on the columns and group
' captions that show record counts. On load, the form sets a Bolivian number and date culture and
' a default date range. It fills the warehouse combo, then the adjustment combo for that
' warehouse, and loads the first report. Three buttons rebind the same grid from different
' controller queries, using the shared date pickers and warehouse. Button3 is enabled only while a
' positive adjustment is selected. It compares that adjustment with the one before it.
Imports ControlConsumoLib
Imports System.Threading
Imports System.Data
Imports System.Data.SqlClient
Imports Syncfusion.Windows.Forms.Grid.Grouping


Public Class frmReporteAjustes
    Inherits frmAHeredarReporte


    ''' <summary>
    ''' Controllers that all report and combo queries go through. They are created once per form
    ''' instance.
    ''' </summary>
    Private ReadOnly ctlAjus As New ctlAjustes
    Private ReadOnly ctlAlma As New ctlAlmacenes

    Dim dtFac As DataTable

    ''' <summary>
    ''' Order matters here: the culture is set before any values are formatted, and the warehouse
    ''' combo is filled before the adjustment combo, because the adjustment list reads the warehouse
    ''' combo's SelectedValue.
    ''' </summary>
    Private Sub frmReporteCompraN_Load(sender As Object, e As EventArgs) Handles Me.Load

        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-BO") 'asigna cultura de Bolivia al hilo actual
        ' With these separators, 1234.5 shows as "1.234,5". Dates show day first, such as
        ' 05/03/2024.
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."

        dtpDesdeDate.Value = Today
        ' Today.AddDays(1) is tomorrow at 00:00. Adding 23 hours, 59 minutes and 59 ms gives
        ' tomorrow at 23:59:00.059, so the default range covers today and tomorrow.
        dtpHastaDate.Value = Today.AddDays(1).AddHours(23).AddMinutes(59).AddMilliseconds(59)

        Call RellenarComboBox(cboAlmacen, ctlAlma.DevolverTodosAlmacenesInternos(-1, Nothing), True, "Todos")
        Call RellenarComboBox(cboAjuste, ctlAjus.devolverListaAjustes(cboAlmacen.SelectedValue), True, "")

        Dim dt = ctlAjus.devolverReporteAjustes(dtpDesdeDate.Value, dtpHastaDate.Value, cboAlmacen.SelectedValue)


        ' AllowFilter is set on the column descriptors the grid holds before the new source is
        ' bound.
        For Each col As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            col.AllowFilter = True
        Next

        GridGroupingControl2.DataSource = dt
        ' Each group shows a caption row with sums and a "{RecordCount} Items" text. Separate
        ' summary rows are hidden.
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

        ' In access mode 1, the summary group box is hidden.
        If ConfigRennelor.configuration.gMODO_ACCESS = 1 Then
            gbReporteResumen.Visible = False
        End If


    End Sub
    ''' <summary>
    ''' Reloads the report for the current range and warehouse, and adds a "Total" summary row.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        GridGroupingControl2.DataSource = Nothing


        Dim dt = ctlAjus.devolverReporteAjustes(dtpDesdeDate.Value, dtpHastaDate.Value, cboAlmacen.SelectedValue)

        For Each col As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            col.AllowFilter = True
        Next
        ' The table is named after the form caption, so GetTableDescriptor(Me.Text) below finds
        ' the descriptor for this source.
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt

        ' Sums the "Total" column as a double and shows it as currency with one decimal, such as
        ' "{Sum:c1}" giving 1.234,5 under the culture set on load.
        Dim col_sum As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Total", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Total", "{Sum:c1}")
        Dim tot_sum As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Total", "Total", col_sum)
        tot_sum.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center
        tot_sum.Appearance.AnyCell.BackColor = Color.Cornsilk

        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(tot_sum)

        ' The filters are enabled again after binding, so the columns created from the new source
        ' also allow filtering.
        For Each col As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            col.AllowFilter = True
        Next
    End Sub
    ''' <summary>
    ''' Makes record cells static and applies a number or date format for each column name. Header,
    ''' caption and summary cells keep their default style.
    ''' </summary>
    Private Sub GridGroupingControl2_QueryCellStyleInfo(sender As Object, e As GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        If e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.RecordFieldCell OrElse e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.AlternateRecordFieldCell Then
            e.Style.CellType = "Static"

            If e.TableCellIdentity.Column.MappingName = "Monto" Then
                ' "##.##" drops the leading zero, so 0.5 shows as ",5" and 12.5 as "12,5".
                e.Style.Format = "##.##"
            End If
            If e.TableCellIdentity.Column.MappingName = "Importe_Total_Venta" Or e.TableCellIdentity.Column.MappingName = "Importe_Ice" Or
                e.TableCellIdentity.Column.MappingName = "Ventas_Gravadas" Or e.TableCellIdentity.Column.MappingName = "Subtotal" Or
                e.TableCellIdentity.Column.MappingName = "Descuentos" Or e.TableCellIdentity.Column.MappingName = "Importe_Base" Or
                e.TableCellIdentity.Column.MappingName = "Importe_Excento" Or e.TableCellIdentity.Column.MappingName = "Imp_Sujeto" Or
                e.TableCellIdentity.Column.MappingName = "Debito_Fiscal" Then
                ' The 0 in the second decimal place forces two decimals, so 0.5 shows as "0,50"
                ' and 12.5 as "12,50".
                e.Style.Format = "#0.#0"
            End If
            If e.TableCellIdentity.Column.MappingName = "Fecha" Then
                e.Style.Format = "dd/MM/yyyy"
            End If

        End If

    End Sub
    ''' <summary>
    ''' Opens the books report form with this form's current date range.
    ''' </summary>
    Private Sub butExcelContables_Click(sender As Object, e As EventArgs)

        Dim frm As New frmReporteLibros
        frm.dtpDesdeDate.Value = dtpDesdeDate.Value
        frm.dtpHastaDate.Value = dtpHastaDate.Value
        frm.Show()
    End Sub

    ''' <summary>
    ''' Quotes a value for separated text when it contains the separator, and doubles any quote
    ''' characters inside it. For example, a,b"c with group " and separator , becomes "a,b""c". A
    ''' value without the separator is returned unchanged.
    ''' </summary>
    Function wrapValue(ByVal value As String, ByVal group As String, ByVal separator As String) As String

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
    ''' <summary>
    ''' Same binding as on load, but it uses the second report query and adds no Total summary row.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        GridGroupingControl2.DataSource = Nothing

        Dim dt = ctlAjus.devolverReporteAjustes2(dtpDesdeDate.Value, dtpHastaDate.Value, cboAlmacen.SelectedValue)

        For Each col As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            col.AllowFilter = True
        Next
        GridGroupingControl2.DataSource = dt
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub

    Private Sub cboAjuste_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAjuste.SelectedIndexChanged
        Try
            ' If this comparison throws, the catch swallows the exception and Button3 keeps its
            ' previous state.
            If cboAjuste.SelectedValue > 0 Then
                Button3.Enabled = True
            Else
                Button3.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboAlmacen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAlmacen.SelectedIndexChanged
        ' Refills the adjustment list for the chosen warehouse. This can raise cboAjuste's change
        ' event and so update Button3.
        Call RellenarComboBox(cboAjuste, ctlAjus.devolverListaAjustes(cboAlmacen.SelectedValue), True, "")
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try

            ' Takes the two highest AjusteID rows in the whole Ajustes table whose date falls
            ' between the fixed lower bound and the selected adjustment's date. Row 0 is the
            ' latest and row 1 is the one before it.
            Dim dtAjustes = BD.ConsultaVer("top 2 AjusteID, Fecha", "Ajustes", "Fecha between '2010-01-01 00:00:00.000' and (select fecha from Ajustes where AjusteID = " & CInt(cboAjuste.SelectedValue) & ")", "AjusteID desc")
            If dtAjustes.Rows.Count < 2 Then
                MsgBox("Debe tener por lo menos un ajuste anterior al seleccionado para ver este reporte", vbInformation, "Ajustes")
                Exit Sub
            End If
            ' Moves the pickers to the span between the two adjustments. A null date falls back to
            ' Now.
            dtpDesdeDate.Text = VariableGeneral.NZ(dtAjustes.Rows(1)("Fecha"), Now)
            dtpHastaDate.Text = VariableGeneral.NZ(dtAjustes.Rows(0)("Fecha"), Now)
            GridGroupingControl2.DataSource = Nothing


            ' Passes the previous ID, current ID, previous date and current date, in that order. A
            ' null ID becomes 0.
            dtAjustes = ctlAjus.devolverReporteAjustes3(VariableGeneral.NZ(dtAjustes.Rows(1)("AjusteID"), 0), VariableGeneral.NZ(dtAjustes.Rows(0)("AjusteID"), 0), VariableGeneral.NZ(dtAjustes.Rows(1)("Fecha"), Now), VariableGeneral.NZ(dtAjustes.Rows(0)("Fecha"), Now))

            For Each col As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
                col.AllowFilter = True
            Next
            GridGroupingControl2.DataSource = dtAjustes
        Catch ex As Exception

        End Try
    End Sub

End Class
