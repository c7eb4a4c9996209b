' Shows a grouped, filterable report of account detail lines in a Syncfusion grouping grid, for a
' date range taken from date and time pickers. On load it sets the thread culture, fills the shift
' combo and binds a first result from ctlDet. The two buttons rebind the grid, either from ctlDet
' again or from a direct SQL query over DetalleCuenta, and attach a summary row. Picking a shift
' rewrites the pickers that the buttons read. Each binding names the DataTable after the form's
' Text, and the handlers use that name to look up the table descriptor.
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.Grouping
Imports Syncfusion.Windows.Forms.Grid
Imports ControlConsumoLib

Public Class frmReporteGrupal
    Inherits frmAHeredarReporte

    ''' <summary>
    ''' One instance serves both the load and Button1, so both make the same DevolverReporteGrupal
    ''' call with "" and " like ".
    ''' </summary>
    Private ReadOnly ctlDet As ctlDetalleCuenta = New ctlDetalleCuenta()
    Private dtFac As DataTable

    Private Sub frmReporteCompraN_Load(sender As System.Object, e As EventArgs) Handles MyBase.Load

        ' The new culture is edited in place, so number and date formatting on this thread,
        ' including grid cells, uses dd/MM/yyyy, a comma as decimal separator and a period as
        ' group separator.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-BO")
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."

        dtpDesdeDate.Value = Today
        ' On a day D, Desde is D 00:00 and Hasta is D+1 23:59:00.059. The load query below keeps
        ' only the date part of each value.
        dtpHastaDate.Value = Today.AddDays(1).AddHours(23).AddMinutes(59).AddMilliseconds(59)
        'cargar turnos
        Dim turnos As New clsTurnos
        RellenarComboBox(cboTurnos, turnos.DevolverTurnos(), True, "")
        ' When shifts are not managed the combo is still filled; it is only hidden.
        If Not ConfigRennelor.configuration.gManejaTurnos Then
            cboTurnos.Visible = False
        End If

        ' Each end of the range is the picker's Date plus the time picker's Hour and Minute, so
        ' seconds are dropped: date D with time 08:30:45 gives D 08:30.
        Dim dt As DataTable = ctlDet.DevolverReporteGrupal(dtpDesdeDate.Value.Date.AddHours(dtpDesdeTime.Value.Hour).AddMinutes(dtpDesdeTime.Value.Minute), dtpHastaDate.Value.Date.AddHours(dtpHastaTime.Value.Hour).AddMinutes(dtpHastaTime.Value.Minute), "", " like ")

        For Each c As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns


            c.AllowFilter = True
        Next

        ' This name must match the one passed to GetTableDescriptor in the button handlers, where
        ' the summary row is attached.
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt

        ' Group captions show the record count and the cells of the summary row named "Sum", while
        ' per-group summary rows stay hidden.
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As EventArgs) Handles Button1.Click

        GridGroupingControl2.DataSource = Nothing

        ' Unlike the load, this passes the pickers' full values, so the time pickers are not
        ' combined into the range.
        Dim dt As DataTable = ctlDet.DevolverReporteGrupal(dtpDesdeDate.Value, dtpHastaDate.Value, "", " like ")

        For Each c As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns


            c.AllowFilter = True
        Next
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt

        ' Sums Cantidad as a double with the "##.##0" pattern. The descriptor is found by Me.Text,
        ' which works because dt.TableName was set to that text before binding.
        Dim gridGroupingSummeryDwm As New GridSummaryColumnDescriptor("Cantidad", SummaryType.DoubleAggregate, "Cantidad", "{Sum:##.##0}")
        Dim GridSummary As New GridSummaryRowDescriptor("Cantidad", "Cantidad", gridGroupingSummeryDwm)
        GridSummary.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        GridSummary.Appearance.AnyCell.BackColor = Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(GridSummary)


        ' Repeated after binding so that the columns of the newly bound table also allow
        ' filtering.
        For Each c As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns


            c.AllowFilter = True
        Next


    End Sub

    Private Sub GridGroupingControl2_QueryCellStyleInfo(sender As Object, e As GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo

        ' Only summary and caption summary cells are restyled here. Static makes them
        ' display-only, and the format is chosen by the column's mapping name.
        If e.TableCellIdentity.TableCellType = GridTableCellType.SummaryCell OrElse e.TableCellIdentity.TableCellType = GridTableCellType.CaptionSummaryCell Then
            e.Style.CellType = "Static"

            If e.TableCellIdentity.Column.MappingName = "Monto" Then
                e.Style.Format = "##.##"
            End If
            If e.TableCellIdentity.Column.MappingName = "Cantidad" Or e.TableCellIdentity.Column.MappingName = "Importe_Ice" Or e.TableCellIdentity.Column.MappingName = "Ventas_Gravadas" Or e.TableCellIdentity.Column.MappingName = "Subtotal" Or e.TableCellIdentity.Column.MappingName = "Descuentos" Or e.TableCellIdentity.Column.MappingName = "Importe_Base" Or e.TableCellIdentity.Column.MappingName = "Importe_Excento" Or e.TableCellIdentity.Column.MappingName = "Imp_Sujeto" Or e.TableCellIdentity.Column.MappingName = "Debito_Fiscal" Then
                ' With the culture set on load, the pattern's decimal point is shown as a comma.
                e.Style.Format = "#0.##0"
            End If
            If e.TableCellIdentity.Column.MappingName = "Fecha" Then
                e.Style.Format = "dd/MM/yyyy"
            End If

        End If
    End Sub

    Private Sub butExcelContables_Click(sender As System.Object, e As EventArgs)
        ' Opens a new report form on the same range; after that, each form keeps its own pickers.
        Dim Frm As New frmReporteLibros
        Frm.dtpDesdeDate.Value = dtpDesdeDate.Value
        Frm.dtpHastaDate.Value = dtpHastaDate.Value

        Frm.Show()

    End Sub

    ''' <summary>
    ''' Quotes a value in CSV style: the value is wrapped in group only if it contains separator,
    ''' and any group inside it is doubled first. Example: a,b"c with group " and separator , gives
    ''' "a,b""c". A value that holds group but not separator comes back unchanged, and Nothing
    ''' throws on Contains.
    ''' </summary>
    Public Function wrapValue(ByVal value As String, ByVal group As String, ByVal separator As String) As String

        If value.Contains(separator) Then
            If value.Contains(group) Then
                value = value.Replace(group, group & group)
            End If
            value = group & value & group
        End If
        wrapValue = value
    End Function

    Private Sub GridGroupingControl2_TableControlCellDoubleClick(sender As Object, e As GridTableControlCellClickEventArgs) Handles GridGroupingControl2.TableControlCellDoubleClick


    End Sub

    Private Sub cboTurnos_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cboTurnos.SelectedValueChanged
        ' While the combo is being bound, SelectedValue can be a DataRowView rather than an ID, so
        ' the handler returns until a real value arrives.
        If TypeOf cboTurnos.SelectedValue Is DataRowView Then
            Exit Sub
        End If
        If cboTurnos.SelectedValue > 0 Then

            Dim turnos As New clsTurnos
            ' A positive value is used as the shift's TurnoID, and returnFechasXturno receives the
            ' four picker values.
            turnos.TurnoID = CInt(cboTurnos.SelectedValue)
            turnos.returnFechasXturno(dtpDesdeDate.Value, dtpDesdeTime.Value, dtpHastaDate.Value, dtpHastaTime.Value)
        Else
            ' With no shift chosen, the range is the 24 hours that end at the next closing hour.
            ' If _horaCierreTurno were 6, at 03:00 the range is yesterday 06:00 to today 06:00; at
            ' 10:00 it is today 06:00 to tomorrow 06:00.
            If Now.Hour < _horaCierreTurno Then
                dtpDesdeDate.Value = Today.AddDays(-1).AddHours(_horaCierreTurno)
                dtpHastaDate.Value = Today.AddHours(_horaCierreTurno)
                dtpDesdeTime.Value = Today.AddHours(_horaCierreTurno)
                dtpHastaTime.Value = Today.AddHours(_horaCierreTurno)
            Else
                dtpDesdeTime.Value = Today.AddHours(_horaCierreTurno)
                dtpHastaTime.Value = Today.AddHours(_horaCierreTurno)
                dtpDesdeDate.Value = Today.AddHours(_horaCierreTurno)
                dtpHastaDate.Value = Today.AddDays(1).AddHours(_horaCierreTurno)
            End If


        End If

    End Sub


    Private Sub Button2_Click(sender As System.Object, e As EventArgs) Handles Button2.Click

        GridGroupingControl2.DataSource = Nothing

        ' Combines two sets of non-deleted lines within the range. The first holds combo lines
        ' split into one row per component through ProductosCombos, with Cant equal to Cantidad
        ' times the component's GrupoCantidad. The second holds lines of non-combo products with a
        ' non-empty Grupo, which carry 0 in place of ProductoComboID. UNION drops rows that are
        ' identical in every column.
        Dim dt As DataTable = BD.ConsultaVer("select *  from " & _
                               " ( " & _
                              " Select DetalleCuenta.VisitaID, DetalleCuenta.ID, ProductosCombos.ProductoComboID, " & _
                              " Productos_1.Grupo, DetalleCuenta.Hora, DetalleCuenta.Cantidad*Productos_1.GrupoCantidad As Cant, Productos_1.Nombre " & _
                               " FROM ((DetalleCuenta INNER JOIN ProductosCombos On DetalleCuenta.ID = ProductosCombos.DetalleCuentaID) INNER JOIN  " & _
                              " Productos As Productos_1 On ProductosCombos.ProductoID = Productos_1.ID) " & _
                              " where DetalleCuenta.Borrada=" & armarBolean(0) & " and DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate.Value) & " and " & ArmarFecha(dtpHastaDate.Value) & _
                              " UNION " & _
                                " Select DetalleCuenta.VisitaID,  DetalleCuenta.ID,0, Productos.Grupo,DetalleCuenta.Hora, DetalleCuenta.Cantidad*Productos.GrupoCantidad As Cant, Productos.Nombre " & _
                                " FROM           ( DetalleCuenta INNER JOIN Productos On (DetalleCuenta.ProductoID = Productos.ID And Productos.esCombo =" & armarBolean(0) & "  And Productos.Grupo <>'')) " & _
                                "  where DetalleCuenta.Borrada=" & armarBolean(0) & "  and DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate.Value) & " and " & ArmarFecha(dtpHastaDate.Value) & _
                                " ) as tab1  ")


        For Each c As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns

            c.AllowFilter = True
        Next
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt

        ' Same summary row as Button1, but c1 formats it as currency with one decimal, using the
        ' currency separators set on load.
        Dim gridGroupingSummeryDwm As New GridSummaryColumnDescriptor("Cantidad", SummaryType.DoubleAggregate, "Cantidad", "{Sum:c1}")
        Dim GridSummary As New GridSummaryRowDescriptor("Cantidad", "Cantidad", gridGroupingSummeryDwm)
        GridSummary.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        GridSummary.Appearance.AnyCell.BackColor = Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(GridSummary)


        For Each c As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns


            c.AllowFilter = True
        Next


    End Sub
End Class
