' Builds a per-visit sales report for a date-time range and shows it in a grouping grid.
' LoadGrilla queries each visit with its table, room, payment state, invoice, tip, total, discount
' and the waiter on shift, binds the result to GridGroupingControl2, and adds summary rows at the
' bottom. The range comes from four date and time pickers, which the form Load or the shift combo
' fill in before a query runs; every query reads those pickers directly. The ticket-average button
' swaps in a different query that divides each visit's total by its person count. Imprimir prints
' the grid with a page header drawn by pd_DrawGridPrintHeader1.
Imports ConfigRennelor
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral
Imports Syncfusion.GridHelperClasses
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports System.Drawing.Printing

''' <summary>
''' Report form built on frmAHeredarReporte and overriding its Imprimir. The bound table is always
''' named after Me.Text, so GetTableDescriptor(Me.Text) finds the descriptor that receives the
''' summary rows.
''' </summary>
Public Class frmReportePorVentasMesas
    Inherits ControlConsumo.frmAHeredarReporte

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Reloads from the current picker values; nothing from the previous load is reused.
        LoadGrilla()
    End Sub

    ''' <summary>
    ''' Picks one of two SQL texts depending on configuration.gMODO_ACCESS. It can then drop rows
    ''' whose invoice matches what was charged, and it rebinds the grid and rebuilds its summary
    ''' rows. The pickers must already hold the intended range, because the WHERE clause is
    ''' assembled from them.
    ''' </summary>
    Public Sub LoadGrilla()

        ' Each bound joins the date picker's date with the time picker's time as text and parses
        ' the result back with CDate, so parsing follows the current culture's date format.
        Dim desde As DateTime
        Dim hasta As DateTime
        'arma desde
        desde = CDate(dtpDesdeDate.Value.Date & " " & armarSoloLaHora(Me.dtpDesdeTime.Value))
        'arma hasta
        hasta = CDate(dtpHastaDate.Value.Date & " " & armarSoloLaHora(Me.dtpHastaTime.Value))

        Dim lngHora As Integer = CInt(DateDiff(DateInterval.Hour, desde, hasta))
        ' Unbinding first lets the grid release the old table before the new query result is
        ' attached.
        Me.GridGroupingControl2.DataSource = Nothing
        Dim dt As DataTable
        ' Stays empty unless gIdentificadorPersonaRecoge is set. In that case an extra Ident
        ' column is appended to the select list, with each '|' shown as ' - ', so 'A|B' becomes 'A
        ' - B'.
        Dim identificador As String = ""
        If configuration.gIdentificadorPersonaRecoge Then
            identificador = ", max(REPLACE(Visitas.Identificador, '|', ' - ')) as Ident "
        End If

        ' In Access mode the joins are nested in parentheses as the Jet engine requires, and
        ' conditional columns use iif. Boolean literals come from armarBolean so they match the
        ' engine in use.
        If configuration.gMODO_ACCESS = 1 Then
            ' Every selected column except Visitas.ID is wrapped in max, sum or a subquery, so
            ' each visit yields one row. Pag is 'No' while any Debe is owed; a visit with no
            ' detail lines has a null sum, the test is not true, and it shows 'Si'. DiffConFactura
            ' is invoice − Debe − Pago, minus the tip when the tip's account has
            ' FacturaObligatoria. For example, invoice 120, Pago 100, Debe 0 and a tip of 20 on
            ' such an account give 0; on another account they give 20.
            dt = BD.ConsultaVer("max(Salones.Nombre) as Salon,max(Mesas.Nombre) as Mesas,Visitas.ID as CuentaID, max(Visitas.Fecha) as Fecha, " &
                            "iif(sum(DetalleCuenta.Debe)>0,'No','Si') as Pag," &
                            " iif( max(Facturas.NroFactura) is null,'No', 'Si') as Fact," &
                            "max(Facturas.Monto) as Monto_Factura, " &
                            "max(Propinas.MontoBs) as Propinas, " &
                            "max(Cuentas.Nombre) as CuentaPropina, " &
                              "   sum(DetalleCuenta.Debe) + sum(DetalleCuenta.Pago) as Total, " &
                            "sum((PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Pago + DetalleCuenta.Debe)) as Descuento," &
                            "max(Facturas.Monto)- sum(DetalleCuenta.Debe) - sum(DetalleCuenta.Pago)- iif(IIF(MAX(Cuentas.FacturaObligatoria) IS NULL, FALSE, MAX(Cuentas.FacturaObligatoria))=" & armarBolean(1) & " , max(Propinas.MontoBs) , 0)  as DiffConFactura," &
                            " ( select max(Meseros.Nombre)" &
                            " from  Turnos LEFT join Meseros on Meseros.MeseroID = Turnos.PersonalID " &
                            " where Visitas.Fecha between Turnos.FechaIni and Turnos.FechaFin " &
                             " ) " &
                            " as Turnero" & identificador,
                            "(((((DetalleCuenta " &
                           " RIGHT JOIN Visitas ON (DetalleCuenta.VisitaID = Visitas.ID and DetalleCuenta.Borrada=" & armarBolean(0) & "))" &
                           " 	left join Mesas on Mesas.ID=Visitas.MesaID )" &
                           " 		left join Salones on Salones.SalonID =Mesas.SalonID)  " &
                           " 	left join Facturas on (Facturas.VisitaID = Visitas.ID and Facturas.Anulada =" & armarBolean(0) & ")) " &
                           " left join Propinas on Propinas.VisitaId=Visitas.ID) " &
                           " left join Cuentas on Cuentas.CuentaId=Propinas.CuentaID",
                           "(DetalleCuenta.Debe + DetalleCuenta.Pago >0 or Facturas.Monto >0 or (PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Pago + DetalleCuenta.Debe) <>0 ) and" &
                           " (Visitas.fecha  between " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpDesdeDate.Value) & " " & armarSoloLaHora(Me.dtpDesdeTime.Value) & configuration.CaracterFecha & " and " &
                           configuration.CaracterFecha & armarSoloLaFecha(Me.dtpHastaDate.Value) & " " & armarSoloLaHora(Me.dtpHastaTime.Value) & configuration.CaracterFecha & ")",
                           "Visitas.ID",
                           "Visitas.ID ,Visitas.Fecha")
        Else
            ' Same report in SQL syntax: case expressions replace iif for Pag and Fact, and
            ' COALESCE over the int cast treats a visit without a tip account as 0. The RIGHT JOIN
            ' keeps visits that have no detail lines. Because Borrada and Anulada sit in the ON
            ' clauses, deleted lines and voided invoices are left out without dropping the visit
            ' itself. The WHERE clause keeps rows with money charged, an invoice amount or a
            ' non-zero discount inside the picker range. Turnero is the waiter whose shift spans
            ' the visit time.
            dt = BD.ConsultaVer("max(Salones.Nombre) as Salon,max(Mesas.Nombre) as Mesas,Visitas.ID as CuentaID, max(Visitas.Fecha) as Fecha, " &
                            " case when " &
                            " sum(DetalleCuenta.Debe)>0" &
                            " then 'No' " &
                            " else 'Si' " &
                            " end as Pag, " &
                            " case when " &
                            " max(Facturas.NroFactura) is null" &
                            " then 'No' " &
                            " else 'Si' " &
                            " end  as Fact, " &
                            "max(Facturas.Monto) as Monto_Factura, " &
                            " max(Propinas.MontoBs) as Propinas, " &
                            "max(Cuentas.Nombre) as CuentaPropina, " &
                            "sum(DetalleCuenta.Debe) + sum(DetalleCuenta.Pago) as Total," &
                            "sum((PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Pago + DetalleCuenta.Debe)) as Descuento," &
                            "max(Facturas.Monto)- sum(DetalleCuenta.Debe) - sum(DetalleCuenta.Pago)- iif(COALESCE(MAX(CAST(Cuentas.FacturaObligatoria AS INT)), 0)= 1 , max(Propinas.MontoBs) , 0)  as DiffConFactura," &
                            " ( select max(Meseros.Nombre)" &
                            " from  Turnos LEFT join Meseros on Meseros.MeseroID = Turnos.PersonalID " &
                            " where Visitas.Fecha between Turnos.FechaIni and Turnos.FechaFin " &
                            " ) " &
                            " as Turnero " & identificador,
                            "((((DetalleCuenta " &
                            " RIGHT JOIN Visitas ON (DetalleCuenta.VisitaID = Visitas.ID and DetalleCuenta.Borrada=" & armarBolean(0) & "))" &
                            " 	left join Mesas on Mesas.ID=Visitas.MesaID )" &
                            "	left join Salones on Salones.SalonID =Mesas.SalonID)  " &
                            " 	left join Facturas on (Facturas.VisitaID = Visitas.ID and Facturas.Anulada =" & armarBolean(0) & ") left join Propinas on Propinas.VisitaId=Visitas.ID) left join Cuentas on Cuentas.CuentaId=Propinas.CuentaID ",
                           "(DetalleCuenta.Debe + DetalleCuenta.Pago >0 or Facturas.Monto >0 or (PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Pago + DetalleCuenta.Debe) <>0 ) and " &
                           " (Visitas.fecha  between " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpDesdeDate.Value) & " " & armarSoloLaHora(Me.dtpDesdeTime.Value) & configuration.CaracterFecha & " and " &
                           configuration.CaracterFecha & armarSoloLaFecha(Me.dtpHastaDate.Value) & " " & armarSoloLaHora(Me.dtpHastaTime.Value) & configuration.CaracterFecha & ")",
                           "Visitas.ID",
                           "Visitas.ID ,Visitas.Fecha")
        End If

        ' When chbDiferentesMontos is checked, only visits whose invoice differs from the charged
        ' amount stay. A zero difference deletes the row, and so does a null one, because 0 is
        ' passed as NZ's fallback. In the example above, the 0 case is deleted and the 20 case
        ' stays.
        If chbDiferentesMontos.Checked Then
            For i As Integer = 0 To dt.Rows.Count - 1
                If NZ(dt.Rows(i)("DiffConFactura"), 0) = 0 Then
                    dt.Rows(i).Delete()
                End If

            Next
        End If

        ' Reset clears the columns and summary rows left by a previous load, so the summary rows
        ' added below are not stacked again on each reload.
        With Me.GridGroupingControl2.TableDescriptor
            .Reset()
        End With

        ' The table name must equal Me.Text, because every summary row below is attached through
        ' GetTableDescriptor(Me.Text).
        dt.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = dt

        ' In fast-food mode the room and tip columns are hidden from view unless the style is
        ' Nooneshot. They remain in the DataTable.
        If configuration.gComidaRapida Then
            If configuration.gStyleBoliches1 <> styleBoliches.Nooneshot Then
                Me.GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Salon")
                Me.GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Propinas")
                Me.GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("CuentaPropina")
            End If

        End If
        ' Opens every record after binding so that no row starts collapsed.
        Me.GridGroupingControl2.Table.ExpandAllRecords()
        Dim col As GridColumnDescriptor
        ' Enables the column filter on each column of the newly bound table.
        For Each col In Me.GridGroupingControl2.TableDescriptor.Columns
            col.AllowFilter = True
        Next
        ' Each summary row follows the same pattern: a column descriptor naming the source column
        ' and its display format, wrapped in a row descriptor of the same name, right-aligned on a
        ' cornsilk background. This one totals Total. The format ##.#0 always shows two decimals,
        ' so 1234.5 appears as 1234.50.
        Dim gridSummaryColumnDescriptor1 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum", CType(5, Syncfusion.Grouping.SummaryType), "Total", "{Sum:##.#0}")
        Dim gridSummaryRowDescriptor1 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Sum", "Total", gridSummaryColumnDescriptor1)
        gridSummaryRowDescriptor1.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        gridSummaryRowDescriptor1.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(gridSummaryRowDescriptor1)

        ' Totals the Descuento column under its own summary name, Sum1.
        Dim gridSummaryColumnDescriptor2 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum1", CType(5, Syncfusion.Grouping.SummaryType), "Descuento", "{Sum:##.#0}")
        Dim gridSummaryRowDescriptor2 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Sum1", "Descuento", gridSummaryColumnDescriptor2)
        gridSummaryRowDescriptor2.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        gridSummaryRowDescriptor2.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(gridSummaryRowDescriptor2)

        ' Totals Monto_Factura under the summary name Sum2.
        Dim gridSummaryColumnDescriptor8 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum2", CType(5, Syncfusion.Grouping.SummaryType), "Monto_Factura", "{Sum:##.#0}")
        Dim gridSummaryRowDescriptor10 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Sum2", "Monto_Factura", gridSummaryColumnDescriptor8)
        gridSummaryRowDescriptor10.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        gridSummaryRowDescriptor10.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(gridSummaryRowDescriptor10)

        ' A tip total is added only outside fast-food mode.
        If configuration.gComidaRapida Then
        Else
            Dim gridSummaryColumnDescriptor4 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum3", CType(5, Syncfusion.Grouping.SummaryType), "Propinas", "{Sum:##.#0}")
            Dim gridSummaryRowDescriptor4 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Sum3", "Propinas", gridSummaryColumnDescriptor4)
            gridSummaryRowDescriptor4.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            gridSummaryRowDescriptor4.Appearance.AnyCell.BackColor = Color.Cornsilk
            Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(gridSummaryRowDescriptor4)
        End If

        ' Titled Promedio, this row reads the same summary type over Total but formats its Average
        ' value, giving the mean total per visit. For example, totals of 100, 200 and 300 show
        ' 200.00.
        Dim gridSummaryColumnDescriptor6 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum5", CType(5, Syncfusion.Grouping.SummaryType), "Total", "{Average:##.#0}")
        Dim gridSummaryRowDescriptor6 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Sum5", "Promedio", gridSummaryColumnDescriptor6)
        gridSummaryRowDescriptor6.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        gridSummaryRowDescriptor6.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(gridSummaryRowDescriptor6)
    End Sub

    Private Sub cboTurnos_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboTurnos.SelectedValueChanged
        ' While the combo is being bound, SelectedValue can still be a whole DataRowView. Those
        ' events are ignored, and the handler acts only on a real ID value.
        If TypeOf (cboTurnos.SelectedValue) Is DataRowView Then Exit Sub

        ' A positive value is a turn ID, and returnFechasXturno receives the four picker values
        ' for that turn. Zero or less falls back to the default business-day range.
        If cboTurnos.SelectedValue > 0 Then
            Dim oTurno As New clsTurnos
            oTurno.TurnoID = cboTurnos.SelectedValue
            oTurno.returnFechasXturno(dtpDesdeDate.Value, dtpDesdeTime.Value, dtpHastaDate.Value, dtpHastaTime.Value)
        Else
            ' The business day runs from _horaCierreTurno to the same hour the next day, and both
            ' time pickers get that hour. Take a closing hour of 6: at 03:00 the range is
            ' yesterday 06:00 to today 06:00, and at 14:00 it is today 06:00 to tomorrow 06:00.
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
    ''' The pickers are set before anything else, because LoadGrilla at the end reads them for its
    ''' WHERE clause.
    ''' </summary>
    Private Sub frmReporteDetalle_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The ticket-average button depends on a person count per visit, so it is hidden when
        ' gConCantidadPersonas is off.
        If gConCantidadPersonas Then
        Else
            butTicketPromedio.Visible = False
        End If

        ' Uses the same default business-day range that the shift combo applies for a non-positive
        ' selection.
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

        Dim oTurno As New clsTurnos
        ' Fills the shift combo from DevolverTurnos. Selection events raised while binding pass
        ' through the DataRowView check in cboTurnos_SelectedValueChanged.
        PropiedadesGenerales.RellenarComboBox(cboTurnos, oTurno.DevolverTurnos, True, "")
        Dim oTurnos As New clsTurnos

        ' Runs before the first LoadGrilla, so the Turnero subquery reads the turns after this
        ' update.
        oTurnos.ActualizarTurnos()


        Me.GridGroupingControl2.DataSource = Nothing
        ' First load of the report, using the default range set above.
        LoadGrilla()


    End Sub

    ''' <summary>
    ''' For cells whose TableCellType is 25 or 26, the cell is made Static, and the money and date
    ''' columns get display formats. All other cells keep the grid's default style.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        If e.TableCellIdentity.TableCellType = CType(25, Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType) OrElse e.TableCellIdentity.TableCellType = CType(26, Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType) Then
            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Promedio" Or
                e.TableCellIdentity.Column.MappingName = "Propinas" Or e.TableCellIdentity.Column.MappingName = "DiffConFactura" Or
                e.TableCellIdentity.Column.MappingName = "Descuento" Or e.TableCellIdentity.Column.MappingName = "Monto_Factura" Or
                e.TableCellIdentity.Column.MappingName = "Total" Then
                ' ##.## shows at most two decimals with no padding, so 1234.5 stays 1234.5 and
                ' 10.256 shows 10.26.
                e.Style.Format = "##.##"
            End If
            If e.TableCellIdentity.Column.MappingName = "Fecha" Then
                ' Shows the visit date with its time to the minute, such as 05/03/2024 21:40 for
                ' day, month, year and time.
                e.Style.Format = "dd/MM/yyyy HH:mm"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs for each printed page. It draws the form title and start date in dark blue bold, then
    ''' double rules near the top and near the bottom of the header rectangle.
    ''' </summary>
    Private Sub pd_DrawGridPrintHeader1(ByVal sender As Object, ByVal e As Syncfusion.GridHelperClasses.GridPrintHeaderFooterTemplateArgs)
        Dim r As Rectangle = e.DrawRectangle

        Dim imageSize As SizeF = New SizeF(r.Width \ 3, r.Height * 0.8F)
        Dim imageLocation As PointF = New PointF(e.DrawRectangle.Width - imageSize.Width - 20, r.Y + 5)

        Dim headerColor As Color = Color.FromArgb(44, 71, 120)

        Dim myBrush As SolidBrush = New SolidBrush(headerColor)
        Dim drawFont As Font = New Font("Helvetica", 20, FontStyle.Bold)

        ' Set up string format.
        Dim headerFormat As StringFormat = New StringFormat()
        headerFormat.Alignment = StringAlignment.Near
        headerFormat.LineAlignment = StringAlignment.Near

        ' The text starts 20 units in from the header's top-left corner; only dtpDesdeDate is
        ' printed, not the end of the range.
        e.Graphics.DrawString(MyBase.Text & "  " & armarSoloLaFecha(dtpDesdeDate.Value), drawFont, myBrush, New RectangleF(r.Location.X + 20, r.Location.Y + 20, e.DrawRectangle.Width, e.DrawRectangle.Height), headerFormat)


        Dim linePen As Pen = New Pen(Color.DarkBlue, 0.8F)
        e.Graphics.DrawLine(linePen, New Point(r.Left, r.Top + 2), New Point(r.Right, r.Top + 2))
        e.Graphics.DrawLine(linePen, New Point(r.Left, r.Top + 5), New Point(r.Right, r.Top + 5))

        e.Graphics.DrawLine(linePen, New Point(r.Left, r.Bottom - 8), New Point(r.Right, r.Bottom - 8))
        e.Graphics.DrawLine(linePen, New Point(r.Left, r.Bottom - 5), New Point(r.Right, r.Bottom - 5))


        ' The font, format and pen are created on every call, so they are released at the end of
        ' each page.
        drawFont.Dispose()
        headerFormat.Dispose()
        linePen.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a print document over the grid's table control and prints only after the user
    ''' confirms the dialog.
    ''' </summary>
    Public Overrides Sub Imprimir()
        Dim pd As GridPrintDocumentAdv = New GridPrintDocumentAdv(Me.GridGroupingControl2.TableControl)

        ' Specify margins.
        pd.DefaultPageSettings.Margins = New Margins(5, 55, 5, 5)
        ' Margins are left 5, right 55, top 5 and bottom 5. The 70-unit header leaves room for the
        ' title at offset 20 and for the bottom rules.
        pd.HeaderHeight = 70

        'Set the right page orientation
        pd.DefaultPageSettings.Landscape = False

        'to fit columns to page
        pd.ScaleColumnsToFitPage = False

        'Hook up an event handler to draw the header for each page
        AddHandler pd.DrawGridPrintHeader, AddressOf pd_DrawGridPrintHeader1

        'Show a dialog for printing
        Dim PrintDialog1 As PrintDialog = New PrintDialog()
        PrintDialog1.Document = pd
        ' Cancelling the dialog skips printing. The printer chosen in the dialog applies to pd
        ' because pd is attached as its Document.
        If (PrintDialog1.ShowDialog() = DialogResult.OK) Then
            'called Print method Of PrintDocument pd 
            'here Printing process Of GridPrintDocumentAdv begins
            pd.Print()
        End If
    End Sub

    ''' <summary>
    ''' Chooses a summary-creation delegate by summary column name. Names not listed leave the
    ''' descriptor unchanged.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCustomSummary(sender As Object, e As Syncfusion.Windows.Forms.Grid.Grouping.GridQueryCustomSummaryEventArgs)
        Select Case e.SummaryColumn.Name

            Case "Sum8"
                e.SummaryDescriptor.CreateSummaryMethod = New Syncfusion.Grouping.CreateSummaryDelegate(AddressOf Sum8.CreateSummaryMethod)

            Case "Sum2"
                e.SummaryDescriptor.CreateSummaryMethod = New Syncfusion.Grouping.CreateSummaryDelegate(AddressOf Sum2.CreateSummaryMethod)
                Exit Sub
            Case "Sum10"
                e.SummaryDescriptor.CreateSummaryMethod = New Syncfusion.Grouping.CreateSummaryDelegate(AddressOf Sum10.CreateSummaryMethod)
                Exit Sub


        End Select
    End Sub


    ''' <summary>
    ''' Replaces the grid content with one row per visit showing its person count and the amount
    ''' spent per person.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles butTicketPromedio.Click
        Dim dt As New DataTable

        ' Only visits whose Observacion is numeric are kept, and that text is read as the person
        ' count. Promedio is the total divided by that integer, but a count of 0 returns the whole
        ' total instead of dividing. For example, a total of 300 with Observacion '4' gives 75,
        ' and with '0' gives 300. ISNULL turns missing detail sums into 0. This query uses ISNULL,
        ' ISNUMERIC and CONVERT with no gMODO_ACCESS branch.
        GridGroupingControl2.DataSource = Nothing
        'debe ser mesa, fecha deisde, fecha hasta, cantidad de personas, monto, monto promedio por personas
        dt = BD.ConsultaVer("max(Mesas.Nombre) as Mesas,Visitas.ID as CuentaID, max(Visitas.Fecha) as Fecha, " _
                            & " case when " _
                            & " sum(DetalleCuenta.Debe)>0" _
                            & " then 'No' " _
                            & " else 'Si' " _
                            & " end as Pag, " _
                            & " case when " _
                            & " max(Facturas.NroFactura) is null" _
                            & " then 'No' " _
                            & " else 'Si' " _
                            & " end  as Fact, ISNULL (max(Facturas.Monto),0) as Monto_Factura, max(Salones.Nombre) as Salon,  ISNULL (  sum(DetalleCuenta.Debe),0) + ISNULL ( sum(DetalleCuenta.Pago),0) as Total, " _
                            & "ISNULL (sum((PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Pago + DetalleCuenta.Debe)),0) as Descuento," _
                            & "Visitas.Observacion as Cant_Personas, " _
                            & "case when (isnumeric(Visitas.Observacion)=0) then " _
                            & "  0 " _
                            & "else " _
                            & "case when(CONVERT( int,Visitas.Observacion)=0) then " _
                            & "isnull(sum(DetalleCuenta.Debe),0) + isnull(sum(DetalleCuenta.Pago),0) " _
                            & "else " _
                            & "(isnull(sum(DetalleCuenta.Debe),0) + isnull(sum(DetalleCuenta.Pago),0)) / CONVERT(int,Visitas.Observacion) " _
                            & " end " _
                            & "end as Promedio," _
                            & " ( select max(Meseros.Nombre)" _
                            & " from  Turnos LEFT join Meseros on Meseros.MeseroID = Turnos.PersonalID " _
                            & " where Visitas.Fecha between Turnos.FechaIni and Turnos.FechaFin " _
                            & " ) " _
                            & " as Turnero", _
                           "(((DetalleCuenta " _
                           & " RIGHT JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID and DetalleCuenta.Borrada=" & armarBolean(0) & ")" _
                           & " 	left join Mesas on Mesas.ID=Visitas.MesaID )" _
                           & "	left join Salones on Salones.SalonID =Mesas.SalonID)  " _
                           & " 	left join Facturas on (Facturas.VisitaID = Visitas.ID and Facturas.Anulada =" & armarBolean(0) & ") ",
                           "  ISNUMERIC(Visitas.Observacion)=1 " _
                 & " and (Visitas.Fecha  between " & configuration.CaracterFecha & armarSoloLaFecha(Me.dtpDesdeDate.Value) & " " & armarSoloLaHora(Me.dtpDesdeTime.Value) & configuration.CaracterFecha & " and " &
                           configuration.CaracterFecha & armarSoloLaFecha(Me.dtpHastaDate.Value) & " " & armarSoloLaHora(Me.dtpHastaTime.Value) & configuration.CaracterFecha & ")",
                           "Visitas.ID ",
                           "Visitas.ID ,Visitas.Fecha,Visitas.Observacion")
        ' The table is named after the form text, as in LoadGrilla, so GetTableDescriptor(Me.Text)
        ' can find it.
        dt.TableName = MyBase.Text
        GridGroupingControl2.DataSource = dt

        GridGroupingControl2.Appearance.AnyCell.AutoSize = True
        Dim col As GridColumnDescriptor
        For Each col In Me.GridGroupingControl2.TableDescriptor.Columns
            col.AllowFilter = True
        Next
        Dim col2 As GridColumnDescriptor
        For Each col2 In Me.GridGroupingControl2.TableDescriptor.Columns
            col2.AllowFilter = True
        Next
        ' Unbinds and rebinds the same table under Me.Text before the summary row is attached.
        GridGroupingControl2.DataSource = Nothing
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt

        'sum 10 = consumido div cantpersonas
        Dim gridSummaryColumnDescriptor10 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum2", CType(5, Syncfusion.Grouping.SummaryType), "Promedio", "{Average:##.#0}")
        ' The Promedio row averages the per-visit Promedio column, so visits at 75 and 50 per
        ' person show 62.50.
        Dim gridSummaryRowDescriptor10 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Sum2", "Promedio", gridSummaryColumnDescriptor10)
        gridSummaryRowDescriptor10.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        gridSummaryRowDescriptor10.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(gridSummaryRowDescriptor10)
    End Sub

End Class
