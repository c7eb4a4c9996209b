' Shows a grid of shifts (Turnos) that start inside a date-and-time window, with the Meseros name,
' opening and closing amounts, payments and credit summed over each shift, and denomination totals
' from Arqueo. From the grid the user can reprint a closed shift's ticket or switch to a per-shift
' sales summary. Load sets a default window from _horaCierreTurno, fills the shift combo and runs
' the first query. Choosing a shift in the combo moves the window pickers, and Button1 reruns the
' query with them. Every query builds its window from the date part of a date picker plus the time
' part of its time picker, and each result replaces the grid's data source before column filters
' are switched on.
Imports ControlConsumoLib
Imports ConfigRennelor

Public Class frmReportePorResumenTurnos

    ''' <summary>
    ''' When True and _Reimprimir is False, Button1 runs its query through BD.ConsultaVerParaReporte
    ''' with an extra constant Suc column. Load does not read this flag, so the first grid never
    ''' carries Suc.
    ''' </summary>
    Public ReportesConsolidados As Boolean = False
    ''' <summary>
    ''' Must be set by the caller before the form loads, since Load reads it. When True, both Load
    ''' and Button1 fetch only shift id, number, PC, start, end and name, and Load hides ButResumen.
    ''' </summary>
    Public _Reimprimir As Boolean = False

    ''' <summary>
    ''' Rebuilds the grid for the current picker window. The reprint branch takes precedence over
    ''' ReportesConsolidados; the other two branches select the same columns and differ only in the
    ''' data call and the leading Suc column.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim _dt As DataTable

        If _Reimprimir Then
            ' Shift list only, filtered on FechaIni between the window start and end. The left
            ' join keeps shifts whose PersonalID matches no Meseros row, leaving Nombre null.
            _dt = BD.ConsultaVer("SELECT  Turnos.TurnoID,Turnos.Nro,Turnos.PC, Turnos.FechaIni, Turnos.FechaFin, Meseros.Nombre FROM (Turnos left JOIN Meseros ON Turnos.PersonalID = Meseros.MeseroID)    where   (Turnos.FechaIni between " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpDesdeDate.Value) & " " & armarSoloLaHora(Me.dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & ")  order by Turnos.TurnoID")

        Else
            If ReportesConsolidados Then
                Dim SqlLocales As String = ""
                ' Pagado and Credito are correlated subqueries that sum DetalleCuenta.Pago and
                ' Debe whose Hora lies inside the shift, rounded to one decimal. For a shift with
                ' null FechaFin the BETWEEN matches nothing, so both come back NULL. TotalArqueoBs
                ' weights each counted note and coin by its face value, e.g. B200=2, B100=1, C50=3
                ' gives 400+100+1.5=501.5; TotalArqueoDolares does the same with the D fields,
                ' e.g. D100=1, D5=2 gives 110.
                SqlLocales = "select 'Local' as Suc, Turnos.TurnoID,Turnos.Nro,Turnos.PC, Turnos.FechaIni, Turnos.FechaFin, Meseros.Nombre,MontoIni, MontoFin, MontoIniDolar,MontoFinDolar, (select round(sum( DetalleCuenta.Pago),1)  from DetalleCuenta where DetalleCuenta.Hora between Turnos.FechaIni and Turnos.FechaFin) as Pagado,(select round(sum( DetalleCuenta.Debe),1)  from DetalleCuenta where DetalleCuenta.Hora between Turnos.FechaIni and Turnos.FechaFin) as Credito, Observaciones, Arqueo.* ,   B200*200+ B100*100 +B50*50+ B20*20+ B10*10 +B5*5+ B2*2+ B1+ C50*0.5+ C20*0.2+ C10*0.1 as TotalArqueoBs,D100*100+ D50*50+ D20*20+ D10*10+ D5*5+ D1  as TotalArqueoDolares FROM (Turnos left JOIN Meseros ON Turnos.PersonalID = Meseros.MeseroID) left join Arqueo on Arqueo.TurnoId=Turnos.TurnoID   where   (Turnos.FechaIni between " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpDesdeDate.Value) & " " & armarSoloLaHora(Me.dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & ")  order by Turnos.TurnoID"
                _dt = BD.ConsultaVerParaReporte(SqlLocales, ReportesConsolidados)

            Else
                ' Same columns as the consolidated query minus Suc, run through BD.ConsultaVer.
                _dt = BD.ConsultaVer("SELECT  Turnos.TurnoID,Turnos.Nro,Turnos.PC, Turnos.FechaIni, Turnos.FechaFin, Meseros.Nombre,MontoIni, MontoFin, MontoIniDolar,MontoFinDolar, (select round(sum( DetalleCuenta.Pago),1)  from DetalleCuenta where DetalleCuenta.Hora between Turnos.FechaIni and Turnos.FechaFin) as Pagado,(select round(sum( DetalleCuenta.Debe),1)  from DetalleCuenta where DetalleCuenta.Hora between Turnos.FechaIni and Turnos.FechaFin) as Credito, Observaciones, Arqueo.* ,   B200*200+ B100*100 +B50*50+ B20*20+ B10*10 +B5*5+ B2*2+ B1+ C50*0.5+ C20*0.2+ C10*0.1 as TotalArqueoBs,D100*100+ D50*50+ D20*20+ D10*10+ D5*5+ D1  as TotalArqueoDolares FROM (Turnos left JOIN Meseros ON Turnos.PersonalID = Meseros.MeseroID) left join Arqueo on Arqueo.TurnoId=Turnos.TurnoID   where   (Turnos.FechaIni between " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpDesdeDate.Value) & " " & armarSoloLaHora(Me.dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & ")  order by Turnos.TurnoID")
            End If
        End If

        ' The table is named after the form title, which by now includes the computer name
        ' appended at the end of Load. Filtering is enabled only after binding because
        ' TableDescriptor.Columns is built from the bound table.
        GridGroupingControl2.DataSource = Nothing
        _dt.TableName = Me.Text
        GridGroupingControl2.DataSource = _dt
        Dim enumerator = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        Dim desc As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        While (enumerator.MoveNext)
            desc = enumerator.Current
            desc.AllowFilter = True
        End While

    End Sub

    ''' <summary>
    ''' Keeps the window pickers in step with the combo. While the combo is being bound,
    ''' SelectedValue is a DataRowView, so the handler leaves early. A positive id hands the four
    ''' pickers' values to clsTurnos.returnFechasXturno for that shift, and zero or less restores
    ''' the default window.
    ''' </summary>
    Private Sub cboTurnos_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboTurnos.SelectedValueChanged
        If TypeOf Me.cboTurnos.SelectedValue Is DataRowView Then Exit Sub
        Dim _ClsTurnos As ControlConsumoLib.clsTurnos
        If cboTurnos.SelectedValue > 0 Then
            _ClsTurnos = New ControlConsumoLib.clsTurnos
            _ClsTurnos.TurnoID = cboTurnos.SelectedValue
            _ClsTurnos.returnFechasXturno(dtpDesdeDate.Value, dtpDesdeTime.Value, dtpHastaDate.Value, dtpHastaTime.Value)
        Else
            ' Same default window as Load. Before the closing hour the window runs from yesterday
            ' at that hour to today at that hour; otherwise it runs from today to tomorrow. With a
            ' closing hour of 6, at 03:00 it is yesterday 06:00 to today 06:00, and at 14:00 it is
            ' today 06:00 to tomorrow 06:00. Both time pickers hold the closing hour because the
            ' queries take the time from them.
            If Now.Hour < _horaCierreTurno Then
                Me.dtpDesdeDate.Value = Today.AddDays(-1).AddHours(_horaCierreTurno)
                Me.dtpHastaDate.Value = Today.AddHours(_horaCierreTurno)
                Me.dtpDesdeTime.Value = Today.AddHours(_horaCierreTurno)
                Me.dtpHastaTime.Value = Today.AddHours(_horaCierreTurno)
            Else
                Me.dtpDesdeTime.Value = Today.AddHours(_horaCierreTurno)
                Me.dtpHastaTime.Value = Today.AddHours(_horaCierreTurno)
                Me.dtpDesdeDate.Value = Today.AddHours(_horaCierreTurno)
                Me.dtpHastaDate.Value = Today.AddDays(1).AddHours(_horaCierreTurno)
            End If
        End If
        ' ActualizarTurnos runs on a fresh clsTurnos after every selection change, whichever
        ' branch ran.
        Dim _ClsTurno As New ControlConsumoLib.clsTurnos
        _ClsTurno.ActualizarTurnos()
    End Sub

    ''' <summary>
    ''' Runs in this order: default window, shift combo from clsTurnos.DevolverTurnos, first query,
    ''' binding, grouping options, then the title. The title changes last, so the table name set
    ''' here lacks the computer name, while later rebinds and the print header include it.
    ''' </summary>
    Private Sub frmReporteDetalle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Now.Hour < _horaCierreTurno Then
            Me.dtpDesdeDate.Value = Today.AddDays(-1).AddHours(_horaCierreTurno)
            Me.dtpHastaDate.Value = Today.AddHours(_horaCierreTurno)
            Me.dtpDesdeTime.Value = Today.AddHours(_horaCierreTurno)
            Me.dtpHastaTime.Value = Today.AddHours(_horaCierreTurno)

        Else
            Me.dtpDesdeTime.Value = Today.AddHours(_horaCierreTurno)
            Me.dtpHastaTime.Value = Today.AddHours(_horaCierreTurno)
            Me.dtpDesdeDate.Value = Today.AddHours(_horaCierreTurno)
            Me.dtpHastaDate.Value = Today.AddDays(1).AddHours(_horaCierreTurno)
        End If
        Dim _clase As New ControlConsumoLib.clsTurnos
        PropiedadesGenerales.RellenarComboBox(cboTurnos, _clase.DevolverTurnos, True, "")

        Dim _dt As DataTable

        ' In reprint mode the summary button is hidden and only the shift list is fetched.
        ' Otherwise the full query with payments and counted cash runs, matching Button1's
        ' non-consolidated branch.
        If _Reimprimir Then
            ButResumen.Visible = False
            _dt = BD.ConsultaVer("SELECT  Turnos.TurnoID,Turnos.Nro,Turnos.PC, Turnos.FechaIni, Turnos.FechaFin, Meseros.Nombre FROM (Turnos left JOIN Meseros ON Turnos.PersonalID = Meseros.MeseroID)    where   (Turnos.FechaIni between " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpDesdeDate.Value) & " " & armarSoloLaHora(Me.dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & ")  order by Turnos.TurnoID")

        Else
            _dt = BD.ConsultaVer(vbTab & "SELECT  Turnos.TurnoID,Turnos.Nro,Turnos.PC, Turnos.FechaIni, Turnos.FechaFin, Meseros.Nombre,MontoIni, MontoFin, MontoIniDolar,MontoFinDolar, (select round(sum( DetalleCuenta.Pago),1)  from DetalleCuenta where DetalleCuenta.Hora between Turnos.FechaIni and Turnos.FechaFin) as Pagado,(select round(sum( DetalleCuenta.Debe),1)  from DetalleCuenta where DetalleCuenta.Hora between Turnos.FechaIni and Turnos.FechaFin) as Credito, Observaciones, Arqueo.* ,   B200*200+ B100*100 +B50*50+ B20*20+ B10*10 +B5*5+ B2*2+ B1+ C50*0.5+ C20*0.2+ C10*0.1 as TotalArqueoBs,D100*100+ D50*50+ D20*20+ D10*10+ D5*5+ D1  as TotalArqueoDolares FROM (Turnos left JOIN Meseros ON Turnos.PersonalID = Meseros.MeseroID) left join Arqueo on Arqueo.TurnoId=Turnos.TurnoID   where   (Turnos.FechaIni between " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpDesdeDate.Value) & " " & armarSoloLaHora(Me.dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & ")  order by Turnos.TurnoID")

        End If

        GridGroupingControl2.DataSource = Nothing
        _dt.TableName = Me.Text
        GridGroupingControl2.DataSource = _dt
        Dim enumerator = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        Dim desc As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        While (enumerator.MoveNext)
            desc = enumerator.Current
            desc.AllowFilter = True
        End While

        Dim enumerator2 = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        Dim desc2 As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        While (enumerator2.MoveNext)
            desc2 = enumerator2.Current
            desc2.AllowFilter = True
        End While

        GridGroupingControl2.DataSource = Nothing
        _dt.TableName = Me.Text
        GridGroupingControl2.DataSource = _dt
        ' Cells size to their content. Child groups show a caption with the record count, e.g. "12
        ' Items", plus a summary row.
        Me.GridGroupingControl2.Appearance.AnyCell.AutoSize = True

        Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowCaption = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = True
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

        ' Mode 1 of configuration.gMODO_ACCESS also hides the summary button, independently of
        ' _Reimprimir.
        If configuration.gMODO_ACCESS = 1 Then
            ButResumen.Visible = False
        End If
        Me.Text = Text & " " & My.Computer.Name
    End Sub

#Region "formatos"
    ''' <summary>
    ''' Acts only on the cell types numbered 25 and 26. Those cells become static text, and the
    ''' listed money, date and time columns get fixed display formats; other columns keep the grid
    ''' default.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo

        If e.TableCellIdentity.TableCellType = CType(25, Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType) OrElse e.TableCellIdentity.TableCellType = CType(26, Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType) Then
            e.Style.CellType = "Static"

            If e.TableCellIdentity.Column.MappingName = "Debe" Or e.TableCellIdentity.Column.MappingName = "Haber" Or e.TableCellIdentity.Column.MappingName = "Ventas_Efectivo" Or e.TableCellIdentity.Column.MappingName = "Ventas_Otras" Or e.TableCellIdentity.Column.MappingName = "Ventas_Tarjetas" Or e.TableCellIdentity.Column.MappingName = "Ventas_Total" Then
                ' ##.## shows at most two decimals and drops trailing zeros, e.g. 12.50 shows as
                ' 12.5 and 0.25 as .25.
                e.Style.Format = "##.##"

            End If
            If e.TableCellIdentity.Column.MappingName = "Fecha_Entrada" Or e.TableCellIdentity.Column.MappingName = "Fecha_Llegada" Then
                e.Style.Format = "dd/MM/yyyy"
            End If

            If e.TableCellIdentity.Column.MappingName = "Hora_Pago" Or e.TableCellIdentity.Column.MappingName = "Hora_Pedido" Or e.TableCellIdentity.Column.MappingName = "Hora_Entrada" Then
                e.Style.Format = "HH:mm:ss"

            End If

        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Print header: the form title followed by the window's start date, drawn in dark blue
    ''' 20-point bold starting 20 units inside the header's top-left corner. Double rules are drawn
    ''' along the top and bottom edges of the header rectangle. The font, string format and pen are
    ''' disposed after each header is drawn.
    ''' </summary>
    Private Sub pd_DrawGridPrintHeader1(ByVal sender As Object, ByVal e As Syncfusion.GridHelperClasses.GridPrintHeaderFooterTemplateArgs)
        Dim r As Rectangle = e.DrawRectangle
        Dim sz As New SizeF(r.Width \ 3, r.Height * 0.8F)
        Dim topRight As New PointF((e.DrawRectangle.Width - sz.Width - 20), r.Y + 5)
        Dim bloX As System.Drawing.Color = System.Drawing.Color.FromArgb(44, 71, 120)
        Dim brush As New SolidBrush(bloX)
        Dim font As New Font("Helvetica", 20, FontStyle.Bold)
        Dim format As New StringFormat
        format.Alignment = StringAlignment.Near
        format.LineAlignment = StringAlignment.Near
        e.Graphics.DrawString(Me.Text & "         " & armarSoloLaFecha(dtpDesdeDate.Value), font, brush, New RectangleF(r.Location.X + 20, r.Location.Y + 20, e.DrawRectangle.Width, CSng(e.DrawRectangle.Height)), format)
        Dim pen As New Pen(Color.DarkBlue, 0.8F)
        e.Graphics.DrawLine(pen, New Point(r.Left, r.Top + 2), New Point(r.Right, r.Top + 2))
        e.Graphics.DrawLine(pen, New Point(r.Left, r.Top + 5), New Point(r.Right, r.Top + 5))

        e.Graphics.DrawLine(pen, New Point(r.Left, r.Bottom - 8), New Point(r.Right, r.Bottom - 8))
        e.Graphics.DrawLine(pen, New Point(r.Left, r.Bottom - 5), New Point(r.Right, r.Bottom - 5))
        font.Dispose()
        format.Dispose()
        pen.Dispose()
    End Sub


    ''' <summary>
    ''' Prints the grid as shown on a portrait page with columns scaled to fit. The 70-unit header
    ''' is drawn by pd_DrawGridPrintHeader1, and margins are 5 left, 55 right, 5 top and 5 bottom.
    ''' Nothing prints unless the print dialog returns OK.
    ''' </summary>
    Public Overrides Sub Imprimir()
        Dim pd As New Syncfusion.GridHelperClasses.GridPrintDocumentAdv(Me.GridGroupingControl2.TableControl)
        pd.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(5, 55, 5, 5)
        pd.HeaderHeight = 70
        pd.DefaultPageSettings.Landscape = False

        pd.ScaleColumnsToFitPage = True
        AddHandler pd.DrawGridPrintHeader, AddressOf pd_DrawGridPrintHeader1
        Dim d As New PrintDialog()
        d.Document = pd
        If d.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pd.Print()
        End If
    End Sub

    ''' <summary>
    ''' Reprints the ticket of the double-clicked shift. The record comes from the innermost current
    ''' element, or from its parent record when the element is a row of a record. A shift whose
    ''' FechaFin is DBNull is still open and is refused. After the user confirms,
    ''' frmControlCajaTurno is loaded with the shift's start, end and PC and shown modally.
    ''' </summary>
    Private Sub GridGroupingControl2_TableControlCellDoubleClick(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableControlCellClickEventArgs) Handles GridGroupingControl2.TableControlCellDoubleClick
        Dim element As Syncfusion.Grouping.Element = GridGroupingControl2.Table.GetInnerMostCurrentElement()
        If element IsNot Nothing Then
            Dim table As Syncfusion.Windows.Forms.Grid.Grouping.GridTable = CType(IIf(TypeOf element.ParentTable Is Syncfusion.Windows.Forms.Grid.Grouping.GridTable, element.ParentTable, Nothing), Syncfusion.Windows.Forms.Grid.Grouping.GridTable)

            Dim tableControl As Syncfusion.Windows.Forms.Grid.Grouping.GridTableControl = Me.GridGroupingControl2.GetTableControl(table.TableDescriptor.Name)
            Dim currentCell As Syncfusion.Windows.Forms.Grid.GridCurrentCell = tableControl.CurrentCell
            Dim cellStyleInfo As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfo = table.GetTableCellStyle(currentCell.RowIndex, currentCell.ColIndex)
            Dim record As Syncfusion.Windows.Forms.Grid.Grouping.GridRecord = CType(IIf(TypeOf element Is Syncfusion.Windows.Forms.Grid.Grouping.GridRecord, element, Nothing), Syncfusion.Windows.Forms.Grid.Grouping.GridRecord)
            If record Is Nothing AndAlso TypeOf element Is Syncfusion.Windows.Forms.Grid.Grouping.GridRecordRow Then
                record = CType(IIf(TypeOf element.ParentRecord Is Syncfusion.Windows.Forms.Grid.Grouping.GridRecord, element.ParentRecord, Nothing), Syncfusion.Windows.Forms.Grid.Grouping.GridRecord)
            End If
            If record IsNot Nothing Then
                Dim _FechaFin As Date
                If IsDBNull(record.GetValue("FechaFin")) Then
                    MsgBox("No puede reimprimir un turno abierto")
                    GoTo salir
                Else
                    Dim result As MsgBoxResult
                    result = MsgBox("Desea Reimprimir el ticket de este turno??", vbYesNo, " Reimprimir ")
                    If (result = vbYes) Then
                        Dim frm As New frmControlCajaTurno
                        _FechaFin = NZ(record.GetValue("FechaFin"), Now)
                        frm.Reimprimir(record.GetValue("FechaIni"), _FechaFin, False, record.GetValue("PC"))
                        frm.ShowDialog()
                    End If
                End If

            End If
        End If
salir:
    End Sub

    ''' <summary>
    ''' Replaces the grid with one row per shift: weekday and date, shift label, invoice count,
    ''' items sold, and sales split into cash, card and other. Unlike the other queries, it keeps
    ''' only shifts that start at or after the window start and end at or before the window end, so
    ''' shifts with a null FechaFin drop out.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles ButResumen.Click
        Dim _dt As New DataTable
        GridGroupingControl2.DataSource = Nothing
        ' An invoice belongs to a shift when its FechaEmision lies between the shift's start and
        ' end. COUNT skips the null FacturaID of a shift without invoices, giving 0. MontoBs
        ' payments of non-annulled invoices are grouped by account name, with every name other
        ' than 'Caja chica Bs' and 'Tarjeta' folded into Otras, then pivoted into three columns.
        ' For example, 100 in Caja chica Bs, 50 in Tarjeta and 20 under another account give 100,
        ' 50, 20 and a Ventas_Total of 170. The CASE turns the English day names returned by
        ' DATENAME into Spanish ones.
        _dt = BD.ConsultaVer("select tab1.turnoID,case DATENAME (dw,tab1.FechaIni)
	             when 'Monday' then 'Lunes'
                 when 'Tuesday' then 'Martes'
                 when 'Wednesday' then 'Miercoles'
                 when 'Thursday' then 'Jueves'
                 when 'Friday' then 'Viernes'
                 when 'Saturday' then 'Sabado'
                 when 'Sunday' then 'Domingo'
	            end
	            + ' ' + cast (Day(tab1.FechaIni) as char(2)) + ', ' + DATENAME (month,tab1.FechaIni)
	            + ' ' + cast( YEAR (tab1.FechaIni)as char(4))
	            as Fecha,tab1.turno,count(tab1.FacturaID) as Facturas,sum(Tab1.Cant) as Items,
                sum(tab1.[Caja chica Bs]) as Ventas_Efectivo ,sum(tab1.Tarjeta) as Ventas_Tarjetas, sum(tab1.Otras) as Ventas_Otras ,sum(Tab1.Ventas_Total) as Ventas_Total
                from
                (
                select   turnos.turnoID, convert( Date,turnos.fechaini) as fechaini,  'Turno ' + CAST(turnos.nro as char(2))  as Turno,Facturas.FacturaID, Item.Cant,
                tab2.[Caja chica Bs] ,tab2.Tarjeta, tab2.Otras ,Tab2.Ventas_Total
                from turnos left  join Facturas on Facturas.FechaEmision between turnos.FechaIni and turnos.FechaFin
                left join
                (select Facturas.FacturaID,sum(DetalleCuenta.Cantidad) as Cant
                from DetalleCuenta left join Facturas on DetalleCuenta.VisitaID =Facturas.VisitaID
                group by Facturas.FacturaID
                ) as Item on Facturas.FacturaID =item.FacturaID
                left join
                (
                select P.FacturaID,P.[Caja chica Bs] ,P.Tarjeta,P.Otras, SUM( isnull(P.[Caja chica Bs],0) + isnull(P.Tarjeta,0) + isnull(P.Otras,0)) as Ventas_Total  from (
		                --Suma e monto y lo agrupa por caja
                select tabla1.FacturaID, CASE WHEN Nombre NOT IN ('Caja chica Bs', 'Tarjeta') THEN 'Otras' ELSE Nombre END as Nombre,sum(Monto) as Monto from
                (
                select Facturas.FacturaID  , Cuentas.Nombre ,Pagos.MontoBs  as Monto
                from  pagos left join Cuentas on pagos.cuentaID=Cuentas.CuentaID
                left join DetalleCuenta on DetalleCuenta.ID =Pagos.DetalleCuentaID
                inner join Facturas on Facturas.VisitaID =DetalleCuenta .VisitaID
                where facturas.Anulada =0
                ) as tabla1
                group by tabla1.FacturaID, Nombre
                --order by tabla1.FacturaID
                -- hasta aca
                )as tab
                pivot
                ( sum(Monto)
                for Nombre in ([Caja chica Bs],
                [Tarjeta], [Otras]) ) as P
                group by P.FacturaID,P.[Caja chica Bs] ,P.Tarjeta, P.Otras) as Tab2 on tab2.FacturaID=Facturas.FacturaID
                where turnos.FechaIni >= " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpDesdeDate.Value) & " " & armarSoloLaHora(Me.dtpDesdeTime.Value) & configuration.CaracterFecha & " and turnos.FechaFin <= " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & "
                 group by turnos.turnoID,  turnos.fechaini,turnos.nro,Facturas.FacturaID,Item.Cant,tab2.[Caja chica Bs] ,tab2.Tarjeta,tab2.Otras ,Tab2.Ventas_Total
                ) as Tab1
                group by tab1.turnoID,tab1.fechaIni,tab1.turno
                order by TurnoID ")

        ' Here the grid's data source is cleared before the query runs, and the column filters are
        ' enabled again for the summary's new columns.
        _dt.TableName = Me.Text
        GridGroupingControl2.DataSource = _dt
        Dim enumerator = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        Dim desc As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        While (enumerator.MoveNext)
            desc = enumerator.Current
            desc.AllowFilter = True
        End While

    End Sub

#End Region

End Class
