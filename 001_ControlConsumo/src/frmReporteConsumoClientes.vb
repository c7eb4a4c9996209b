' A Windows Forms report that totals spending per customer over a date range and shows it in a
' Syncfusion grouping grid. On load, the thread culture is set to Bolivian Spanish and the invoice
' totals for the default range are bound. Each of the three buttons re-queries through
' BD.ConsultaVer from a different source: invoices, client account details, or take-away orders.
' Each button then rebinds the grid and adds a currency sum row on Monto. Every query yields NIT,
' Nombre, Monto and Pedidos columns (plus TipoEnvio in one case), so the shared cell formatting
' and summary keyed on "Monto" apply to all of them.
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.GridConverter
Imports Syncfusion.Grouping
Imports System.Text.RegularExpressions
Imports System.Globalization
Imports System.Threading
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral
Public Class frmReporteConsumoClientes
    Inherits frmAHeredarReporte

    Dim dtFac As DataTable
    Private Sub frmReporteCompraN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DTab As DataTable
        ' Culture is set before any binding so that grid formatting and the date text built by
        ' ArmarFecha use comma decimals and dot grouping; 1234.5 is rendered as "1.234,5".
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-BO")
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."

        dtpDesdeDate.Value = Today
        ' The upper bound is midnight today plus one day, 23 hours, 59 minutes and 59
        ' milliseconds, which is 23:59:00.059 on the following day, so the default range covers
        ' today and tomorrow.
        dtpHastaDate.Value = Today.AddDays(1).AddHours(23).AddMinutes(59).AddMilliseconds(59)

        ' Groups invoices by NIT and Nombre; Monto is the summed amount and Pedidos the number of
        ' invoice rows in each group.
        DTab = BD.ConsultaVer( _
                               "select NIT, Nombre, Sum(monto) as Monto, count(*) as Pedidos from Facturas where FechaEmision between " & ArmarFecha(dtpDesdeDate.Value) & " and" & ArmarFecha(dtpHastaDate.Value) & " group by NIT, Nombre")

        ' Runs before the new table is bound, so it only reaches columns the descriptor already
        ' holds at that point.
        With Me.GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
            Do While .MoveNext
                With .Current
                    .AllowFilter = True
                End With
            Loop
        End With
        ' The table name is set to the form caption so the button handlers can later look the
        ' descriptor up with GetTableDescriptor(Me.Text).
        DTab.TableName = Me.Text

        Me.GridGroupingControl2.DataSource = DTab
        ' Caption summaries stay on while separate summary rows are off, so grouped captions show
        ' the record count from CaptionText instead of footer rows.
        Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Unbinding first lets the grid rebuild its columns from the new table when DataSource is
        ' set again.
        GridGroupingControl2.DataSource = Nothing
        Dim DTab As DataTable = BD.ConsultaVer( _
                               "select NIT, Nombre, Sum(monto) as Monto, count(*) as Pedidos from Facturas where FechaEmision between " & ArmarFecha(dtpDesdeDate.Value) & " and" & ArmarFecha(dtpHastaDate.Value) & " group by NIT, Nombre")

        With Me.GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
            Do While .MoveNext
                With .Current
                    .AllowFilter = True
                End With
            Loop
        End With
        DTab.TableName = Me.Text

        Me.GridGroupingControl2.DataSource = DTab

        ' Sums Monto as a double and shows it in currency format with one decimal under the form's
        ' culture.
        Dim SummCuenta As GridSummaryColumnDescriptor = New GridSummaryColumnDescriptor("Monto", SummaryType.DoubleAggregate, "Monto", "{Sum:c1}")
        Dim DathaSummary As GridSummaryRowDescriptor = New GridSummaryRowDescriptor("Monto", "Monto", SummCuenta)
        DathaSummary.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        DathaSummary.Appearance.AnyCell.BackColor = Color.Cornsilk

        ' Adds the footer row to the descriptor named after Me.Text, which matches only because
        ' DTab.TableName was set to the same caption just above.
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(DathaSummary)

        ' Repeated after binding so the columns of the newly bound table also get filtering
        ' enabled.
        With Me.GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
            Do While .MoveNext
                With .Current
                    .AllowFilter = True
                End With
            Loop
        End With
    End Sub

    ''' <summary>
    ''' Runs for every cell as it is drawn; it changes only data cells, so headers, captions and
    ''' summary rows keep their own styles.
    ''' </summary>
    Private Sub GridGroupingControl2_QueryCellStyleInfo(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        If e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.RecordFieldCell Or _
           e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.AlternateRecordFieldCell Then
            ' A static cell type shows values as plain text, so record cells cannot be edited in
            ' place.
            e.Style.CellType = "Static"

            If (e.TableCellIdentity.Column.MappingName = "Monto") Then
                ' With the comma decimal culture, "##.##" turns 1234.567 into "1234,57" and 0.5
                ' into ",5", because # drops zeros that carry no value.
                e.Style.Format = "##.##"
            End If

            ' These column names are styled only if a bound table contains them; the queries on
            ' this form do not produce them.
            If (e.TableCellIdentity.Column.MappingName = "Importe_Total_Venta" Or
                e.TableCellIdentity.Column.MappingName = "Importe_Ice" Or
                e.TableCellIdentity.Column.MappingName = "Ventas_Gravadas" Or
                e.TableCellIdentity.Column.MappingName = "Subtotal" Or
                e.TableCellIdentity.Column.MappingName = "Descuentos" Or
                e.TableCellIdentity.Column.MappingName = "Importe_Base" Or
                e.TableCellIdentity.Column.MappingName = "Importe_Excento" Or
                e.TableCellIdentity.Column.MappingName = "Imp_Sujeto" Or
                e.TableCellIdentity.Column.MappingName = "Debito_Fiscal") Then
                e.Style.Format = "#0.#0"
            End If

            If (e.TableCellIdentity.Column.MappingName = "Fecha") Then
                e.Style.Format = "dd/MM/yyyy"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens frmReporteLibros with the same start and end dates, so it reports on the range
    ''' currently selected here.
    ''' </summary>
    Private Sub butExcelContables_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As New frmReporteLibros
        frm.dtpDesdeDate.Value = Me.dtpDesdeDate.Value
        frm.dtpHastaDate.Value = Me.dtpHastaDate.Value
        frm.Show()
    End Sub

    ''' <summary>
    ''' Quotes a field for delimited text: only values containing the separator are wrapped, and any
    ''' quote characters inside are doubled first. With group as a double quote and separator as a
    ''' comma, a,b"c becomes "a,b""c".
    ''' </summary>
    Function wrapValue(ByVal value As String, ByVal group As String, ByVal separator As String) As String
        If value.Contains(separator) Then
            If value.Contains(group) Then
                value = value.Replace(group, group & group)
            End If
            ' Wrapping happens after the doubling so that the enclosing quotes themselves are not
            ' doubled.
            value = group & value & group
        End If
        Return value
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        GridGroupingControl2.DataSource = Nothing
        ' ConsultaVer takes five pieces here: the column list, the joined tables, the date
        ' condition and the client columns passed twice. Monto adds Pago and Debe per detail line,
        ' and Pedidos counts each visit once however many detail lines it has.
        Dim DTab As DataTable = BD.ConsultaVer(
                               "Clientes.CI as NIT,  Clientes.Nombre + ' ' + Clientes.Apellidos as Nombre, sum(DetalleCuenta.Pago+ DetalleCuenta.Debe) as Monto, count(distinct visitas.ID) as Pedidos",
                               "(Visitas INNER JOIN DetalleCuenta ON Visitas.ID = DetalleCuenta.visitaID) INNER JOIN Clientes ON Clientes.ID = Visitas.ClienteID ",
                               "DetalleCuenta.Hora   between " & ArmarFecha(dtpDesdeDate.Value) & " and" & ArmarFecha(dtpHastaDate.Value),
                               " Clientes.CI ,Clientes.Nombre, Clientes.Apellidos",
                               " Clientes.CI ,Clientes.Nombre, Clientes.Apellidos")



        With Me.GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
            Do While .MoveNext
                With .Current
                    .AllowFilter = True
                End With
            Loop
        End With
        ' The caption name must be set before binding, because the summary row below is attached
        ' through GetTableDescriptor(Me.Text).
        DTab.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = DTab

        Dim SummCuenta As GridSummaryColumnDescriptor = New GridSummaryColumnDescriptor("Monto", SummaryType.DoubleAggregate, "Monto", "{Sum:c1}")
        Dim DathaSummary As GridSummaryRowDescriptor = New GridSummaryRowDescriptor("Monto", "Monto", SummCuenta)

        DathaSummary.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        DathaSummary.Appearance.AnyCell.BackColor = Color.Cornsilk

        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(DathaSummary)

        With Me.GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
            Do While .MoveNext
                With .Current
                    .AllowFilter = True
                End With
            Loop
        End With
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        GridGroupingControl2.DataSource = Nothing
        ' Because these are inner joins, visits without a matching TipoEnvios or ParaLLevar row
        ' are left out. Totals are split by delivery type as well as by NIT and name, so one
        ' customer can appear on several rows.
        Dim DTab As DataTable = BD.ConsultaVer(
                               "TipoEnvios.Nombre as TipoEnvio,ParaLLevar.NIT, ParaLLevar.Nombre As Nombre, sum(Pago+Debe) As Monto, count(distinct visitas.ID) as Pedidos",
                               "((DetalleCuenta INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID) INNER JOIN TipoEnvios On Visitas.TipoEnvioID = TipoEnvios.TipoEnvioID) INNER JOIN ParaLLevar On Visitas.ParaLlevarID = ParaLLevar.ParaLlevarID",
                               "DetalleCuenta.Hora   between " & ArmarFecha(dtpDesdeDate.Value) & " and" & ArmarFecha(dtpHastaDate.Value),
                               "ParaLLevar.NIT, ParaLLevar.Nombre,TipoEnvios.Nombre ",
                               "ParaLLevar.NIT, ParaLLevar.Nombre,TipoEnvios.Nombre")

        With Me.GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
            Do While .MoveNext
                With .Current
                    .AllowFilter = True
                End With
            Loop
        End With
        DTab.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = DTab

        Dim SummCuenta As GridSummaryColumnDescriptor = New GridSummaryColumnDescriptor("Monto", SummaryType.DoubleAggregate, "Monto", "{Sum:c1}")
        Dim DathaSummary As GridSummaryRowDescriptor = New GridSummaryRowDescriptor("Monto", "Monto", SummCuenta)

        DathaSummary.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        DathaSummary.Appearance.AnyCell.BackColor = Color.Cornsilk
        ' The same Monto sum row as in the other handlers is attached to this result's descriptor.
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(DathaSummary)
        With Me.GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
            Do While .MoveNext
                With .Current
                    .AllowFilter = True
                End With
            Loop
        End With
    End Sub
End Class
