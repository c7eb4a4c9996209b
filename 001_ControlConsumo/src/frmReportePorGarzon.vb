' Shows per-staff consumption and commission totals for a date-time window set by four pickers.
' The totals come from SQL aggregate queries run through BD.ConsultaVer and are bound to one
' Syncfusion grouping grid. On load the window defaults to one shift-closing period and the shift
' combo is filled. The result of cargarTabla is then grouped by Personal, with summary rows
' attached. Choosing a shift only moves the pickers; each button replaces the grid's data with
' another query built from the same four picker values.
Imports ControlConsumoLib
Imports ConfigRennelor

Public Class frmReportePorGarzon
    ''' <summary>
    ''' Reruns cargarTabla with the current pickers. Resetting the table descriptor first drops the
    ''' groupings and summary rows added on load, so the reloaded data shows as a flat, expanded
    ''' list with column filters.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dt As DataTable
        dt = cargarTabla()
        GridGroupingControl2.TableDescriptor.Reset()
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        GridGroupingControl2.Table.ExpandAllRecords()

        Dim campo As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor

        'filtro
        For Each campo In GridGroupingControl2.TableDescriptor.Columns
            ' AllowFilter on each column gives every header its own filter drop-down.
            campo.AllowFilter = True
        Next

        ' Widths are set by column position, so they follow the select order of cargarTabla. In
        ' the default query columns 2 to 4 are CuentaID, Pagaron and Deben; in the Peluqueria
        ' query they are Cantidad, Precio and Pagaron.
        GridGroupingControl2.TableDescriptor.Columns(2).Width = 70
        GridGroupingControl2.TableDescriptor.Columns(3).Width = 70
        GridGroupingControl2.TableDescriptor.Columns(4).Width = 70

    End Sub

    ''' <summary>
    ''' Moves the four pickers to match the chosen shift. It does not rerun any query, so the grid
    ''' changes only after a button is pressed.
    ''' </summary>
    Private Sub cboTurnos_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTurnos.SelectedValueChanged
        ' While the combo is being bound, SelectedValue can still be the DataRowView of a row
        ' rather than its value. Leaving here keeps that object out of the numeric comparison
        ' below.
        If TypeOf cboTurnos.SelectedValue Is DataRowView Then Exit Sub
        Dim objt As clsTurnos


        ' A positive value is treated as a shift id, and the clsTurnos object receives that id and
        ' the four picker values. Any other value falls back to the same default window used on
        ' load.
        If cboTurnos.SelectedValue > 0 Then
            objt = New clsTurnos
            objt.TurnoID = cboTurnos.SelectedValue
            objt.returnFechasXturno(dtpDesdeDate.Value, _
             dtpDesdeTime.Value, dtpHastaDate.Value, dtpHastaTime.Value)
        Else
            ' Before the closing hour, the current period began yesterday. Example with a closing
            ' hour of 6: at 03:00 the window is yesterday 06:00 to today 06:00; at 10:00 the else
            ' branch gives today 06:00 to tomorrow 06:00.
            If Now.Hour < VariableGeneral._horaCierreTurno Then

                dtpDesdeDate.Value = System.DateTime.Today.AddDays(-1).AddHours(VariableGeneral._horaCierreTurno)
                dtpHastaDate.Value = System.DateTime.Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpDesdeTime.Value = System.DateTime.Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpHastaTime.Value = System.DateTime.Today.AddHours(VariableGeneral._horaCierreTurno)

            Else

                dtpDesdeTime.Value = System.DateTime.Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpHastaTime.Value = System.DateTime.Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpDesdeDate.Value = System.DateTime.Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpHastaDate.Value = System.DateTime.Today.AddDays(1).AddHours(VariableGeneral._horaCierreTurno)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Builds the main report table. Every variant keeps only undeleted detail lines whose Hora
    ''' lies between two literals, bounds included. Each literal is armarSoloLaFecha of a date
    ''' picker, a space and armarSoloLaHora of the matching time picker, wrapped in CaracterFecha.
    ''' ConsultaVer receives the select list, the joined tables, the filter and, last, the columns
    ''' the aggregates are grouped by.
    ''' </summary>
    Public Function cargarTabla() As DataTable
        Dim dtRet As DataTable

        ' When gMODO_ACCESS is 1, the Access dialect is used, with iif for the conditional; the
        ' other branch writes the same queries with CASE WHEN. Both keep the parenthesised join
        ' nesting that Access requires when more than two tables are joined.
        If ConfigToptech.configuration.gMODO_ACCESS = 1 Then
            If ConfigToptech.configuration.gPeluqueria Then
                ' Peluqueria mode gives one row per staff name, product, line quantity, price and
                ' percentage. Since Cantidad is a grouping column, only lines with equal quantity
                ' merge: two lines of 1 give one row with Cantidad 2, while lines of 1 and 2 stay
                ' as two rows. Comision uses the staff percentage when above zero, e.g. 10 percent
                ' of price 50 times quantity 2 gives 10.0. Otherwise it is the product's Comision
                ' times quantity, e.g. 3 times 2 gives 6.0.
                dtRet = BD.ConsultaVer("max(Meseros.Nombre) as Personal, " _
                & "Productos.Nombre, sum(DetalleCuenta.Cantidad) as Cantidad,productos.Precio, " _
                & " sum(DetalleCuenta.Pago) as Pagaron, sum(DetalleCuenta.Costo) as Costo," _
                & "iif ( (Meseros.Porcentaje>0),(round(sum(Meseros.Porcentaje/100* Productos.Precio* DetalleCuenta.Cantidad ),1)),(round(sum( Productos.Comision * DetalleCuenta.Cantidad ),1 ))) as Comision", _
                "(((DetalleCuenta " _
                & " INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID)" _
                & " left join Mesas on Mesas.ID=Visitas.MesaID )" _
                & " left join  Meseros on Meseros.MeseroID =DetalleCuenta.MeseroID)" _
                & " left join Productos on Productos.Id=DetalleCuenta.ProductoID", _
                "DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & _
                " and (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha _
                & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & _
                " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) _
                & ConfigToptech.configuration.CaracterFecha & " and " _
                & ConfigToptech.configuration.CaracterFecha & _
                VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " _
                & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha _
                & ")", "", "Meseros.Nombre, Productos.Nombre,DetalleCuenta.Cantidad,productos.Precio,Meseros.Porcentaje")

            Else
                ' Default mode gives one row per waiter and visit (CuentaID), with summed paid,
                ' owed and cost amounts and the same commission rule. Porcentaje is grouped, so
                ' the condition sees one value per row; a line with no matching waiter leaves it
                ' null, which fails the test and takes the product commission. Fact is Si when the
                ' visit matches at least one invoice whose Anulada equals armarBolean(0),
                ' otherwise No.
                dtRet = BD.ConsultaVer("max(Meseros.Nombre) as Personal, max(Mesas.Nombre) as Mesas," _
                 & "DetalleCuenta.VisitaID as CuentaID, sum(DetalleCuenta.Pago) as Pagaron, sum(DetalleCuenta.Debe) as Deben, sum(DetalleCuenta.Costo) as Costo," _
                 & "iif ( (Meseros.Porcentaje>0),(round(sum(Meseros.Porcentaje/100* Productos.Precio* DetalleCuenta.Cantidad ),1)),(round(sum( Productos.Comision * DetalleCuenta.Cantidad ),1 ))) as Comision," _
                 & " iif( max(Facturas.NroFactura) is null,'No', 'Si') as Fact", _
                "((((DetalleCuenta " _
                & " INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID)" _
                & " left join Mesas on Mesas.ID=Visitas.MesaID )" _
                & " left join  Meseros on Meseros.MeseroID =DetalleCuenta.MeseroID)" _
                & " left join Productos on Productos.Id=DetalleCuenta.ProductoID)" _
                & " left join Facturas on (Facturas.VisitaID = Visitas.ID and Facturas.Anulada =" & VariableGeneral.armarBolean(0) & ") ", _
                "DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & _
                " and (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha _
                & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & _
                " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) _
                & ConfigToptech.configuration.CaracterFecha & " and " _
                & ConfigToptech.configuration.CaracterFecha & _
                VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " _
                & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha _
                & ")", "", "Meseros.MeseroID, DetalleCuenta.VisitaID,Meseros.Porcentaje ")

            End If
        Else
            '=============================================================
            'mysql
            If ConfigToptech.configuration.gPeluqueria Then
                ' Same query as the Access Peluqueria branch, with CASE WHEN in place of iif.
                dtRet = BD.ConsultaVer("max(Meseros.Nombre) as Personal, " _
                & "Productos.Nombre, sum(DetalleCuenta.Cantidad) as Cantidad,productos.Precio, " _
                & " sum(DetalleCuenta.Pago) as Pagaron, sum(DetalleCuenta.Costo) as Costo," _
                & " case when (Meseros.Porcentaje>0) then (round(sum(Meseros.Porcentaje/100* Productos.Precio* DetalleCuenta.Cantidad ),1)) else (round(sum( Productos.Comision * DetalleCuenta.Cantidad ),1 )) end  as Comision", _
                "(((DetalleCuenta " _
                & " INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID)" _
                & " left join Mesas on Mesas.ID=Visitas.MesaID )" _
                & " left join  Meseros on Meseros.MeseroID =DetalleCuenta.MeseroID)" _
                & " left join Productos on Productos.Id=DetalleCuenta.ProductoID", _
                "DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & _
                " and (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha _
                & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & _
                " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) _
                & ConfigToptech.configuration.CaracterFecha & " and " _
                & ConfigToptech.configuration.CaracterFecha & _
                VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " _
                & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha _
                & ")", "", "Meseros.Nombre, Productos.Nombre,DetalleCuenta.Cantidad,productos.Precio,Meseros.Porcentaje")

            Else
                ' Same query as the Access default branch, with CASE WHEN in place of both iif
                ' calls.
                dtRet = BD.ConsultaVer("max(Meseros.Nombre) as Personal, max(Mesas.Nombre) as Mesas," _
                 & " DetalleCuenta.VisitaID as CuentaID, sum(DetalleCuenta.Pago) as Pagaron, sum(DetalleCuenta.Debe) as Deben, sum(DetalleCuenta.Costo) as Costo," _
                  & "   case when  (Meseros.Porcentaje>0) then (round(sum(Meseros.Porcentaje/100* Productos.Precio* DetalleCuenta.Cantidad ),1)) else (round(sum( Productos.Comision * DetalleCuenta.Cantidad ),1 )) end as Comision," _
                & " case when  max(Facturas.NroFactura) is null then 'No'  else 'Si'  end  as Fact", _
                "((((DetalleCuenta " _
                & " INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID)" _
                & " left join Mesas on Mesas.ID=Visitas.MesaID )" _
                & " left join  Meseros on Meseros.MeseroID =DetalleCuenta.MeseroID)" _
                & " left join Productos on Productos.Id=DetalleCuenta.ProductoID)" _
                 & " left join Facturas on (Facturas.VisitaID = Visitas.ID and Facturas.Anulada =" & VariableGeneral.armarBolean(0) & ") ", _
                "DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & _
                " and (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha _
                & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & _
                " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) _
                & ConfigToptech.configuration.CaracterFecha & " and " _
                & ConfigToptech.configuration.CaracterFecha & _
                VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " _
                & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha _
                & ")", "", "Meseros.MeseroID, DetalleCuenta.VisitaID,Meseros.Porcentaje ")

            End If
        End If
        Return dtRet

    End Function

    ''' <summary>
    ''' Sets up the form in order: default window, shift list, first load of the report, then
    ''' summary rows, grouping and column tweaks. Summary rows and grouping are added only here,
    ''' which is why the buttons that Reset the descriptor show plain lists.
    ''' </summary>
    Private Sub frmReporteDetalle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim a As New ControlConsumoLib.ctlMeseros

        ' Button2 runs the assistants report, so it is hidden when ctlMeseros reports no
        ' assistants.
        If a.hayAsistentes() = False Then
            Me.Button2.Visible = False
        End If


        ' Same default window as the fallback in the shift combo handler; see the example there.
        If Now.Hour < VariableGeneral._horaCierreTurno Then

            dtpDesdeDate.Value = System.DateTime.Today.AddDays(-1).AddHours(VariableGeneral._horaCierreTurno)
            dtpHastaDate.Value = System.DateTime.Today.AddHours(VariableGeneral._horaCierreTurno)
            dtpDesdeTime.Value = System.DateTime.Today.AddHours(VariableGeneral._horaCierreTurno)
            dtpHastaTime.Value = System.DateTime.Today.AddHours(VariableGeneral._horaCierreTurno)

        Else

            dtpDesdeTime.Value = System.DateTime.Today.AddHours(VariableGeneral._horaCierreTurno)
            dtpHastaTime.Value = System.DateTime.Today.AddHours(VariableGeneral._horaCierreTurno)
            dtpDesdeDate.Value = System.DateTime.Today.AddHours(VariableGeneral._horaCierreTurno)
            dtpHastaDate.Value = System.DateTime.Today.AddDays(1).AddHours(VariableGeneral._horaCierreTurno)
        End If
        Dim objt As clsTurnos
        objt = New clsTurnos
        ' RellenarComboBox fills cboTurnos from the list returned by clsTurnos. From then on, a
        ' selection change moves the pickers as described in cboTurnos_SelectedValueChanged.
        RellenarComboBox(cboTurnos, objt.DevolverTurnos, True, "")

        Dim dt As DataTable
        ' The first load uses the default window just set, so the grid opens on the current
        ' shift-closing period.
        dt = cargarTabla()
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        GridGroupingControl2.Appearance.AnyCell.AutoSize = True

        Dim campo As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor

        'filtro
        For Each campo In GridGroupingControl2.TableDescriptor.Columns
            campo.AllowFilter = True
        Next

        'filtro
        For Each campo In GridGroupingControl2.TableDescriptor.Columns
            campo.AllowFilter = True
        Next

        GridGroupingControl2.DataSource = Nothing
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        Dim sum1 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor
        ' Four table-level sums over Pagaron, Deben, Costo and Comision, each shown with thousands
        ' separators and up to two decimals. All four are collected into the single summary row
        ' AggrRec.
        sum1 = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Pagaron", "{Sum:#,###,###.##}")
        'to create grouping custom result
        Dim sum2 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor
        sum2 = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("sum1", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Deben", "{Sum:#,###,###.##}")

        Dim sum3 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor
        sum3 = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("sum2", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Costo", "{Sum:#,###,###.##}")

        Dim sum4 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor
        sum4 = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("sum3", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Comision", "{Sum:#,###,###.##}")

        Dim AggrRec As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor
        AggrRec = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor

        If configuration.gPeluqueria Then
            AggrRec.SummaryColumns.AddRange(New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor() _
              {sum1, sum2, sum3, sum4})
        Else
            AggrRec.SummaryColumns.AddRange(New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor() _
              {sum1, sum2, sum3, sum4})

        End If

        ' The talvitia style keeps the default summary background.
        If Not configuration.gStyleBoliches1 = configuration.styleBolichesId.talvitia Then
            AggrRec.Appearance.AnySummaryCell.Interior = New Syncfusion.Drawing.BrushInfo(System.Drawing.Color.FromArgb(255, 231, 162))
        End If
        AggrRec.Appearance.AnySummaryCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right


        ' Adding AggrRec to the descriptor places these sums under the table and, with
        ' ShowSummaries set further down, under each group.
        GridGroupingControl2.TableDescriptor.SummaryRows.Add(AggrRec)
        'Agregar el Evento ===========================================================
        AddHandler GridGroupingControl2.QueryCustomSummary, AddressOf gridGroupingControl1_QueryCustomSummary

        ' Outside Peluqueria mode, Costo is hidden from view but stays in the bound table.
        If Not configuration.gPeluqueria Then

            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Costo")

            ' The mila style gets no extra rows. Every other style gets two more summary rows on
            ' Comision, captioned 8% and 2%, whose column names Sum8 and Sum2 are matched in
            ' gridGroupingControl1_QueryCustomSummary.
            If configuration.gStyleBoliches1 = configuration.styleBolichesId.mila Then
            Else

                Dim sum5 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor
                sum5 = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor()
                sum5.Name = "Sum8"
                sum5.DataMember = "Comision"
                sum5.DisplayColumn = "Comision"
                sum5.Format = "{Total}"
                If Not configuration.gStyleBoliches1 = configuration.styleBolichesId.talvitia Then
                    sum5.Appearance.AnySummaryCell.Interior = New Syncfusion.Drawing.BrushInfo(System.Drawing.Color.FromArgb(255, 231, 162))
                End If
                sum5.SummaryType = Syncfusion.Grouping.SummaryType.DoubleTotal
                GridGroupingControl2.TableDescriptor.SummaryRows.Add(New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Sum8", "8%", sum5))


                Dim sum2Pc As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor
                sum2Pc = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor()
                sum2Pc.Name = "Sum2"
                sum2Pc.DataMember = "Comision"
                sum2Pc.DisplayColumn = "Comision"
                sum2Pc.Format = "{Total}"
                If Not configuration.gStyleBoliches1 = configuration.styleBolichesId.talvitia Then
                    sum2Pc.Appearance.AnySummaryCell.Interior = New Syncfusion.Drawing.BrushInfo(System.Drawing.Color.FromArgb(255, 231, 162))
                End If
                sum2Pc.SummaryType = Syncfusion.Grouping.SummaryType.DoubleTotal
                GridGroupingControl2.TableDescriptor.SummaryRows.Add(New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Sum2", "2%", sum2Pc))

            End If
        End If

        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowCaption = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = True
        ' CaptionSummaryRow names the summary row whose cells appear in each group caption. The
        ' caption text shows the number of records in the group, e.g. "3 Items".
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

        ' Rows are grouped by staff name in ascending order. The evtador style adds a second level
        ' on Fact, so each staff group splits into No and Si subgroups.
        GridGroupingControl2.TableDescriptor.GroupedColumns.Add("Personal", System.ComponentModel.ListSortDirection.Ascending)
        If configuration.gStyleBoliches1 = configuration.styleBolichesId.evtador Then
            GridGroupingControl2.TableDescriptor.GroupedColumns.Add("Fact", System.ComponentModel.ListSortDirection.Ascending)

        End If
        ' Expanding after the groupings are set opens every group, so all records are visible at
        ' once.
        GridGroupingControl2.Table.ExpandAllRecords()

        GridGroupingControl2.TableDescriptor.Columns(2).Width = 70
        GridGroupingControl2.TableDescriptor.Columns(3).Width = 70
        GridGroupingControl2.TableDescriptor.Columns(4).Width = 70

        ' The per-waiter summary button is not offered in gComidaRapida mode.
        If configuration.gComidaRapida Then
            butResumen.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Formats cells by column name for whichever query is currently bound. Record and summary
    ''' cells become Static, so values are shown without an editor. Money columns use ##.##, so
    ''' 1234.567 shows as 1234.57 with no thousands separator. Date and time columns get
    ''' day/month/year and 24-hour formats whenever a bound table has them.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        If e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.SummaryRowCell OrElse e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.RecordFieldCell Then

            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Comision" Or _
                e.TableCellIdentity.Column.MappingName = "Costo" Or _
                e.TableCellIdentity.Column.MappingName = "Deben" Or _
                e.TableCellIdentity.Column.MappingName = "Pagaron" Or _
                e.TableCellIdentity.Column.MappingName = "Pago" Or _
                e.TableCellIdentity.Column.MappingName = "Debe" Or _
                e.TableCellIdentity.Column.MappingName = "8%" Or _
                e.TableCellIdentity.Column.MappingName = "2%" Then
                e.Style.Format = "##.##"

            End If
            If e.TableCellIdentity.Column.MappingName = "Fecha_Entrada" Or
            e.TableCellIdentity.Column.MappingName = "Fecha_Llegada" Then
                e.Style.Format = "dd/MM/yyyy"
            End If

            If e.TableCellIdentity.Column.MappingName = "Hora_Pago" Or
            e.TableCellIdentity.Column.MappingName = "Hora_Pedido" Or
            e.TableCellIdentity.Column.MappingName = "Hora_Entrada" Then
                e.Style.Format = "HH:mm:ss"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the print header: the form title and the start date in bold blue, offset 20 units from
    ''' the top-left of the header area. Two thin rules are drawn at the top edge and two just above
    ''' the bottom edge.
    ''' </summary>
    Private Sub pd_DrawGridPrintHeader1(ByVal sender As Object, ByVal e As Syncfusion.GridHelperClasses.GridPrintHeaderFooterTemplateArgs)

        Dim rect As System.Drawing.Rectangle = e.DrawRectangle

        Dim sz As SizeF = New SizeF(rect.Width \ 3, rect.Height * 0.8F)

        Dim pos As PointF = New PointF(e.DrawRectangle.Width - sz.Width - 20, rect.Y + 5)

        ' set the string alignment properties
        Dim col As Color = Color.FromArgb(44, 71, 120)
        Dim brush As New SolidBrush(col)
        Dim font As New Font("Helvetica", 20, System.Drawing.FontStyle.Bold)
        Dim strFormat As New StringFormat
        strFormat.Alignment = StringAlignment.Near
        strFormat.LineAlignment = StringAlignment.Near

        ' draw the string in the top right corner of the header
        e.Graphics.DrawString(Me.Text & "  " & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value), _
        font, _
        brush, _
        New RectangleF(rect.Location.X + 20, rect.Location.Y + 20, e.DrawRectangle.Width, e.DrawRectangle.Height), _
        strFormat)

        ' draw an underline
        Dim pn As New Pen(Color.DarkBlue, 0.8F)
        ' Each pair of rules is 3 units apart, framing the title above and below.
        e.Graphics.DrawLine(pn, New Point(rect.Left, rect.Top + 2), _
                New Point(rect.Right, rect.Top + 2))
        e.Graphics.DrawLine(pn, New Point(rect.Left, rect.Top + 5), _
                New Point(rect.Right, rect.Top + 5))

        e.Graphics.DrawLine(pn, New Point(rect.Left, rect.Bottom - 8), _
                            New Point(rect.Right, rect.Bottom - 8))
        e.Graphics.DrawLine(pn, New Point(rect.Left, rect.Bottom - 5), _
                            New Point(rect.Right, rect.Bottom - 5))


        ' dispose things
        font.Dispose()
        strFormat.Dispose()
        pn.Dispose()
    End Sub
    ''' <summary>
    ''' Prints the grid's table control in portrait, with columns at their screen width. A dialog
    ''' chooses the printer, and nothing prints unless that dialog returns OK.
    ''' </summary>
    Public Overrides Sub Imprimir()
        Dim pd As Syncfusion.GridHelperClasses.GridPrintDocumentAdv
        pd = New Syncfusion.GridHelperClasses.GridPrintDocumentAdv(GridGroupingControl2.TableControl)
        ' Margins takes left, right, top and bottom in hundredths of an inch. This gives a right
        ' margin of 0.55 inch and 0.05 inch on the other sides.
        pd.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(5, 55, 5, 5)

        ' Leaves room for the 20-point title and the lower rules, drawn 8 and 5 units above the
        ' header's bottom edge.
        pd.HeaderHeight = 70

        'aqui podras cambiar la orientacion horizontal o vertical
        pd.DefaultPageSettings.Landscape = False
        'aqui haces un zoom a las columnas de la grilla para ajustar en la pagina
        pd.ScaleColumnsToFitPage = False


        ' The handler is attached to the document created by this call, so repeated prints do not
        ' stack handlers on one document.
        AddHandler pd.DrawGridPrintHeader, AddressOf pd_DrawGridPrintHeader1

        Dim dlg As PrintDialog = New PrintDialog
        dlg.Document = pd

        If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            pd.Print()
        End If
    End Sub
    ''' <summary>
    ''' The name set on each summary column picks whose CreateSummaryMethod builds its value. Names
    ''' not listed here, such as the four sums in AggrRec, are left unchanged.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCustomSummary(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridQueryCustomSummaryEventArgs)
        Select Case e.SummaryColumn.Name
            Case "Sum8"
                'pone el porcentaje de la venta 8%
                e.SummaryDescriptor.CreateSummaryMethod = AddressOf Sum8.CreateSummaryMethod

            Case "Sum2"
                'pone el porcentaje de la venta 2%
                e.SummaryDescriptor.CreateSummaryMethod = AddressOf Sum2.CreateSummaryMethod
            Case "Sum10"
                'pone el porcentaje de la propina

                e.SummaryDescriptor.CreateSummaryMethod = AddressOf Sum10.CreateSummaryMethod
        End Select
    End Sub

    ''' <summary>
    ''' Assistants report: same window and deleted-line filter as cargarTabla, but staff comes from
    ''' DetalleCuenta_Asistentes, and inner joins keep only lines with an assistant and a product.
    ''' Rows are per assistant and visit. Comision sums the assistant's per-unit commission times
    ''' quantity, rounded to one decimal per line, e.g. 1.24 times 3 gives 3.72, rounded to 3.7.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim dt As DataTable

        dt = BD.ConsultaVer("max(Meseros.Nombre) as Personal, max(Mesas.Nombre) as Mesas," _
         & " sum(DetalleCuenta.Pago) as Pagaron, sum(DetalleCuenta.Debe) as Deben, sum(DetalleCuenta.Costo) as Costo, " _
         & "  SUM(ROUND(DetalleCuenta_Asistentes.Comision * DetalleCuenta.Cantidad ,1))  as Comision", _
        "DetalleCuenta " _
        & " INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID  " _
        & " inner join Productos on Productos.Id=DetalleCuenta.ProductoID   " _
        & " inner join DetalleCuenta_Asistentes on DetalleCuenta.ID =  DetalleCuenta_Asistentes.DetalleCuentaID  " _
        & " inner join  Meseros on Meseros.meseroID =DetalleCuenta_Asistentes.AsistenteID " _
        & "  left join Mesas on Mesas.ID=Visitas.MesaID", _
         "DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & _
         " and (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha _
       & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & _
       " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) _
       & ConfigToptech.configuration.CaracterFecha & " and " _
       & ConfigToptech.configuration.CaracterFecha & _
       VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " _
       & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha _
       & ")", "", "DetalleCuenta_Asistentes.AsistenteID , DetalleCuenta.VisitaID")


        ' Resetting drops the load-time groupings and summary rows, so this report shows as a flat
        ' list. Here column positions 2 to 4 are Pagaron, Deben and Costo.
        GridGroupingControl2.TableDescriptor.Reset()
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        GridGroupingControl2.Table.ExpandAllRecords()

        Dim campo As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor

        'filtro
        For Each campo In GridGroupingControl2.TableDescriptor.Columns
            campo.AllowFilter = True
        Next

        GridGroupingControl2.TableDescriptor.Columns(2).Width = 70
        GridGroupingControl2.TableDescriptor.Columns(3).Width = 70
        GridGroupingControl2.TableDescriptor.Columns(4).Width = 70


    End Sub

    ''' <summary>
    ''' Detail report built from one full SQL statement instead of separate select, from and where
    ''' parts. Each undeleted line in the window is listed with product, client, account and
    ''' payment. Because Pagos is left joined, a line with several payments appears once per
    ''' payment, and a line with none appears once with empty payment columns. Comision here is the
    ''' product commission times quantity, without the staff percentage rule.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        GridGroupingControl2.DataSource = Nothing
        Dim dtC As New DataTable
        dtC = BD.ConsultaVer(
                "select Meseros.Nombre as Personal, Productos.Nombre as Nombre_Producto, DetalleCuenta.Cantidad, " &
                "  DetalleCuenta.PrecioUnit, Pagos.MontoBs as pagaron,
                    round( DetalleCuenta.costo,2) as Costo,(productos.Comision * DetalleCuenta.Cantidad) as Comision, Pagos.Fecha , Clientes.Nombre +' '+ Clientes.Apellidos as Cliente , cuentas.Nombre as Cuentas
                    from ((((((DetalleCuenta left join productos on DetalleCuenta.ProductoID =Productos.id)
                    left join Meseros on DetalleCuenta.MeseroID =Meseros.MeseroID)
                    left join Pagos on DetalleCuenta.id= Pagos.DetalleCuentaID)
                    left join visitas on DetalleCuenta.VisitaID =Visitas.ID)
                    left join Clientes on visitas.clienteid=Clientes.ID )
                    left join cuentas on Pagos.CuentaID =Cuentas.CuentaID)
                    where
                    DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & _
                    " and (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha _
                    & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & _
                    " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) _
                    & ConfigToptech.configuration.CaracterFecha & " and " _
                    & ConfigToptech.configuration.CaracterFecha & _
                    VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " _
                    & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha _
                & ")")


        Me.BackColor = ColorFondo
        Dim campo As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor

        'filtro
        For Each campo In GridGroupingControl2.TableDescriptor.Columns
            campo.AllowFilter = True
        Next
        ' The table name is the form title, which GetTableDescriptor(Me.Text) below relies on to
        ' find this table's descriptor.
        dtC.TableName = Me.Text
        GridGroupingControl2.DataSource = dtC

        ' Three table-level summary rows on pagaron, Costo and Comision, each formatted as
        ' currency with one decimal in the current culture.
        Dim sumaPagaron As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("pagaron", Syncfusion.Grouping.SummaryType.DoubleAggregate, "pagaron", "{Sum:c1}")
        Dim sRowpagaron As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("pagaron", "pagaron", sumaPagaron)
        sRowpagaron.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        sRowpagaron.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sRowpagaron)

        Dim sumaCosto As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Costo", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Costo", "{Sum:c1}")
        Dim sRowCosto As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Costo", "Costo", sumaCosto)
        sRowCosto.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        sRowCosto.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sRowCosto)

        Dim sumaComision As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Comision", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Comision", "{Sum:c1}")
        Dim sRowComision As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Comision", "Comision", sumaComision)
        sRowComision.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        sRowComision.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sRowComision)

        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        ' With ShowSummaries off, groups made by the user show no summary rows, only the
        ' table-level totals.
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub

    ''' <summary>
    ''' Per-waiter summary. The inner query collapses each visit into one row: its lowest meseroid
    ''' as Meser, summed Pago, summed Debe, and Servicio as the summed Pago of lines whose
    ''' ProductoID is 1. The self join matches a line to itself only when its ProductoID is 1 and
    ''' otherwise leaves it null. The outer query drops visits with no waiter, then groups by Meser.
    ''' </summary>
    Private Sub butResumen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butResumen.Click
        GridGroupingControl2.DataSource = Nothing
        Dim dtC As New DataTable
        dtC = BD.ConsultaVer(
                "SELECT MIN(Meseros.Nombre) AS Personal,
                        COUNT(Visitas.MesaID) AS MesasAtendidas,
                        SUM(Tab1.Pagaron) AS Cobrado,
                        SUM(Tab1.Ser) AS Servicio,
                        SUM(Tab1.Deben) AS Credito
                    FROM
                        (
                            (
                                SELECT
                                    MIN(VisitaID) AS IDVisita,
                                    MIN(meseroid) AS Meser,
                                    SUM(pago) AS Pagaron,
                                    SUM(TabServicio.servicio) AS Ser,
                                    SUM(DetalleCuenta.Debe) AS Deben
                                FROM
                                    (
                                        DetalleCuenta
                                        LEFT JOIN
                                            (
                                                SELECT
                                                    id AS idservicio,
                                                    pago AS servicio
                                                FROM
                                                    DetalleCuenta
                                                WHERE
                                                    ProductoID = 1
                                            ) AS TabServicio
                                        ON
                                            TabServicio.idservicio = DetalleCuenta.ID
                                    )
                                WHERE
                                    DetalleCuenta.Borrada = " & VariableGeneral.armarBolean(0) & _
                    " and (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha _
                    & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & _
                    " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) _
                    & ConfigToptech.configuration.CaracterFecha & " and " _
                    & ConfigToptech.configuration.CaracterFecha & _
                    VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " _
                    & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha _
             & ")
                                GROUP BY
                                    VisitaID
                            ) AS Tab1
                            LEFT JOIN Meseros ON Meseros.MeseroID = Tab1.Meser
                        )
                        INNER JOIN Visitas ON Visitas.ID = Tab1.IDVisita
                    WHERE
                        Tab1.Meser IS NOT NULL
                    GROUP BY
                        Tab1.Meser")


        Me.BackColor = ColorFondo
        Dim campo As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor

        'filtro
        For Each campo In GridGroupingControl2.TableDescriptor.Columns
            campo.AllowFilter = True
        Next
        dtC.TableName = Me.Text
        GridGroupingControl2.DataSource = dtC

        ' MesasAtendidas counts visits with a non-null MesaID, so a waiter with three visits, one
        ' of them without a table, shows 2. The summary row totals these counts over all waiters.
        Dim sumaMesasAtendidas As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("MesasAtendidas", Syncfusion.Grouping.SummaryType.DoubleAggregate, "MesasAtendidas", "{Sum:#,###,###.##}")
        Dim sRowMesasAtendidas As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("MesasAtendidas", "Total Mesas", sumaMesasAtendidas)
        sRowMesasAtendidas.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        sRowMesasAtendidas.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sRowMesasAtendidas)

        ' Cobrado, Servicio and Credito totals use the same one-decimal currency format as the
        ' detail report.
        Dim sumaCobrado As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Cobrado", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Cobrado", "{Sum:c1}")
        Dim sRowCobrado As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Cobrado", "Total Cobrado", sumaCobrado)
        sRowCobrado.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        sRowCobrado.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sRowCobrado)

        Dim sumaServicio As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Servicio", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Servicio", "{Sum:c1}")
        Dim sRowServicio As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Servicio", "Total Servicio", sumaServicio)
        sRowServicio.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        sRowServicio.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sRowServicio)

        Dim sumaCredito As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Credito", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Credito", "{Sum:c1}")
        Dim sRowCredito As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Credito", "Total Credito", sumaCredito)
        sRowCredito.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        sRowCredito.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sRowCredito)

        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub

End Class
