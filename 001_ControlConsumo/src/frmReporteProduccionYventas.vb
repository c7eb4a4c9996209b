' Builds a report that sets production totals per production category beside sales totals per
' product, over a time window taken from two date pickers and two time pickers. On load, the
' window defaults to one day bounded at the shift-closing hour, the shift combo is filled, and the
' grid is bound to the query result with summary rows for Pagado and Debe. Picking a shift either
' asks clsTurnos for that shift's bounds or restores the default window. Button1 reruns the query,
' and Button2 sends the same window and shift text to a ticket print routine. A cell-style handler
' makes record cells static and formats money, date and time columns.
Imports ControlConsumoLib
Imports ConfigRennelor

Public Class frmReporteProduccionYventas
    Inherits frmAHeredarReporte

    Private last_obs As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Same UNION query as in Load, so keep both copies in step. Each half is grouped and
        ' padded to the same nine columns: production rows put zeros in Vendido, Precio Unit,
        ' Pagado and Debe, and sales rows put zeros in the three production counts. Each bound
        ' joins the date part of a date picker to the time part of a time picker, wrapped in
        ' configuration.CaracterFecha. Production is filtered on Produccion.Fecha, sales on
        ' DetalleCuenta.Hora, and account lines whose Borrada matches armarBolean(0) are the only
        ' ones counted.
        Dim dt As DataTable = BD.ConsultaVer( _
            " SELECT  'Produccion' as Categoria ," & _
            "CategoriasProduccion.Nombre , " & _
            "sum(DetallesProduccion.Producida) as Producida, " & _
            "sum(DetallesProduccion.Eliminada) as Eliminada, " & _
            "sum(DetallesProduccion.Reciclada) as Reciclada   " & _
            ",0 as Vendido,0 as 'Precio Unit',0 as Pagado,0 as Debe   " & _
            "FROM ((DetallesProduccion inner join Productos on DetallesProduccion.ProductoID=Productos.ID)" & _
            " inner join Produccion on Produccion.ProduccionID= DetallesProduccion.ProduccionID   ) " & _
            "inner join CategoriasProduccion on CategoriasProduccion.CategoriaProduccionID = " & _
            "Productos.CategoriaProduccionID    WHERE  Produccion.Fecha " & _
            "between " & configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & _
            " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & _
            " and " & configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & _
            " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value).ToString() & configuration.CaracterFecha & _
            "  group by CategoriasProduccion.Nombre   union  select 'Ventas', TiposProductos.Descripcion " & _
            "+ ' - ' +Productos.Nombre as Producto,0,0,0, " & _
            " sum(DetalleCuenta.Cantidad) as Cantidad, avg(Productos.Precio) as 'Precio Unit',  " & _
            " sum( DetalleCuenta.Pago) as Pagado, sum(DetalleCuenta.Debe) as Debe   from (( DetalleCuenta INNER JOIN " & _
            "Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)    " & _
            " inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID   where " & _
            " DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & " and   " & _
            " (DetalleCuenta.Hora between " & configuration.CaracterFecha & _
            VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & _
            configuration.CaracterFecha & " and " & configuration.CaracterFecha & _
            VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & _
            ") group by TiposProductos.Descripcion, Productos.Nombre")
        ' The table is named after the form's Text, which is the name Load uses with
        ' GetTableDescriptor to attach the summary rows.
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        Dim columna As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        ' Runs after binding so that filtering is switched on for the columns of the table just
        ' bound.
        For Each columna In GridGroupingControl2.TableDescriptor.Columns
            columna.AllowFilter = True
        Next
    End Sub
    Private Sub cboTurnos_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboTurnos.SelectedValueChanged
        ' When SelectedValue is still a DataRowView rather than a plain value, the numeric
        ' comparison below cannot be made, so the handler leaves the pickers unchanged.
        If TypeOf cboTurnos.SelectedValue Is DataRowView Then Exit Sub
        ' A positive value is a shift id, and clsTurnos works out the window from it. The
        ' arguments go in the order HastaDate, DesdeTime, DesdeDate, HastaTime, not as Desde/Hasta
        ' pairs, so keep that order when editing. Zero or less falls back to the default window
        ' used in Load.
        If cboTurnos.SelectedValue > 0 Then
            Dim t As New clsTurnos()
            t.TurnoID = cboTurnos.SelectedValue
            t.returnFechasXturno(Me.dtpHastaDate.Value, Me.dtpDesdeTime.Value, Me.dtpDesdeDate.Value, Me.dtpHastaTime.Value)
        Else
            ' Same default as Load. For example, with _horaCierreTurno = 6 at 03:00 on day D, the
            ' window runs from D-1 06:00 to D 06:00. At 10:00 it runs from D 06:00 to D+1 06:00.
            ' Both time pickers get the closing hour, and the query reads only the date part of
            ' the date pickers.
            If Now.Hour < VariableGeneral._horaCierreTurno Then
                Me.dtpDesdeDate.Value = Today.AddDays(-1).AddHours(VariableGeneral._horaCierreTurno)
                Me.dtpHastaDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                Me.dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                Me.dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            Else
                Me.dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                Me.dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                Me.dtpDesdeDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                Me.dtpHastaDate.Value = Today.AddDays(1).AddHours(VariableGeneral._horaCierreTurno)
            End If
        End If
    End Sub
    Private Sub frmReporteDetalle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Before the closing hour the current shift began yesterday, so the window is moved back
        ' one day. Otherwise it runs from today into tomorrow. The query takes only dates from the
        ' date pickers and only times from the time pickers.
        If Now.Hour < VariableGeneral._horaCierreTurno Then
            Me.dtpDesdeDate.Value = Today.AddDays(-1).AddHours(VariableGeneral._horaCierreTurno)
            Me.dtpHastaDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            Me.dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            Me.dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)

        Else
            Me.dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            Me.dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            Me.dtpDesdeDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            Me.dtpHastaDate.Value = Today.AddDays(1).AddHours(VariableGeneral._horaCierreTurno)

        End If
        Dim t As New clsTurnos()
        ' The combo is filled only after the default window is set. The True and "" arguments are
        ' passed straight to RellenarComboBox.
        PropiedadesGenerales.RellenarComboBox(Me.cboTurnos, t.DevolverTurnos(), True, "")

        Dim dt As DataTable
        ' Identical to the query in Button1_Click; a change to one must be made to the other.
        dt = BD.ConsultaVer( _
            " SELECT  'Produccion' as Categoria ," & _
            "CategoriasProduccion.Nombre , " & _
            "sum(DetallesProduccion.Producida) as Producida, " & _
            "sum(DetallesProduccion.Eliminada) as Eliminada, " & _
            "sum(DetallesProduccion.Reciclada) as Reciclada   " & _
            ",0 as Vendido,0 as 'Precio Unit',0 as Pagado,0 as Debe   " & _
            "FROM ((DetallesProduccion inner join Productos on DetallesProduccion.ProductoID=Productos.ID)" & _
            " inner join Produccion on Produccion.ProduccionID= DetallesProduccion.ProduccionID   ) " & _
            "inner join CategoriasProduccion on CategoriasProduccion.CategoriaProduccionID = " & _
            "Productos.CategoriaProduccionID    WHERE  Produccion.Fecha " & _
            "between " & configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & _
            " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & _
            " and " & configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & _
            " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value).ToString() & configuration.CaracterFecha & _
            "  group by CategoriasProduccion.Nombre   union  select 'Ventas', TiposProductos.Descripcion " & _
            "+ ' - ' +Productos.Nombre as Producto,0,0,0, " & _
            " sum(DetalleCuenta.Cantidad) as Cantidad, avg(Productos.Precio) as 'Precio Unit',  " & _
            " sum( DetalleCuenta.Pago) as Pagado, sum(DetalleCuenta.Debe) as Debe   from (( DetalleCuenta INNER JOIN " & _
            "Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)    " & _
            " inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID   where " & _
            " DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & " and   " & _
            " (DetalleCuenta.Hora between " & configuration.CaracterFecha & _
            VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & _
            configuration.CaracterFecha & " and " & configuration.CaracterFecha & _
            VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & _
            ") group by TiposProductos.Descripcion, Productos.Nombre")
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        Dim s As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor( _
"Sum", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Pagado", "{Sum:##.#0}")
        ' create a summary row
        Dim su As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor _
        ("Sum", "Pagaron", s)
        su.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        su.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(su)
        ' Second summary, for Debe, in its own row named "Debe" and captioned "Deben". The row is
        ' added to the same table descriptor as the Pagado row.
        Dim s2 As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor( _
"sum", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Debe", "{Sum:##.#0}")
        ' create a summary row
        Dim su2 As New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor _
        ("Debe", "Deben", s2)
        su2.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        su2.Appearance.AnyCell.BackColor = Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(su2)

        ' Groups show summary rows but not caption summary cells. The caption line uses the "Sum"
        ' row and shows each group's record count.
        Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = False
        Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = True
        Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub
    Private Sub gridGroupingControl1_QueryCellStyleInfo(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        ' Styles only data cells, both normal and alternate rows. The "Static" cell type shows
        ' values without letting the user edit them.
        If e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.RecordFieldCell OrElse e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.AlternateRecordFieldCell Then
            e.Style.CellType = "Static"


            ' Money-like columns use "#0.#0", which always prints two decimals, so 12.5 shows as
            ' 12.50.
            If e.TableCellIdentity.Column.MappingName = "Costo" Or _
                e.TableCellIdentity.Column.MappingName = "Precio Unit" Or _
                e.TableCellIdentity.Column.MappingName = "Precio" Or _
                e.TableCellIdentity.Column.MappingName = "Utilidad" Or e.TableCellIdentity.Column.MappingName = "Pagado" Or e.TableCellIdentity.Column.MappingName = "Debe" Then
                e.Style.Format = "#0.#0"
            End If

            ' Date columns show day, month and year only.
            If e.TableCellIdentity.Column.MappingName = "Fecha_Entrada" Or e.TableCellIdentity.Column.MappingName = "Fecha_Llegada" Then
                e.Style.Format = "dd/MM/yyyy"
            End If

            ' Time columns show 24-hour hours and minutes.
            If e.TableCellIdentity.Column.MappingName = "Hora_Pago" Or e.TableCellIdentity.Column.MappingName = "Hora_Pedido" Or e.TableCellIdentity.Column.MappingName = "Hora_Entrada" Then
                e.Style.Format = "HH:mm"
            End If

        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Prints using the four picker values as they stand and the combo's displayed text, not
        ' its SelectedValue, so the ticket shows the shift name the user sees.
        ImprimiendoComandas.printTicketfinalProduccion(Me.dtpDesdeDate.Value, Me.dtpDesdeTime.Value, Me.dtpHastaDate.Value, Me.dtpHastaTime.Value, Me.cboTurnos.Text, "")
    End Sub
End Class
