' Shows a cash summary for a chosen date-time range in a grouping grid. It merges shift opening
' amounts, movements of the selected account, movements of other accounts filtered by exchange
' rate, and unscheduled expenses into one six-column table sorted by date. On load, the form sets
' a default window around the shift close hour, fills the shift combo, checks for an open shift,
' runs a first query and attaches the bottom summary row; Button1 reruns the query with the
' current pickers, currency and CheckBox1. The currency radio button and the shift combo only
' change fields and pickers, so their effect shows after the next Button1 press. Imprimir prints
' the grid under a drawn title header.
Imports ControlConsumoLib

Public Class frmReportePorResumenCaja1
    Inherits frmAHeredarReporte

    ''' <summary>
    ''' Account ID matched against CuentaID in the selected-account movement branch and the expense
    ''' branch of both queries; it is 1 while rbBs is checked and 2 otherwise.
    ''' </summary>
    Dim _Cuenta As Integer = 1
    ''' <summary>
    ''' Operator spliced between TipoCambio and a literal in the other-accounts branch. With
    ''' bolivianos Button1 produces "TipoCambio = 1"; with dollars it produces "TipoCambio &lt;&gt;
    ''' 1".
    ''' </summary>
    Dim _monedaWhere As String = "="

    ''' <summary>
    ''' Rebuilds the report from the pickers, so it must be pressed after changing currency or
    ''' shift. The date comes from the Date picker and the time-of-day from the Time picker, and
    ''' each bound is wrapped in CaracterFecha for the active database.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dt As DataTable
        Dim prefijar As String
        ' In a UNION, " top 1 " only limits the first SELECT (Turnos). With CheckBox1 checked, at
        ' most one shift-start row appears, while movements and expenses are not limited.
        prefijar = "  "
        If CheckBox1.Checked Then
            prefijar = " top 1 "
        Else
            prefijar = "   "
        End If
        ' The Access path uses IIf and CStr, and the other path uses CASE and CAST. Both
        ' statements have the same branches and must be edited together to keep the reports equal.
        If ConfigRennelor.configuration.gMODO_ACCESS = 1 Then
            ' UNION takes column names from the first SELECT, so positions are Fecha, Detalle,
            ' Tipos Gastos, Haber, Debe, Otras. A movement of 50 lands in Haber and one of -50
            ' lands in Debe as 50; other-account movements go to Otras. An expense puts 0 in
            ' position four and Monto in position five, so its amount shows under Debe whatever
            ' its alias says. Plain UNION also removes fully identical rows.
            dt = BD.ConsultaVer(" " & "	select " & prefijar & " FechaIni as Fecha, 'Inicio de Turno ' + " & IIf(ConfigRennelor.configuration.gMODO_ACCESS = 1, "CStr(Nro)", "cast(Nro as varchar)") & " as Detalle,'' as 'Tipos Gastos', " & IIf(rbBs.Checked, "MontoIni", "MontoIniDolar") & " as Haber, 0 as Debe, 0 as Otras from Turnos where  FechaIni between  " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
            " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & "" & _
            "		  	UNION" & _
            "		  	select Fecha,Observacion, Descripcion, iif(Monto>0,Monto,0) , iif(Monto<0,Monto,0)*-1  ,0" & _
            "		  	 from Movimientos" & _
            "		  	where   (Movimientos.Fecha between  " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
            " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ") and (not Descripcion like 'Gastos del turno%' ) and CuentaID=  " & _Cuenta & " " & _
            "	UNION" & _
            "		  	select Fecha, Observacion, Descripcion, 0,0,Monto" & _
            "		  	 from Movimientos" & _
            "		  	where   (Movimientos.Fecha between  " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
            " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ") and (not Descripcion like 'Gastos del turno%' ) and CuentaID not in (" & 1 & ", " & 2 & " ) and TipoCambio " & _monedaWhere & " 1 " & _
            " " & "	UNION" & _
            "		  	select Gastos.FechaSalida as Fecha,Gastos.Observacion as Detalle, TiposGastos.Descripcion AS 'Tipos Gastos' ,0 as Debe ,Monto as Haber,0" & _
            "		  	 	from (Gastos INNER JOIN  TiposGastos ON Gastos.TipoGastoID = TiposGastos.TipoGastoID)" & _
            "	  		where Gastos.FechaProgramada is null and    (FechaSalida between  " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")" & "	  		and CuentaID=  " & _Cuenta & " " & _
            "	order by fecha		 ")
        Else
            ' Same four-branch statement as the Access path, written with CASE WHEN and CAST.
            ' Column order and filters must stay in step with it.
            dt = BD.ConsultaVer(" " & "	select  " & prefijar & "FechaIni as Fecha, 'Inicio de Turno ' + " & IIf(ConfigRennelor.configuration.gMODO_ACCESS = 1, "CStr(Nro)", "cast(Nro as varchar)") & " as Detalle,'' as 'Tipos Gastos', " & IIf(rbBs.Checked, "MontoIni", "MontoIniDolar") & " as Haber, 0 as Debe, 0 as Otras from Turnos where  FechaIni between  " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
            " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & "" & _
            "		  	UNION" & _
            "		  	select Fecha,Observacion, Descripcion,  case when (Monto>0) then Monto else 0 end  , (case when (Monto<0) then Monto else 0 end )*-1  ,0" & _
            "		  	 from Movimientos" & _
            "		  	where   (Movimientos.Fecha between  " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
            " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ") and (not Descripcion like 'Gastos del turno%' ) and CuentaID=  " & _Cuenta & " " & _
            "	UNION" & _
            "		  	select Fecha, Observacion, Descripcion, 0,0,Monto" & _
            "		  	 from Movimientos" & _
            "		  	where   (Movimientos.Fecha between  " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
            " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ") and (not Descripcion like 'Gastos del turno%' ) and CuentaID not in (" & 1 & ", " & 2 & " ) and TipoCambio " & _monedaWhere & " 1 " & _
            " " & "	UNION" & _
            "		  	select Gastos.FechaSalida as Fecha,Gastos.Observacion as Detalle, TiposGastos.Descripcion AS 'Tipos Gastos' ,0 as Debe ,Monto as Haber,0" & _
            "		  	 	from (Gastos INNER JOIN  TiposGastos ON Gastos.TipoGastoID = TiposGastos.TipoGastoID)" & _
            "	  		where Gastos.FechaProgramada is null and    (FechaSalida between  " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")" & "	  		and CuentaID=  " & _Cuenta & " " & _
            "	order by fecha		 ")
        End If

        ' Returns the table descriptor to its defaults before the new table is bound, so the
        ' columns are built from dt.
        GridGroupingControl2.TableDescriptor.Reset()

        ' The form caption becomes the table name, so the bound table carries the report title.
        dt.TableName = Text


        GridGroupingControl2.DataSource = dt
        ' DateDiff counts day boundaries between the two Date pickers and ignores the Time
        ' pickers. From the 10th to the 11th gives 1, so Fecha gets the narrow width of 50; from
        ' the 1st to the 5th gives 4, so it gets 130.
        Dim dDown As Integer = DateDiff(DateInterval.Day, dtpDesdeDate.Value, dtpHastaDate.Value)
        If dDown > 2 Then
            GridGroupingControl2.Table.TableDescriptor.Columns(0).Width = 130 'Fecha
        Else
            GridGroupingControl2.Table.TableDescriptor.Columns(0).Width = 50 'Fecha
        End If
        ' Widths are set by index, so they assume the six columns in the UNION order above.
        GridGroupingControl2.Table.TableDescriptor.Columns(1).Width = 220
        GridGroupingControl2.Table.TableDescriptor.Columns(2).Width = 220
        GridGroupingControl2.Table.TableDescriptor.Columns(3).Width = 70
        GridGroupingControl2.Table.TableDescriptor.Columns(4).Width = 70
        GridGroupingControl2.Table.TableDescriptor.Columns(5).Width = 70
        ' Filtering is turned on for every column of the newly bound table.
        For Each c As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            c.AllowFilter = True
        Next

    End Sub

    ''' <summary>
    ''' Moves the four pickers to the selected shift, or to the default window when the value is not
    ''' positive. It does not query; Button1 has to be pressed afterwards.
    ''' </summary>
    Private Sub cboTurnos_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTurnos.SelectedValueChanged
        ' During binding, SelectedValue can still be a whole DataRowView instead of an ID, and
        ' comparing it with 0 would fail, so the event is ignored.
        If TypeOf cboTurnos.SelectedValue Is DataRowView Then
            Exit Sub
        End If
        If cboTurnos.SelectedValue > 0 Then
            Dim tTurno As New clsTurnos
            tTurno.TurnoID = cboTurnos.SelectedValue
            ' The picker Value properties are passed as arguments. If returnFechasXturno takes
            ' them ByRef, VB copies the results back into the pickers after the call.
            tTurno.returnFechasXturno(dtpDesdeDate.Value, dtpDesdeTime.Value, dtpHastaDate.Value, dtpHastaTime.Value)
        Else
            ' Same default window as in Load. With a close hour of 6, at 03:00 the window runs
            ' from yesterday 06:00 to today 06:00; at 14:00 it runs from today 06:00 to tomorrow
            ' 06:00.
            Dim d3 As DateTime = Now
            If d3.Hour < _horaCierreTurno Then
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
    ''' Sets the default range, fills the shift combo, checks for an open shift, then runs the first
    ''' query and sets up totals and caption options. This is the only place the summary row is
    ''' added.
    ''' </summary>
    Private Sub frmReporteDetalle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim d3 As DateTime = Now
        ' Before the close hour the open business day began yesterday, so the window starts
        ' yesterday. Both Time pickers get the close hour, which combines with each Date picker to
        ' form the bounds.
        If d3.Hour < _horaCierreTurno Then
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

        Dim tTurnos As New clsTurnos
        ' The combo is filled with the shift list; its selection then drives
        ' cboTurnos_SelectedValueChanged.
        RellenarComboBox(cboTurnos, tTurnos.DevolverTurnos(), True, "")

        Dim dtt As New clsTurnos
        ' On a cash-desk machine an open shift stops the load here, so no query, grid binding or
        ' summary row setup happens. Elsewhere the user is only warned and loading continues.
        If My.Settings.SettingEsCaja Then
            If dtt.getInfoTurnoActual("") Then
                MsgBox("Hay turno abierto")
                Exit Sub
            End If
        Else
            If dtt.getInfoTurnoActual("") Then
                MsgBox("Tomar en cuenta que hay un turno abierto")
            End If
        End If


        Dim dt As DataTable
        If ConfigRennelor.configuration.gMODO_ACCESS = 1 Then
            ' This query differs from Button1: the Turnos branch is always top 1, the
            ' other-accounts branch excludes CuentaID 1, 2 and 3, and TipoCambio is compared with
            ' 0 instead of 1. The first view can therefore differ from a later Button1 run over
            ' the same range.
            dt = BD.ConsultaVer(" " & "	select top 1 FechaIni as Fecha, 'Inicio de Turno ' + " & IIf(ConfigRennelor.configuration.gMODO_ACCESS = 1, "CStr(Nro)", "cast(Nro as varchar)") & " as Detalle,'' as 'Tipos Gastos', " & IIf(rbBs.Checked, "MontoIni", "MontoIniDolar") & " as Haber, 0 as Debe, 0 as Otras from Turnos where  FechaIni between  " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
            " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & "" & _
            "		  	UNION" & _
            "		  	select Fecha,Observacion, Descripcion, iif(Monto>0,Monto,0) , iif(Monto<0,Monto,0)*-1  ,0" & _
            "		  	 from Movimientos" & _
            "		  	where   (Movimientos.Fecha between  " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
            " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ") and (not Descripcion like 'Gastos del turno%' ) and CuentaID=  " & _Cuenta & " " & _
            "	UNION" & _
            "		  	select Fecha, Observacion, Descripcion, 0,0,Monto" & _
            "		  	 from Movimientos" & _
            "		  	where   (Movimientos.Fecha between  " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
            " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ") and (not Descripcion like 'Gastos del turno%' ) and CuentaID not in (" & 1 & ", " & 2 & ", " & 3 & " ) and TipoCambio " & _monedaWhere & " 0 " & _
            " " & "	UNION" & _
            "		  	select Gastos.FechaSalida as Fecha,Gastos.Observacion as Detalle, TiposGastos.Descripcion AS 'Tipos Gastos' ,0 as Debe ,Monto as Haber,0" & _
            "		  	 	from (Gastos INNER JOIN  TiposGastos ON Gastos.TipoGastoID = TiposGastos.TipoGastoID)" & _
            "	  		where Gastos.FechaProgramada is null and    (FechaSalida between  " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")" & "	  		and CuentaID=  " & _Cuenta & " " & _
            "	order by fecha		 ")
        Else
            ' SQL Server form of the load query, using CASE and CAST. It must stay in step with
            ' the Access statement above.
            dt = BD.ConsultaVer(" " & "	select top 1 FechaIni as Fecha, 'Inicio de Turno ' + " & IIf(ConfigRennelor.configuration.gMODO_ACCESS = 1, "CStr(Nro)", "cast(Nro as varchar)") & " as Detalle,'' as 'Tipos Gastos', " & IIf(rbBs.Checked, "MontoIni", "MontoIniDolar") & " as Haber, 0 as Debe, 0 as Otras from Turnos where  FechaIni between  " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
            " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & "" & _
            "		  	UNION" & _
            "		  	select Fecha,Observacion, Descripcion, case when (Monto>0) then Monto else 0 end  ,( case when (Monto<0) then Monto else 0 end )*-1  ,0" & _
            "		  	 from Movimientos" & _
            "		  	where   (Movimientos.Fecha between  " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
            " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ") and (not Descripcion like 'Gastos del turno%' ) and CuentaID=  " & _Cuenta & " " & _
            "	UNION" & _
            "		  	select Fecha, Observacion, Descripcion, 0,0,Monto" & _
            "		  	 from Movimientos" & _
            "		  	where   (Movimientos.Fecha between  " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & _
            " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ") and (not Descripcion like 'Gastos del turno%' ) and CuentaID not in (" & 1 & ", " & 2 & ", " & 3 & " ) and TipoCambio " & _monedaWhere & " 0 " & _
            " " & "	UNION" & _
            "		  	select Gastos.FechaSalida as Fecha,Gastos.Observacion as Detalle, TiposGastos.Descripcion AS 'Tipos Gastos' ,0 as Debe ,Monto as Haber,0" & _
            "		  	 	from (Gastos INNER JOIN  TiposGastos ON Gastos.TipoGastoID = TiposGastos.TipoGastoID)" & _
            "	  		where Gastos.FechaProgramada is null and    (FechaSalida between  " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")" & "	  		and CuentaID=  " & _Cuenta & " " & _
            "	order by fecha		 ")
        End If

        ' The form caption is again used as the table name.
        dt.TableName = Text

        GridGroupingControl2.DataSource = dt

        For Each c As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            c.AllowFilter = True
        Next
        For Each c As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            c.AllowFilter = True
        Next

        GridGroupingControl2.DataSource = Nothing
        dt.TableName = Text


        ' The table is bound again, and the summary row and widths below are applied to this
        ' binding.
        GridGroupingControl2.DataSource = dt

        ' Each descriptor sums one UNION column as doubles: Debe, Haber and Otras. They use a
        ' thousands-separated format with up to two decimals.
        Dim sumColumnDesciptorDebe As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Debe", "{Sum:#,###,###.##}")
        Dim sumColumnDesciptorHaber As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("sum1", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Haber", "{Sum:#,###,###.##}")
        Dim sumColumnDesciptorCxP As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("sum2", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Otras", "{Sum:#,###,###.##}")

        Dim bottomSummaryRow As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor
        bottomSummaryRow.SummaryColumns.AddRange(New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor() {sumColumnDesciptorDebe, sumColumnDesciptorHaber, sumColumnDesciptorCxP})
        ' Outside the Boliches style, the totals row gets a light fill color; in Boliches style
        ' the default appearance stays.
        If Not ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.id_Model_Boliches Then
            bottomSummaryRow.Appearance.AnySummaryCell.Interior = New Syncfusion.Drawing.BrushInfo(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(162, Byte), Integer)))
        End If

        ' The totals row is attached to the table descriptor here only; Button1 does not add it
        ' again.
        GridGroupingControl2.TableDescriptor.SummaryRows.Add(bottomSummaryRow)

        ' Same day-count rule as in Button1: more than 2 days gives Fecha a width of 130,
        ' otherwise 50.
        Dim dDown As Integer = DateDiff(DateInterval.Day, dtpDesdeDate.Value, dtpHastaDate.Value)
        If dDown > 2 Then
            GridGroupingControl2.Table.TableDescriptor.Columns(0).Width = 130 'Fecha
        Else
            GridGroupingControl2.Table.TableDescriptor.Columns(0).Width = 50 'Fecha
        End If
        GridGroupingControl2.Table.TableDescriptor.Columns(1).Width = 220
        GridGroupingControl2.Table.TableDescriptor.Columns(2).Width = 220
        GridGroupingControl2.Table.TableDescriptor.Columns(3).Width = 70
        GridGroupingControl2.Table.TableDescriptor.Columns(4).Width = 70
        GridGroupingControl2.Table.TableDescriptor.Columns(5).Width = 70

        ' Group captions show the record count and summary cells when the grid is grouped.
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowCaption = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = True
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub

    ''' <summary>
    ''' Styles summary and caption-summary cells while they are painted; ordinary record cells keep
    ''' their default style.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo

        ' Summary cells are made static text so they cannot be edited.
        If e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.GroupCaptionSummaryCell Or e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.SummaryFieldCell Then
            e.Style.CellType = "Static"
            ' The three amount totals are right-aligned with at most two decimals.
            If e.TableCellIdentity.Column.MappingName = "Debe" Or e.TableCellIdentity.Column.MappingName = "Haber" Or e.TableCellIdentity.Column.MappingName = "Otras" Then
                e.Style.Format = "##.##"
                e.Style.TextAlign = Syncfusion.Windows.Forms.Grid.GridTextAlign.Right
                e.Style.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            End If
            If e.TableCellIdentity.Column.MappingName = "Fecha_Entrada" Or e.TableCellIdentity.Column.MappingName = "Fecha_Llegada" Then
                e.Style.Format = "dd/MM/yyyy"
            End If

            ' Because this check sits inside the summary-cell branch, the Fecha formats apply only
            ' to summary cells. More than 2 days between the Date pickers shows date and time; a
            ' shorter range shows only the time.
            If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.id_Model_Boliches Then
                Dim dDown As Integer = DateDiff(DateInterval.Day, dtpDesdeDate.Value, dtpHastaDate.Value)
                If dDown > 2 Then
                    If e.TableCellIdentity.Column.MappingName = "Fecha" Then
                        e.Style.Format = "dd/MM/yyyy HH:mm"
                    End If
                Else
                    If e.TableCellIdentity.Column.MappingName = "Fecha" Then
                        e.Style.Format = "HH:mm"
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Print header handler attached in Imprimir. It writes the title at a 20-pixel offset inside
    ''' the header rectangle and rules a pair of lines at the top and another at the bottom.
    ''' </summary>
    Private Sub pd_DrawGridPrintHeader1(ByVal sender As System.Object, ByVal e As Syncfusion.GridHelperClasses.GridPrintHeaderFooterTemplateArgs)
        Dim bounds As Rectangle = e.DrawRectangle
        Dim size As New SizeF(bounds.Width \ 3, bounds.Height * 0.8F)
        Dim location As New PointF(e.DrawRectangle.Width - size.Width - 20, bounds.Y + 5)
        Dim colorCustom As System.Drawing.Color = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(120, Byte), Integer))
        Dim brush As New SolidBrush(colorCustom)
        Dim font As New Font("Helvetica", 20, FontStyle.Bold)
        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Near
        sf.LineAlignment = StringAlignment.Near
        ' The title combines the form caption, the currency chosen with rbBs and the start date,
        ' for example the caption followed by " Bolivianos" and the Desde date.
        e.Graphics.DrawString(Text & If(rbBs.Checked, " Bolivianos", " Dolares") & "  " & armarSoloLaFecha(dtpDesdeDate.Value), font, brush, New RectangleF(bounds.Location.X + 20, bounds.Location.Y + 20, e.DrawRectangle.Width, e.DrawRectangle.Height), sf)

        ' Each pair of lines is 3 pixels apart: at 2 and 5 from the top, and at 8 and 5 from the
        ' bottom.
        Dim BoxPen As New Pen(Color.DarkBlue, 0.8F)
        e.Graphics.DrawLine(BoxPen, New Point(bounds.Left, bounds.Top + 2), New Point(bounds.Right, bounds.Top + 2))
        e.Graphics.DrawLine(BoxPen, New Point(bounds.Left, bounds.Top + 5), New Point(bounds.Right, bounds.Top + 5))
        e.Graphics.DrawLine(BoxPen, New Point(bounds.Left, bounds.Bottom - 8), New Point(bounds.Right, bounds.Bottom - 8))
        e.Graphics.DrawLine(BoxPen, New Point(bounds.Left, bounds.Bottom - 5), New Point(bounds.Right, bounds.Bottom - 5))
        font.Dispose()
        sf.Dispose()
        BoxPen.Dispose()
    End Sub


    ''' <summary>
    ''' Prints the current grid contents. A new print document is built on every call, so the header
    ''' handler is attached to each document only once.
    ''' </summary>
    Public Overrides Sub Imprimir()
        Dim pd As New Syncfusion.GridHelperClasses.GridPrintDocumentAdv(GridGroupingControl2.TableControl)
        ' The 70-pixel header height leaves room for the 20-point title drawn at a 20-pixel offset
        ' plus the bottom rules.
        pd.DefaultPageSettings.Margins = New Printing.Margins(5, 55, 5, 5)
        pd.HeaderHeight = 70
        pd.DefaultPageSettings.Landscape = False
        pd.ScaleColumnsToFitPage = True
        AddHandler pd.DrawGridPrintHeader, AddressOf pd_DrawGridPrintHeader1

        Dim dlg As New PrintDialog
        dlg.Document = pd
        ' Printing happens only when the dialog returns OK; cancelling discards the document.
        If dlg.ShowDialog() = DialogResult.OK Then
            pd.Print()
        End If
    End Sub

    ''' <summary>
    ''' Switches between bolivianos (account 1, "=") and dollars (account 2, "&lt;&gt;"). It does
    ''' not refresh the grid; the next Button1 run uses the new values.
    ''' </summary>
    Private Sub rbBs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbBs.CheckedChanged
        If rbBs.Checked Then
            _Cuenta = 1
            _monedaWhere = "="
        Else
            _Cuenta = 2
            _monedaWhere = "<>"
        End If

    End Sub
End Class
