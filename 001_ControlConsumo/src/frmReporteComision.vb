' Builds a referral commission report for clients. It sums each client's payments inside the
' chosen date and time window, then loads every client with three levels of referrers, drawn from
' nested subqueries. Each referrer is credited 4%, 2% or 1% of the referred client's payments, by
' level. Load and Button1 run the same calculation from the current picker values, so changing a
' turn or the pickers only affects the grid after Button1 is clicked. The resulting table is bound
' to the grouping grid, whose style handler formats known money, date and time columns.
Imports ControlConsumoLib
Imports ControlConsumoLib.BD
Public Class frmReporteComision

    ''' <summary>
    ''' Recomputes the report with the current date and time pickers; each click rebuilds both
    ''' tables and rebinds the grid.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim xDatosTotal As DataTable
        Dim mStrSelect As String
        Dim xDatos As DataTable

        ' One row per client with the total of DetalleCuenta.Pago; the last ConsultaVer argument
        ' repeats the non-aggregated columns so the sum is per client.
        mStrSelect = "Clientes.ID, Clientes.Nombre, Clientes.Apellidos, sum(DetalleCuenta.Pago) as pago"
        ' The window joins the date part of the Date picker with the time part of the Time picker,
        ' wrapped in the configured date delimiter on both ends.
        xDatosTotal = ConsultaVer(mStrSelect, "(Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN DetalleCuenta ON Visitas.ID = DetalleCuenta.VisitaID",
                                  "DetalleCuenta.Hora between " & ConfigRennelor.configuration.CaracterFecha &
                                  armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & "", "Apellidos,Nombre", "Clientes.ID, Clientes.Nombre, Clientes.Apellidos")
        ''Busco TODAS las visitas a clientes en el período

        xDatos = BD.ConsultaVer("select ID, Nombre, Apellidos,PadreId,AbueloId ,  (SELECT a1.ReferidoPor  FROM Clientes as a1 where a1.ID=tab1.abueloID ) as BisabueloID,0.1 as Comision from( SELECT tb.ID, tb.Nombre, tb.Apellidos, tb.ReferidoPor as padreId, (SELECT a1.ReferidoPor  FROM Clientes as a1 where a1.ID=tb.ReferidoPor ) as abueloID FROM Clientes as tb ) as tab1")
        Dim i As Integer

        ' Comision arrives as the literal 0.1 from the query and is zeroed here so the += below
        ' accumulates from nothing.
        For i = 0 To xDatos.Rows.Count - 1
            xDatos.Rows(i)("comision") = 0
        Next

        ' Example: client C paid 100 in the window, C was referred by B, B by A, and A by Z; B
        ' gains 4, A gains 2 and Z gains 1.
        For i = 0 To xDatos.Rows.Count - 1
            'Esta es la condicion la cual Hago para saber que que ID tiene padre 
            If NZ(xDatos.Rows(i).Item("padreId"), 0) <> 0 Then
                Dim results As DataRow()
                ' If the referrer's ID is not in the table, Select returns no rows and nothing is
                ' credited for this level.
                results = xDatos.Select("id=" & xDatos.Rows(i).Item("padreId"))
                If results.Length > 0 Then
                    ' Compute returns no value for a client with no payments in the window, and NZ
                    ' turns that into 0, so the referrer gains nothing.
                    results(0)("comision") += (NZ(xDatosTotal.Compute("Sum(pago)", "ID = " & xDatos.Rows(i).Item("ID")), 0) * 0.04)
                End If
            End If
            ' Each level is checked on its own, so a missing parent does not stop an existing
            ' grandparent from being credited.
            If NZ(xDatos.Rows(i).Item("abueloID"), 0) <> 0 Then
                Dim results As DataRow()
                results = xDatos.Select("id=" & xDatos.Rows(i).Item("abueloID"))
                If results.Length > 0 Then
                    results(0)("comision") += (NZ(xDatosTotal.Compute("Sum(pago)", "ID = " & xDatos.Rows(i).Item("ID")), 0) * 0.02)
                End If
            End If
            If NZ(xDatos.Rows(i).Item("BisabueloID"), 0) <> 0 Then
                Dim results As DataRow()
                results = xDatos.Select("id=" & xDatos.Rows(i).Item("BisabueloID"))
                If results.Length > 0 Then
                    results(0)("comision") += (NZ(xDatosTotal.Compute("Sum(pago)", "ID = " & xDatos.Rows(i).Item("ID")), 0) * 0.01)
                End If
            End If
        Next

        ' The ID columns are dropped only after the loop, because Select and Compute above look
        ' rows up by them; the grid then shows names and Comision.
        xDatos.Columns.Remove("ID")
        xDatos.Columns.Remove("abueloID")
        xDatos.Columns.Remove("BisabueloID")
        xDatos.Columns.Remove("padreId")
        xDatosTotal.TableName = Me.Text
        GridGroupingControl2.DataSource = xDatos

        ' Column descriptors exist only after DataSource is set, so filtering is switched on after
        ' binding.
        For Each kdc As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            kdc.AllowFilter = True
        Next

    End Sub

    Private Sub cboTurnos_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTurnos.SelectedValueChanged
        ' DataRowView values appear while the combo is being bound, not from a real selection, so
        ' they are ignored.
        If TypeOf cboTurnos.SelectedValue Is DataRowView Then Exit Sub
        If cboTurnos.SelectedValue Is Nothing Then Exit Sub

        ' A positive turn ID hands the window to clsTurnos.returnFechasXturno; zero or "no turn"
        ' falls through to a day window ending at _horaCierreTurno.
        If cboTurnos.SelectedValue > 0 Then
            Dim mpbjTurnos As New ControlConsumoLib.clsTurnos
            mpbjTurnos.TurnoID = cboTurnos.SelectedValue
            mpbjTurnos.returnFechasXturno(dtpDesdeDate.Value, dtpDesdeTime.Value, dtpHastaDate.Value, dtpHastaTime.Value)
        Else
            ' Before the closing hour the day started yesterday. Example: closing hour 6 at 03:00
            ' gives yesterday 06:00 to today 06:00; at 10:00 it gives today 06:00 to tomorrow
            ' 06:00.
            If Now.Hour < _horaCierreTurno Then
                dtpDesdeTime.Value = Today.AddHours(_horaCierreTurno)
                dtpHastaTime.Value = Today.AddHours(_horaCierreTurno)
                dtpHastaDate.Value = Today
                dtpDesdeDate.Value = Today.AddDays(-1)
            Else
                dtpDesdeTime.Value = Today.AddHours(_horaCierreTurno)
                dtpHastaTime.Value = Today.AddHours(_horaCierreTurno)
                dtpDesdeDate.Value = Today
                dtpHastaDate.Value = Today.AddDays(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the default window, fills the combos, then runs the same commission calculation as
    ''' Button1_Click so the grid is filled on opening.
    ''' </summary>
    Private Sub frmReporteDetalle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Now.Hour < _horaCierreTurno Then
            ' Only the Date pickers are set here; the query reads the hour from the Time pickers,
            ' which keep their own values.
            dtpDesdeDate.Value = Today.AddDays(-1).AddHours(_horaCierreTurno)
            dtpHastaDate.Value = Today.AddHours(_horaCierreTurno)
        Else
            dtpDesdeDate.Value = Today.AddHours(_horaCierreTurno)
            dtpHastaDate.Value = Today.AddDays(1).AddHours(_horaCierreTurno)
        End If

        Dim ObjTurnos As New ControlConsumoLib.clsTurnos
        RellenarComboBox(cboTurnos, ObjTurnos.DevolverTurnos, True, "")
        ' Without turn handling the combo is hidden, leaving the default window set above.
        If Not ConfigRennelor.configuration.gManejaTurnos Then
            Me.cboTurnos.Visible = False

        End If

        Dim ObjCliente As New ControlConsumoLib.ctlClientes
        RellenarComboBox(cboCliente, ObjCliente.DevolverCliente, True, "Todos")


        Dim xDatosTotal As DataTable
        Dim mStrSelect As String
        Dim xDatos As DataTable

        mStrSelect = "Clientes.ID, Clientes.Nombre, Clientes.Apellidos, sum(DetalleCuenta.Pago) as pago"
        xDatosTotal = ConsultaVer(mStrSelect, "(Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN DetalleCuenta ON Visitas.ID = DetalleCuenta.VisitaID",
                                  "DetalleCuenta.Hora between " & ConfigRennelor.configuration.CaracterFecha &
                                  armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & "", "Apellidos,Nombre", "Clientes.ID, Clientes.Nombre, Clientes.Apellidos")

        ' The inner derived table gives each client its referrer (padreId) and that referrer's
        ' referrer (abueloID); the outer subquery adds one more level (BisabueloID). A level is
        ' null where the chain ends.
        xDatos = BD.ConsultaVer("select ID, Nombre, Apellidos,PadreId,AbueloId ,  (SELECT a1.ReferidoPor  FROM Clientes as a1 where a1.ID=tab1.abueloID ) as BisabueloID,0.1 as Comision from( SELECT tb.ID, tb.Nombre, tb.Apellidos, tb.ReferidoPor as padreId, (SELECT a1.ReferidoPor  FROM Clientes as a1 where a1.ID=tb.ReferidoPor ) as abueloID FROM Clientes as tb ) as tab1")

        Dim i As Integer

        For i = 0 To xDatos.Rows.Count - 1
            xDatos.Rows(i)("comision") = 0
        Next

        For i = 0 To xDatos.Rows.Count - 1
            'Esta es la condicion la cual Hago para saber que que ID tiene padre 
            If NZ(xDatos.Rows(i).Item("padreId"), 0) <> 0 Then
                Dim results As DataRow()
                results = xDatos.Select("id=" & xDatos.Rows(i).Item("padreId"))
                If results.Length > 0 Then
                    Dim dr As Data.DataRow = results(0)
                    ' dr is the matched ancestor row, so the addition accumulates across every
                    ' descendant that points to it.
                    dr("comision") += (NZ(xDatosTotal.Compute("Sum(pago)", "ID = " & xDatos.Rows(i).Item("ID")), 0) * 0.04)
                End If
            End If
            If NZ(xDatos.Rows(i).Item("abueloID"), 0) <> 0 Then
                Dim results As DataRow()
                results = xDatos.Select("id=" & xDatos.Rows(i).Item("abueloID"))
                If results.Length > 0 Then
                    Dim dr As Data.DataRow = results(0)
                    dr("comision") += (NZ(xDatosTotal.Compute("Sum(pago)", "ID = " & xDatos.Rows(i).Item("ID")), 0) * 0.02)
                End If
            End If
            If NZ(xDatos.Rows(i).Item("BisabueloID"), 0) <> 0 Then
                Dim results As DataRow()
                results = xDatos.Select("id=" & xDatos.Rows(i).Item("BisabueloID"))
                If results.Length > 0 Then
                    Dim dr As Data.DataRow = results(0)
                    dr("comision") += (NZ(xDatosTotal.Compute("Sum(pago)", "ID = " & xDatos.Rows(i).Item("ID")), 0) * 0.01)
                End If
            End If

        Next

        xDatos.Columns.Remove("ID")
        xDatos.Columns.Remove("abueloID")
        xDatos.Columns.Remove("BisabueloID")
        xDatos.Columns.Remove("padreId")
        xDatosTotal.TableName = Me.Text
        GridGroupingControl2.DataSource = xDatos

        For Each kdc As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            kdc.AllowFilter = True
        Next

        ' Child groups show summaries with a "Sum" caption row and a record count in the caption
        ' text.
        Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = False
        Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = True
        Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

    End Sub

    ''' <summary>
    ''' Record cells are set to Static so they display without editing; format rules apply only
    ''' where the column's MappingName matches one of the names below.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo

        If e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.RecordFieldCell _
        Or e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.AlternateRecordFieldCell Then
            e.Style.CellType = "Static"

            If e.TableCellIdentity.Column.MappingName = "Costo" Or e.TableCellIdentity.Column.MappingName = "Precio" Or e.TableCellIdentity.Column.MappingName = "Utilidad" Or e.TableCellIdentity.Column.MappingName = "Pago" Or e.TableCellIdentity.Column.MappingName = "Debe" Then
                ' The numeric pattern is used for the money columns Costo, Precio, Utilidad, Pago
                ' and Debe.
                e.Style.Format = "#0.#0"
            End If

            If e.TableCellIdentity.Column.MappingName = "Fecha_Pedido" Or e.TableCellIdentity.Column.MappingName = "Fecha_Pedido" Then
                e.Style.Format = "dd/MM/yyyy"
            End If

            If e.TableCellIdentity.Column.MappingName = "Hora_Pago" Or e.TableCellIdentity.Column.MappingName = "Hora_Pedido" Or e.TableCellIdentity.Column.MappingName = "Hora_Entrada" Then
                ' Time columns show hours and minutes in 24-hour form.
                e.Style.Format = "HH:mm"
            End If

        End If
    End Sub

End Class
