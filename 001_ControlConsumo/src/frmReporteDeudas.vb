' Lists open, unpaid account lines for a date and time window in a grouping grid, plus two
' alternative layouts built on the same grid. On load, the window is set to the business day that
' ends at _horaCierreTurno and the detail report runs; the shift combo can then reset the window.
' Each report clears GridGroupingControl2.DataSource, runs its own query through BD.ConsultaVer
' and names the result after the form's Text. That name lets GetTableDescriptor(Me.Text) find the
' table when summary rows are added. QueryCellStyleInfo then formats whichever table is bound, by
' column name.
Imports Syncfusion.Grouping
Imports Syncfusion.Windows.Forms.Grid
Imports System.Math
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral
Imports ConfigRennelor
Imports Syncfusion.Windows.Forms.Grid.Grouping

Public Class frmReporteDeudas
    Inherits frmAHeredarReporte

    ''' <summary>
    ''' Builds a UNION of two selects over DetalleCuenta with the same filters: Debe above zero, not
    ''' closed, and Hora between the "from" and "to" values. Each bound is the date picker's date
    ''' joined to the time picker's time. The first select keeps lines whose visit has a client,
    ''' through the INNER JOIN on Clientes. The second keeps lines whose visit has no client and
    ''' puts the table name in the Clientes column.
    ''' </summary>
    Sub loadGrid()
        Dim cua As String = ""
        Dim tri As String = ""
        ' Both selects in a UNION must have the same number of columns. When the first select
        ' gains a Curso column, tri adds an empty-string column at the same position in the
        ' second. For any other style, both stay empty.
        If configuration.gStyleBoliches1 = styleBoliches.zenleren Or configuration.gStyleBoliches1 = styleBoliches.Obtadex Or configuration.gStyleBoliches1 = styleBoliches.TelvoNia Then
            cua = "(Clientes.Comentarios) as Curso,"
            tri = "'',"
        ElseIf configuration.gStyleBoliches1 = styleBoliches.QUABENIX Then
            cua = "(Clientes.Nacionalidad) as Curso,"
            tri = "'',"
        End If
        ' The ORDER BY applies to the whole union. Mesero can be null because Meseros is LEFT
        ' joined. In the second select, Clientes can be null when the visit has no table.
        Dim str As String = "(select DetalleCuenta.id, Meseros.Nombre as Mesero," & cua & " Clientes.Nombre + ' ' + Clientes.Apellidos as Clientes, Productos.Nombre AS Productos, DetalleCuenta.Cantidad, DetalleCuenta.Hora  as Hora, DetalleCuenta.Pago, DetalleCuenta.Debe, DetalleCuenta.Cerrada,  DetalleCuenta.Comentarios from (((DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID) INNER JOIN Clientes ON Visitas.ClienteID = Clientes.ID)LEFT JOIN Meseros on Meseros.MeseroId=DetalleCuenta.MeseroID where DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " and DetalleCuenta.Debe>0 and DetalleCuenta.Cerrada=" & armarBolean(0) & " )  UNION (select DetalleCuenta.id, Meseros.Nombre as Mesero," & tri & " Mesas.Nombre as Clientes, Productos.Nombre AS Productos, DetalleCuenta.Cantidad, DetalleCuenta.Hora as Hora, DetalleCuenta.Pago, DetalleCuenta.Debe, DetalleCuenta.Cerrada,  DetalleCuenta.Comentarios  from (((DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID) LEFT join Mesas on Mesas.ID=Visitas.MesaID )LEFT JOIN Meseros on Meseros.MeseroId=DetalleCuenta.MeseroID where Visitas.ClienteID is null and DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " and DetalleCuenta.Debe>0 and DetalleCuenta.Cerrada=" & armarBolean(0) & " ) order by Mesero, Clientes"

        Dim dt As DataTable = BD.ConsultaVer(str)
        ' The old binding is cleared before the new table is attached. The table is named Me.Text
        ' so the GetTableDescriptor(Me.Text) calls below resolve to it.
        GridGroupingControl2.DataSource = Nothing
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        Dim column As GridColumnDescriptor

        For Each column In GridGroupingControl2.TableDescriptor.Columns
            column.AllowFilter = True
        Next

        Dim summaryCol As New GridSummaryColumnDescriptor("Sum", SummaryType.DoubleAggregate, "Pago", "{Sum:##.#0}")
        Dim sumR As New GridSummaryRowDescriptor("Sum", "Pagaron", summaryCol)
        sumR.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        sumR.Appearance.AnyCell.BackColor = Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sumR)

        ' Adds a second summary row named "Debe" that totals Debe. Its column descriptor is also
        ' called "Sum", but the row name is what distinguishes it.
        Dim summaryCol1 As New GridSummaryColumnDescriptor("Sum", SummaryType.DoubleAggregate, "Debe", "{Sum:##.#0}")
        Dim sumR1 As New GridSummaryRowDescriptor("Debe", "Deben", summaryCol1)
        sumR1.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        sumR1.Appearance.AnyCell.BackColor = Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sumR1)

        ' Group captions show the record count and the cells of the "Sum" row, so each group
        ' caption carries its Pago total.
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = True
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call loadGrid()
    End Sub

    ''' <summary>
    ''' A DataRowView value arrives while the combo is still being bound, and Nothing arrives when
    ''' nothing is selected; both are ignored. A positive ID asks clsTurnos for that shift's range
    ''' through the four picker values. Any other value restores the default business-day window.
    ''' </summary>
    Private Sub cboTurnos_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboTurnos.SelectedValueChanged
        If TypeOf cboTurnos.SelectedValue Is DataRowView Then Exit Sub
        If cboTurnos.SelectedValue Is Nothing Then Exit Sub
        If cboTurnos.SelectedValue > 0 Then
            Dim xturnos As New clsTurnos
            xturnos.TurnoID = cboTurnos.SelectedValue
            xturnos.returnFechasXturno(dtpDesdeDate.Value, dtpDesdeTime.Value, dtpHastaDate.Value, dtpHastaTime.Value)
        Else
            ' If _horaCierreTurno is 6 and it is 03:00, the day has not closed yet, so the window
            ' runs from yesterday 06:00 to today 06:00. At 10:00 the window runs from today 06:00
            ' to tomorrow 06:00.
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

    ''' <summary>
    ''' Uses the same window rule as the shift combo, then shows the detail report immediately. The
    ''' combo is filled only after that first load.
    ''' </summary>
    Private Sub frmReporteDeudas_Load(sender As Object, e As EventArgs) Handles Me.Load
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
        Call loadGrid()
        Dim xrut As New clsTurnos
        PropiedadesGenerales.RellenarComboBox(cboTurnos, xrut.DevolverTurnos, True, "")
        ' This style uses the per-client debt summary instead: the per-day reports and the shift
        ' selector are hidden.
        If configuration.gStyleBoliches1 = styleBoliches.WELREDEX Then
            butResumen.Visible = True
            Button2.Visible = False
            Button3.Visible = False
            cboTurnos.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Applies to data cells only, not captions or summaries. "Static" shows values as read-only
    ''' text. The column names cover every report: Pago and Debe from the detail, Deuda from the
    ''' summary, and Total from the per-day pivot.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(sender As Object, e As GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        If e.TableCellIdentity.TableCellType = GridTableCellType.RecordFieldCell OrElse e.TableCellIdentity.TableCellType = GridTableCellType.AlternateRecordFieldCell Then
            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Pago" Or e.TableCellIdentity.Column.MappingName = "Debe" Or e.TableCellIdentity.Column.MappingName = "Deuda" Or e.TableCellIdentity.Column.MappingName = "Total" Then
                e.Style.Format = "##.#0"
            End If
            If e.TableCellIdentity.Column.MappingName = "Hora" Then
                ' Hora keeps its time in the data but is displayed as a date only.
                e.Style.Format = "dd/MM/yyyy"
            End If
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Call porFecha(True)
    End Sub
    ''' <summary>
    ''' Shows one row per client and one column per calendar day in the window. xCantidad chooses
    ''' between summing quantities and summing amounts.
    ''' </summary>
    Sub porFecha(xCantidad As Boolean)
        GridGroupingControl2.DataSource = Nothing
        ' The first and last Hora in the window give the days needed as pivot columns. When the
        ' window has no rows, NZ falls back to Today for both.
        Dim tabla As DataTable = BD.ConsultaVer("select max(hora) as maxima, min(hora) as minima from DetalleCuenta where hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha)
        Dim maxima As Date = NZ(tabla.Rows(0).Item(0), Today)
        ' The bounds are widened to whole days so the loop below visits every calendar day between
        ' them. For example, 21:00 on day D to 02:00 on day D+1 yields two columns, D and D+1.
        maxima = New Date(maxima.Year, maxima.Month, maxima.Day, 23, 59, 0)
        Dim minima As Date = NZ(tabla.Rows(0).Item(1), Today)
        minima = New Date(minima.Year, minima.Month, minima.Day, 0, 0, 0)
        Dim strFechas As String = ""
        Do While minima <= maxima
            ' Each day becomes a bracketed identifier so it can be used as a PIVOT column name.
            strFechas = strFechas & minima.ToString("[yyyy-MM-dd]", System.Globalization.CultureInfo.CreateSpecificCulture("es")) & ","
            minima = minima.AddDays(1)
        Loop
        ' Removes the trailing comma. The list is never empty, because minima is never later than
        ' maxima at this point.
        strFechas = strFechas.Substring(0, strFechas.Length - 1)

        ' With False, each day's cell is the amount Pago+Debe; with True, it is the quantity.
        Dim strcantidad As String = "(Pago+Debe)"
        If xCantidad Then
            strcantidad = "Cantidad"
        End If
        Dim curso As String = ""
        If configuration.gStyleBoliches1 = styleBoliches.Obtadex Or configuration.gStyleBoliches1 = styleBoliches.TelvoNia Or configuration.gStyleBoliches1 = styleBoliches.zenleren Then
            ' Wrapped in max() because Comentarios is not part of the GROUP BY in Base.
            curso = " max(Clientes.Comentarios) as Curso,"
        End If
        ' Base groups debt lines by client label, phone and day. The label is the client's full
        ' name, or the table name when the visit has no client. PivotTable spreads Base's daily
        ' sums into the bracketed day columns, leaving NULL where a client has nothing on that
        ' day. Totales adds up each label's days, and the final join attaches that Total column.
        Dim str As String = "WITH Base AS (
                          SELECT  " & curso & "
                            COALESCE(Clientes.Nombre + ' ' + Clientes.Apellidos, Mesas.Nombre) AS Cliente,
                          Clientes.Celular,
                            CAST(DetalleCuenta.Hora AS DATE) AS Fecha,
                            SUM(" & strcantidad & ") AS Cantidad
                          FROM DetalleCuenta
                          INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID
                          INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID
                          LEFT JOIN Clientes ON Visitas.ClienteID = Clientes.ID
                          LEFT JOIN Mesas ON Visitas.ClienteID IS NULL AND Visitas.MesaID = Mesas.ID
                          WHERE 
                            DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & "
                            AND DetalleCuenta.Debe > 0 
                            AND DetalleCuenta.Cerrada = 'FALSE'
                          GROUP BY 
                            COALESCE(Clientes.Nombre + ' ' + Clientes.Apellidos, Mesas.Nombre),Clientes.Celular,
                            CAST(DetalleCuenta.Hora AS DATE)
                        ),
                            PivotTable AS (
                              SELECT * 
                              FROM Base
                              PIVOT (
                                SUM(Cantidad)
                                FOR Fecha IN (" & strFechas & ") 
                              ) AS P
                            ),
                            Totales AS (
                              SELECT 
                                Cliente,
                                SUM(Cantidad) AS Total
                              FROM Base
                              GROUP BY Cliente
                            )
                            SELECT 
                              P.*,
                              T.Total
                            FROM PivotTable P
                            INNER JOIN Totales T ON P.Cliente = T.Cliente
                            ORDER BY P.Cliente"
        ' Unlike the other two reports, no summary rows are added here, so the pivot shows only
        ' its Total column.
        Dim dt As DataTable = BD.ConsultaVer(str)
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        Dim column As GridColumnDescriptor

        For Each column In GridGroupingControl2.TableDescriptor.Columns
            column.AllowFilter = True
        Next

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Call porFecha(False)
    End Sub

    ''' <summary>
    ''' Lists every client whose summed Debe is above zero, across all dates and regardless of
    ''' Cerrada. The date pickers play no part here. Nacionalidad is shown under the heading
    ''' Repartidor.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles butResumen.Click
        GridGroupingControl2.DataSource = Nothing

        Dim dt As DataTable = BD.ConsultaVer("select  Clientes.Nombre + ' ' + Clientes.Apellidos as NombreApellido, Clientes.Nacionalidad as Repartidor, Clientes.Direccion, TabDeuda.Deuda from  Clientes
                left join (select Visitas.ClienteID, sum(DetalleCuenta.Debe) as Deuda from DetalleCuenta
                left join Visitas on Visitas.ID = DetalleCuenta.VisitaID
                where DetalleCuenta.Debe > 0 Group by Visitas.ClienteID) as TabDeuda on TabDeuda.ClienteID = Clientes.ID  where TabDeuda.Deuda > 0")

        GridGroupingControl2.DataSource = Nothing
        ' The table is named Me.Text so the summary row below attaches to it.
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        Dim column As GridColumnDescriptor

        For Each column In GridGroupingControl2.TableDescriptor.Columns
            column.AllowFilter = True
        Next

        Dim summaryCol As New GridSummaryColumnDescriptor("Suma", SummaryType.DoubleAggregate, "Deuda", "{Sum:##.#0}")
        Dim sumR As New GridSummaryRowDescriptor("Suma", "Deuda Total", summaryCol)
        sumR.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        sumR.Appearance.AnyCell.BackColor = Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sumR)

        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = True
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Suma"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub
End Class
