' Builds a per-client consumption report for a date range: on load and on each button press it
' runs one SQL query that totals charges for active clients by product category, and binds the
' resulting DataTable to a Syncfusion grouping grid. The form's two date pickers feed the query
' text. The form's Text is used as the table name, and later lookups of the grid's table
' descriptor depend on that name. A cell-style handler formats the amount columns as they are
' drawn, and the load handler adds a Total summary row and group caption settings only once.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Globalization
Imports Syncfusion.Grouping
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.Windows.Forms.Grid
Imports ControlConsumoLib
Public Class frmReporteBelrovan
    Dim dtFac As DataTable
    ''' <summary>
    ''' Runs once when the form opens, in this order: it fixes the thread culture, sets the default
    ''' range, loads and binds data, then configures summaries. The summary row lookup needs the
    ''' DataTable's name, so the binding must come first.
    ''' </summary>
    Private Sub frmReporteCompraN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The culture is set on the current thread before any data is formatted. The grid cells
        ' and the "{Sum:c1}" summary then use a comma for decimals and a dot for thousands.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."


        ' The start date is today's midnight, since Today carries no time part.
        Me.dtpDesdeDate.Value = Today
        ' The end is midnight plus one day, 23 hours, 59 minutes and 59 milliseconds. For a start
        ' of 10/03 00:00 it becomes 11/03 23:59:00.059, so the default range covers today and the
        ' next calendar day.
        Me.dtpHastaDate.Value = Today.AddDays(1).AddHours(23).AddMinutes(59).AddMilliseconds(59)


        ' Each left-joined subquery sums Cantidad and Debe per client from DetalleCuenta rows with
        ' Debe > 0 and Cerrada = 0, whose Hora falls inclusively between the two picker values,
        ' and whose product name matches one LIKE pattern. The Snack subquery has no name filter,
        ' so it holds every charge in the range and is returned as Total. The Snack column is that
        ' total minus the five category amounts: Total 100, Completo_Bs 40 and Sopa_Bs 10 give
        ' Snack 50.
        Dim dt As DataTable = BD.ConsultaVer("select Clientes.Codigo  as CodigoCliente, Clientes.Comentarios  as Codigo,Clientes.Nombre,Clientes.CI,Clientes.Direccion as Empresa,ISNULL(Compl_Cantidad,0) as Completo_Cantidad ,ISNULL(Compl_Bs,0) as Completo_Bs , " &
                                               " ISNULL(SimpleCon_Cantidad,0)as SimpleCon_Cantidad ,ISNULL(SimpleCon_Bs,0) as SimpleCon_Bs,ISNULL(SimpleSin_Cantidad,0) as SimpleSin_Cant ,ISNULL(SimpleSin_Bs,0) as SimpleSin_Bs," &
                                               " ISNULL(Ensalada_Cantidad,0) Ensalada_Cantidad ,ISNULL(Ensalada_Bs,0) as Ensalada_Bs,ISNULL(Sopa_Cantidad,0) as Sopa_Cantidad ," &
                                               " ISNULL(Sopa_Bs,0) as Sopa_Bs, ISNULL(Snack,0)  - ISNULL(Compl_Bs,0) - ISNULL(SimpleCon_Bs,0) - ISNULL(SimpleSin_Bs,0) - ISNULL(Ensalada_Bs,0)  - ISNULL(Sopa_Bs,0)  as Snack, ISNULL(Snack,0) as Total " &
                                                "       from clientes   " &
                           " Left Join   ( select sum(Cantidad) as Compl_Cantidad, Sum(Debe) as Compl_Bs, Visitas.ClienteID as ClienteID from DetalleCuenta" &
                                         " left join productos on DetalleCuenta .ProductoID =Productos.ID left join visitas on Visitas.ID =DetalleCuenta.VisitaID" &
                                         " where DetalleCuenta.Debe >0 and Cerrada=0 and Productos.Nombre like '%Bandeja completa%' " &
                                          " and DetalleCuenta.Hora between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & " group by Visitas.ClienteID) as completa on Clientes.ID =completa .ClienteID " &
                         "        Left Join    ( select sum(Cantidad) as SimpleCon_Cantidad, Sum(Debe) as SimpleCon_Bs, Visitas.ClienteID as ClienteID from DetalleCuenta" &
                                       " left join productos on DetalleCuenta .ProductoID =Productos.ID left join visitas on Visitas.ID =DetalleCuenta.VisitaID" &
                                       " where DetalleCuenta.Debe >0 and Cerrada=0 and Productos.Nombre like '%simple CON%' " &
                                        " and DetalleCuenta.Hora between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & "group by Visitas.ClienteID) as SimpleCon on Clientes.ID =SimpleCon .ClienteID " &
                       "       Left Join   ( select sum(Cantidad) as SimpleSin_Cantidad, Sum(Debe) as SimpleSin_Bs, Visitas.ClienteID as ClienteID from DetalleCuenta" &
                                       " left join productos on DetalleCuenta .ProductoID =Productos.ID left join visitas on Visitas.ID =DetalleCuenta.VisitaID" &
                                       " where DetalleCuenta.Debe >0 and Cerrada=0 and Productos.Nombre like '%simple SIN%'" &
                                        " and DetalleCuenta.Hora between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & "group by Visitas.ClienteID) as SimpleSin on Clientes.ID =SimpleSin.ClienteID " &
                        "        Left Join     ( select sum(Cantidad) as Ensalada_Cantidad, Sum(Debe) as Ensalada_Bs, Visitas.ClienteID as ClienteID " &
                                         " from DetalleCuenta left join productos on DetalleCuenta .ProductoID =Productos.ID left join visitas on Visitas.ID =DetalleCuenta.VisitaID" &
                                         " where DetalleCuenta.Debe >0 and Cerrada=0 and Productos.Nombre like '%ENSALADA DE VERD%'  " &
                                       " and DetalleCuenta.Hora between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & "group by Visitas.ClienteID) as Ensalada on Clientes.ID =Ensalada.ClienteID " &
                      "        Left Join    ( select sum(Cantidad) as Sopa_Cantidad, Sum(Debe) as Sopa_Bs, Visitas.ClienteID as ClienteID " &
                                         " from DetalleCuenta left join productos on DetalleCuenta .ProductoID =Productos.ID " &
                                         " left join visitas on Visitas.ID =DetalleCuenta.VisitaID " &
                                         " where DetalleCuenta.Debe >0 and Cerrada=0 and Productos.Nombre like '%SOPA%'  " &
                                      " and DetalleCuenta.Hora between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & " group by Visitas.ClienteID) as Sopa on Clientes.ID =Sopa.ClienteID " &
                     "        Left Join    ( select sum(Cantidad) as Refresco_Cantidad, Sum(Debe) as Refresco_Bs, Visitas.ClienteID as ClienteID " &
                                         " from DetalleCuenta left join productos on DetalleCuenta .ProductoID =Productos.ID " &
                                         " left join visitas on Visitas.ID =DetalleCuenta.VisitaID " &
                                         " where DetalleCuenta.Debe >0 and Cerrada=0 and Productos.Nombre like '%Refresco (Vaso)%' " &
                                     " and DetalleCuenta.Hora between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & " group by Visitas.ClienteID) as Refresco on Clientes.ID =Refresco.ClienteID " &
                    "        Left Join  (select  Sum(Debe) as Snack, Visitas.ClienteID as ClienteID " &
                                         " from DetalleCuenta left join productos on DetalleCuenta .ProductoID =Productos.ID " &
                                         " left join visitas on Visitas.ID =DetalleCuenta.VisitaID " &
                                         " where DetalleCuenta.Debe >0 and Cerrada=0 " &
                                      " and DetalleCuenta.Hora between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & "group by Visitas.ClienteID) as Snack on Clientes.ID =Snack.ClienteID " &
                       "where clientes.Activo = 1 and (ISNULL(Compl_Cantidad,0) + ISNULL(Compl_Bs,0) + ISNULL(SimpleCon_Cantidad,0) + ISNULL(SimpleCon_Bs,0) + ISNULL(SimpleSin_Cantidad,0) + " &
                        " ISNULL(SimpleSin_Bs,0) + ISNULL(Ensalada_Cantidad,0) + ISNULL(Ensalada_Bs,0) + ISNULL(Sopa_Cantidad,0) + ISNULL(Sopa_Bs,0) + ISNULL(Snack,0)  + ISNULL(Refresco_Bs,0)  ) > 0")

        'Aqui lleno grupo con datos de la tala 
        Dim A = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        ' Enables filtering on each column the table descriptor holds at this moment; the loop
        ' runs before the new DataSource is assigned.
        Do While A.MoveNext()
            Dim columna As GridColumnDescriptor = A.Current
            columna.AllowFilter = True
        Loop
        ' The table name is set to the form's caption because the summary setup below finds the
        ' table descriptor by that same name, so the two must stay equal.
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt


        ' The summary column sums the Total column and shows it through "{Sum:c1}", a currency
        ' value with one decimal in the culture set above.
        Dim sum As GridSummaryColumnDescriptor = New GridSummaryColumnDescriptor("Total", CType(5, SummaryType), "Total", "{Sum:c1}")

        ' The row is added to the descriptor fetched by the DataTable's name, so it has to follow
        ' the DataSource assignment. It is given a cornsilk background and an explicit horizontal
        ' alignment.
        Dim summary As GridSummaryRowDescriptor = New GridSummaryRowDescriptor("Total", "Total", sum)
        summary.Appearance.AnyCell.HorizontalAlignment = CType(1, GridHorizontalAlignment)
        summary.Appearance.AnyCell.BackColor = Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(summary)


        ' Group captions show summary cells and the record count, e.g. a group of 12 rows reads
        ' "12 Items", while the separate summary rows inside child groups are hidden.
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub

    ''' <summary>
    ''' Refreshes the grid for the dates now chosen. Unlike the load handler, it adds no summary row
    ''' or caption settings; it only rebinds a new DataTable under the same table name.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Rebuilds the same query with the pickers' current values, since the dates are
        ' concatenated into the SQL text rather than passed separately. The outer WHERE keeps only
        ' active clients whose summed quantities and amounts, Refresco_Bs included, add up to more
        ' than zero, so clients with no charges in the range drop out. Refresco charges are not
        ' subtracted from Snack, so they remain inside it.
        Dim dt As DataTable = BD.ConsultaVer("select Clientes.Codigo  as CodigoCliente, Clientes.Comentarios  as Codigo,Clientes.Nombre,Clientes.CI,Clientes.Direccion as Empresa,ISNULL(Compl_Cantidad,0) as Completo_Cantidad ,ISNULL(Compl_Bs,0) as Completo_Bs , " &
                                               " ISNULL(SimpleCon_Cantidad,0)as SimpleCon_Cantidad ,ISNULL(SimpleCon_Bs,0) as SimpleCon_Bs,ISNULL(SimpleSin_Cantidad,0) as SimpleSin_Cant ,ISNULL(SimpleSin_Bs,0) as SimpleSin_Bs," &
                                               " ISNULL(Ensalada_Cantidad,0) Ensalada_Cantidad ,ISNULL(Ensalada_Bs,0) as Ensalada_Bs,ISNULL(Sopa_Cantidad,0) as Sopa_Cantidad ," &
                                               " ISNULL(Sopa_Bs,0) as Sopa_Bs, ISNULL(Snack,0)  - ISNULL(Compl_Bs,0) - ISNULL(SimpleCon_Bs,0) - ISNULL(SimpleSin_Bs,0) - ISNULL(Ensalada_Bs,0)  - ISNULL(Sopa_Bs,0)  as Snack, ISNULL(Snack,0) as Total " &
                                                "       from clientes   " &
                           " Left Join   ( select sum(Cantidad) as Compl_Cantidad, Sum(Debe) as Compl_Bs, Visitas.ClienteID as ClienteID from DetalleCuenta" &
                                         " left join productos on DetalleCuenta .ProductoID =Productos.ID left join visitas on Visitas.ID =DetalleCuenta.VisitaID" &
                                         " where DetalleCuenta.Debe >0 and Cerrada=0 and Productos.Nombre like '%Bandeja completa%' " &
                                          " and DetalleCuenta.Hora between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & " group by Visitas.ClienteID) as completa on Clientes.ID =completa .ClienteID " &
                         "        Left Join    ( select sum(Cantidad) as SimpleCon_Cantidad, Sum(Debe) as SimpleCon_Bs, Visitas.ClienteID as ClienteID from DetalleCuenta" &
                                       " left join productos on DetalleCuenta .ProductoID =Productos.ID left join visitas on Visitas.ID =DetalleCuenta.VisitaID" &
                                       " where DetalleCuenta.Debe >0 and Cerrada=0 and Productos.Nombre like '%simple CON%' " &
                                        " and DetalleCuenta.Hora between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & "group by Visitas.ClienteID) as SimpleCon on Clientes.ID =SimpleCon .ClienteID " &
                       "       Left Join   ( select sum(Cantidad) as SimpleSin_Cantidad, Sum(Debe) as SimpleSin_Bs, Visitas.ClienteID as ClienteID from DetalleCuenta" &
                                       " left join productos on DetalleCuenta .ProductoID =Productos.ID left join visitas on Visitas.ID =DetalleCuenta.VisitaID" &
                                       " where DetalleCuenta.Debe >0 and Cerrada=0 and Productos.Nombre like '%simple SIN%'" &
                                        " and DetalleCuenta.Hora between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & "group by Visitas.ClienteID) as SimpleSin on Clientes.ID =SimpleSin.ClienteID " &
                        "        Left Join     ( select sum(Cantidad) as Ensalada_Cantidad, Sum(Debe) as Ensalada_Bs, Visitas.ClienteID as ClienteID " &
                                         " from DetalleCuenta left join productos on DetalleCuenta .ProductoID =Productos.ID left join visitas on Visitas.ID =DetalleCuenta.VisitaID" &
                                         " where DetalleCuenta.Debe >0 and Cerrada=0 and Productos.Nombre like '%ENSALADA DE VERD%'  " &
                                       " and DetalleCuenta.Hora between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & "group by Visitas.ClienteID) as Ensalada on Clientes.ID =Ensalada.ClienteID " &
                      "        Left Join    ( select sum(Cantidad) as Sopa_Cantidad, Sum(Debe) as Sopa_Bs, Visitas.ClienteID as ClienteID " &
                                         " from DetalleCuenta left join productos on DetalleCuenta .ProductoID =Productos.ID " &
                                         " left join visitas on Visitas.ID =DetalleCuenta.VisitaID " &
                                         " where DetalleCuenta.Debe >0 and Cerrada=0 and Productos.Nombre like '%SOPA%'  " &
                                      " and DetalleCuenta.Hora between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & " group by Visitas.ClienteID) as Sopa on Clientes.ID =Sopa.ClienteID " &
                     "        Left Join    ( select sum(Cantidad) as Refresco_Cantidad, Sum(Debe) as Refresco_Bs, Visitas.ClienteID as ClienteID " &
                                         " from DetalleCuenta left join productos on DetalleCuenta .ProductoID =Productos.ID " &
                                         " left join visitas on Visitas.ID =DetalleCuenta.VisitaID " &
                                         " where DetalleCuenta.Debe >0 and Cerrada=0 and Productos.Nombre like '%Refresco (Vaso)%' " &
                                     " and DetalleCuenta.Hora between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & " group by Visitas.ClienteID) as Refresco on Clientes.ID =Refresco.ClienteID " &
                    "        Left Join  (select  Sum(Debe) as Snack, Visitas.ClienteID as ClienteID " &
                                         " from DetalleCuenta left join productos on DetalleCuenta .ProductoID =Productos.ID " &
                                         " left join visitas on Visitas.ID =DetalleCuenta.VisitaID " &
                                         " where DetalleCuenta.Debe >0 and Cerrada=0 " &
                                      " and DetalleCuenta.Hora between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & "group by Visitas.ClienteID) as Snack on Clientes.ID =Snack.ClienteID " &
                       "where clientes.Activo = 1 and (ISNULL(Compl_Cantidad,0) + ISNULL(Compl_Bs,0) + ISNULL(SimpleCon_Cantidad,0) + ISNULL(SimpleCon_Bs,0) + ISNULL(SimpleSin_Cantidad,0) + " &
                        " ISNULL(SimpleSin_Bs,0) + ISNULL(Ensalada_Cantidad,0) + ISNULL(Ensalada_Bs,0) + ISNULL(Sopa_Cantidad,0) + ISNULL(Sopa_Bs,0) + ISNULL(Snack,0)  + ISNULL(Refresco_Bs,0)  ) > 0")

        'Aqui lleno grupo con datos de la tala 
        Dim A = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        ' Same filtering setup as on load, repeated before each rebind.
        Do While A.MoveNext()
            Dim columna As GridColumnDescriptor = A.Current
            columna.AllowFilter = True
        Loop
        ' Reuses the form caption as table name, matching the name the load handler used for its
        ' summary lookup.
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
    End Sub

    ''' <summary>
    ''' Runs for each cell as the grid draws it and sets display style only; the values in the bound
    ''' DataTable are not changed here.
    ''' </summary>
    Private Sub GridGroupingControl2_QueryCellStyleInfo(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        'SETEAR EL FORMATO DE LAS FECHAS AQUI *****IMPORTANTE
        If e.TableCellIdentity.TableCellType = CType(25, GridTableCellType) Or e.TableCellIdentity.TableCellType = CType(26, GridTableCellType) Then
            ' Cells of the two matched cell types become static text, so they are shown but not
            ' edited in place.
            e.Style.CellType = "Static"

            If e.TableCellIdentity.Column.MappingName = "Monto" Then
                ' "##.##" drops leading and trailing zeros, so 5.10 shows as 5,1 under the culture
                ' set on load.
                e.Style.Format = "##.##"
            End If
            ' The amount columns, including the derived Snack and Total, get a fixed two-decimal
            ' format.
            If e.TableCellIdentity.Column.MappingName = "Completo_Bs" _
            Or e.TableCellIdentity.Column.MappingName = "SimpleCon_Bs" _
            Or e.TableCellIdentity.Column.MappingName = "SimpleSin_Bs" _
            Or e.TableCellIdentity.Column.MappingName = "Ensalada_Bs" _
            Or e.TableCellIdentity.Column.MappingName = "Sopa_Bs" _
            Or e.TableCellIdentity.Column.MappingName = "Snack" _
            Or e.TableCellIdentity.Column.MappingName = "Total" Then
                ' "#0.#0" keeps at least one integer digit and always two decimals, rounded, with
                ' the comma separator set on load, so 12.5 shows as 12,50 and 3.456 as 3,46.
                e.Style.Format = "#0.#0"
            End If
            If e.TableCellIdentity.Column.MappingName = "Fecha" Then
                ' Date cells in a Fecha column show day/month/year, matching the short date
                ' pattern set on load.
                e.Style.Format = "dd/MM/yyyy"
            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens the books report with this form's range copied into its pickers, so both reports cover
    ''' the same dates. Show opens it modeless, so this form stays usable.
    ''' </summary>
    Private Sub butExcelContables_Click(sender As System.Object, e As System.EventArgs)
        Dim frm As New frmReporteLibros
        frm.dtpDesdeDate.Value = Me.dtpDesdeDate.Value
        frm.dtpHastaDate.Value = Me.dtpHastaDate.Value
        frm.Show()
    End Sub

    ''' <summary>
    ''' Quotes one field for delimited text: a value containing the separator is wrapped in the
    ''' group character, with any group characters inside doubled first. For example, value a;b"c
    ''' with group " and separator ; becomes "a;b""c". Values without the separator come back
    ''' unchanged, even if they contain the group character. A Nothing value throws a
    ''' NullReferenceException on the first Contains call.
    ''' </summary>
    Public Function wrapValue(ByVal value As String, ByVal group As String, ByVal separator As String) As String
        If value.Contains(separator) Then
            If value.Contains(group) Then
                ' Doubling must happen before wrapping, otherwise the wrapping characters
                ' themselves would be doubled too.
                value = value.Replace(group, group & group)
            End If
            value = group + value + group
        End If
        Return value
    End Function

    Private Sub GridGroupingControl2_TableControlCellDoubleClick(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableControlCellClickEventArgs) Handles GridGroupingControl2.TableControlCellDoubleClick

    End Sub

End Class
