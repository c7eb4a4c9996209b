' Shows product sales history from the database as a Syncfusion chart or grid, by day, week or
' month, and can add forecast estimates. Load sets a default 30-day range and fills the type and
' product combos, and changing the type refills the product combo. Button1_Click builds one SQL
' query for the chosen period and database mode, runs it through BD.ConsultaVer, and then either
' binds the result to the grid or turns it into chart series, one per product. Two check boxes
' switch between single-product and per-category reports and between chart and grid; the grid can
' be exported to Excel. The forecasting button appears only when forecast.py is found and opens a
' separate form.
Imports ControlConsumoLib
Imports Syncfusion.GridHelperClasses
Imports Syncfusion.DataSource
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.Windows.Forms.Chart
Imports Syncfusion.Grouping
Imports System.Drawing
Imports Syncfusion.Drawing
Imports System.IO
Imports Syncfusion.XlsIO
Imports Syncfusion.GroupingGridExcelConverter
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Configuration
Imports ConfigRennelor

Public Class frmReporteGraficos


    ''' <summary>
    ''' Product controller shared by Load and the type-change handler. SetTipoProductoID is called
    ''' on it before each refill of the product combo, so it always holds the type filter last
    ''' chosen by the user (0 for all).
    ''' </summary>
    Private ReadOnly ctlPro As New ctlProductos
    Private filter As GridOffice2007Filter
    Dim _mesero As String = ""
    Dim _obs As String = ""
    Dim _montoIni As Double = 0
    Dim _montoFin As Double = 0
    Dim charthelp As New GroupingChartHelper


    ''' <summary>
    ''' For header and covered cells only, sets the cell type to "Static" and gives the five money
    ''' columns (Costo, Precio Unit, Utilidad, Pagado, Debe) the "#0.#0" format. Data cells are not
    ''' touched by this method.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs)

        If e.TableCellIdentity.TableCellType = GridTableCellType.Header OrElse e.TableCellIdentity.TableCellType = GridTableCellType.CoveredCell Then
            e.Style.CellType = "Static"
            ' Columns are matched by their exact MappingName string, so a column whose name
            ' differs in any character keeps its default format.
            If e.TableCellIdentity.Column.MappingName = "Costo" Or e.TableCellIdentity.Column.MappingName = "Precio Unit" Or e.TableCellIdentity.Column.MappingName = "Utilidad" Or e.TableCellIdentity.Column.MappingName = "Pagado" Or e.TableCellIdentity.Column.MappingName = "Debe" Then
                e.Style.Format = "#0.#0"
            End If

        End If

    End Sub

    ''' <summary>
    ''' Prepares the form before first use: sets the default date range, selects the daily period,
    ''' fills both combos and decides whether forecasting is offered. Nothing is queried for the
    ''' report itself until Button1 is clicked.
    ''' </summary>
    Private Sub frmReporteProductosInventarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        filter = New GridOffice2007Filter

        Me.BackColor = PropiedadesGenerales.ColorFondo

        Try

            ' The end date depends on the shift close hour. With _horaCierreTurno = 6, at 03:00
            ' the range ends today; at 10:00 it ends tomorrow. In both cases the start is 30 days
            ' back. The pickers give only the date part; the time comes from dtpDesdeTime and
            ' dtpHastaTime when the queries are built.
            If Now.Hour < VariableGeneral._horaCierreTurno Then
                dtpHastaDate.Value = Now
                dtpDesdeDate.Value = Now.AddDays(-30)
            Else
                dtpDesdeDate.Value = Now.AddDays(-30)
                dtpHastaDate.Value = Now.AddDays(1)
            End If

            ' Button1_Click and the axis setup compare this text against the literal strings
            ' "Diario", "Semanal" and "Mensual". Any other text matches no query branch and leaves
            ' dtDatos empty.
            cboPeriodo.Text = "Diario"


            PropiedadesGenerales.RellenarComboBox(cboTipoProducto, ctlPro.devolverTiposProductosQtenganProductos(0, "", 0), True, "Todos")

            ' The initial product list is unfiltered. It is replaced whenever a type is chosen.
            PropiedadesGenerales.RellenarComboBox(Me.cboProductoID, ctlPro.ToReturnProductosActivos(), False, "")

            ' The relative path is resolved against the process's current directory, so the
            ' button's visibility depends on where the program was started from.
            If File.Exists("forecast.py") Then
                butForeCasting.Visible = True
            Else
                butForeCasting.Visible = False
            End If

        Catch ex As Exception
            ' Any failure while loading the combos is only shown in a message box; the form still
            ' opens with whatever was filled before the error.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the product combo consistent with the chosen type: a positive type ID lists only
    ''' products enabled for that type, and anything else lists all active products.
    ''' </summary>
    Private Sub cboTipoProducto_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTipoProducto.SelectedValueChanged
        ' While a combo is being bound, SelectedValue can briefly be the whole DataRowView instead
        ' of the ID. These early exits ignore that state and the empty state.
        If TypeOf cboTipoProducto.SelectedValue Is DataRowView Then Exit Sub
        If cboTipoProducto.SelectedValue Is Nothing Then Exit Sub

        ' Errors during the refill are swallowed, which leaves the product combo as it was.
        Try
            If cboTipoProducto.SelectedValue > 0 Then
                ctlPro.SetTipoProductoID(cboTipoProducto.SelectedValue)
                PropiedadesGenerales.RellenarComboBox(Me.cboProductoID, ctlPro.ToReturnProductosHabilitadosByTipo(cboTipoProducto.SelectedValue), False, "")
            Else
                ctlPro.SetTipoProductoID(0)
                PropiedadesGenerales.RellenarComboBox(Me.cboProductoID, ctlPro.ToReturnProductosActivos(), False, "")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form. This method has no Handles clause.
    ''' </summary>
    Private Sub menuItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the report. It picks one query by mode (single product or category), period and
    ''' database flavour, optionally loads forecast rows, then fills either the grid or the chart.
    ''' Each click starts from fresh tables and clears earlier chart series.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The same name selects the value column read from each row when plotting and becomes the
        ' Y-axis title. It must match a column alias in the queries: Cantidad or Efectivo.
        Dim columnaValor As String = "Cantidad"
        If rbMontos.Checked Then columnaValor = "Efectivo"

        Dim dtDatos As New DataTable
        ' This table stays empty unless a branch below fills it. Later, Rows.Count > 0 on it is
        ' the only test that switches on the forecast-aware grid join, the forecast series and the
        ' picker-based axis range.
        Dim dtDatosForecast As New DataTable

        ' Single-product mode: every query here filters on cboProductoID.SelectedValue. Forecast
        ' rows are loaded only in this mode.
        If chbPorCategorias.Checked = False Then
            If cboPeriodo.Text = "Mensual" Then
                ' gMODO_ACCESS = 1 selects Access SQL, with quoted interval names such as "d" and
                ' "ww". The other branch uses T-SQL forms such as day and ww without quotes.
                If ConfigRennelor.configuration.gMODO_ACCESS = 1 Then
                    ' Each sale's diaKey is moved back by its day number to the last day of the
                    ' previous month, then forward 15 days. A diaKey on day 20 goes back 20 days
                    ' and then forward 15, landing on day 15 of its own month. Grouping by this
                    ' value turns each month into one row stamped on its 15th.
                    dtDatos = BD.ConsultaVer("select TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, " & _
                                             " DATEADD(""d"", 15,DATEADD(""d"", DAY(diaKey  )*-1,   diaKey))  as Fecha , " & _
                    "round(sum(DetalleCuenta.Cantidad),2) as Cantidad  , round(sum(Pago+Debe),2) as Efectivo   " & _
                    "from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID " & _
                    " where   DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & " and   " & _
                    "(DetalleCuenta.Hora between " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & _
                     "and Productos.ID= " & cboProductoID.SelectedValue & _
                     " group by TiposProductos.Descripcion,Productos.Nombre, DATEADD(""d"", 15,DATEADD(""d"", DAY(diaKey  )*-1,   diaKey)) " & _
                     " order by TiposProductos.Descripcion,Productos.Nombre, DATEADD(""d"", 15,DATEADD(""d"", DAY(diaKey  )*-1,   diaKey))  ")
                Else
                    ' Same monthly grouping in T-SQL. Only rows with Borrada equal to
                    ' armarBolean(0) count. The range is built from the date pickers plus the
                    ' separate time pickers, wrapped in CaracterFecha on both ends.
                    dtDatos = BD.ConsultaVer("select TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, " & _
                                             "   DATEADD(day, 15,DATEADD(day, DAY(diaKey)*-1,   diaKey))   as Fecha , " & _
                    "round(sum(DetalleCuenta.Cantidad),2) as Cantidad  , round(sum(Pago+Debe),2) as Efectivo   " & _
                    "from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID " & _
                    " where   DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & " and   " & _
                    "(DetalleCuenta.Hora between " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & _
                     "and Productos.ID= " & cboProductoID.SelectedValue & _
                     " group by TiposProductos.Descripcion,Productos.Nombre, DATEADD(day, 15,DATEADD(day, DAY(diaKey)*-1,   diaKey)) " & _
                     " order by  TiposProductos.Descripcion,Productos.Nombre, DATEADD(day, 15,DATEADD(day, DAY(diaKey)*-1,   diaKey))  ")
                    ' Forecast rows use the same day-15 month key as the sales rows, which the
                    ' grid join needs when it matches them on Producto and Fecha. Estimates are
                    ' summed and rounded to whole units.
                    dtDatosForecast = BD.ConsultaVer("select ProductoId, Productos.Nombre as Producto,  " & _
                     "DATEADD(day, 15,DATEADD(day, DAY(Fecha)*-1, Fecha)) as Fecha,round(sum(Estimado),0) as Estimado from Forecast " & _
                     "INNER JOIN Productos ON Forecast.ProductoID = Productos.ID where(Fecha between " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & _
                    "and ProductoID= " & cboProductoID.SelectedValue & _
                    " group by ProductoId,Productos.Nombre, DATEADD(day, 15,DATEADD(day, DAY(Fecha)*-1,Fecha))" & _
                    " order by ProductoId, DATEADD(day, 15,DATEADD(day, DAY(Fecha)*-1,Fecha))")
                End If
            ElseIf cboPeriodo.Text = "Semanal" Then
                If ConfigRennelor.configuration.gMODO_ACCESS = 1 Then
                    ' Weekly rows carry no Fecha column. They return the week number as FechaMes
                    ' and the year as FechaAnho, ordered by year then week, so the chart loop
                    ' receives points in time order.
                    dtDatos = BD.ConsultaVer("select TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, " & _
                                             " DatePart(""ww"",diaKey) as FechaMes, YEAR(diaKey) as FechaAnho, " & _
                                          "round(sum(DetalleCuenta.Cantidad),2) as Cantidad  , round(sum(Pago+Debe),2) as Efectivo   " & _
                                          "from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID " & _
                                          " where   DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & " and   " & _
                                          "(DetalleCuenta.Hora between " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & _
                                          "and Productos.ID= " & cboProductoID.SelectedValue & _
                                          " group by TiposProductos.Descripcion,Productos.Nombre,  DatePart(""ww"",diaKey) , YEAR(diaKey) " & _
                                          " order by TiposProductos.Descripcion,Productos.Nombre,YEAR(diaKey),DatePart(""ww"",diaKey)")
                Else
                    dtDatos = BD.ConsultaVer("select TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, " & _
                                             "datepart(ww, diaKey)  as FechaMes, YEAR(diaKey) as FechaAnho , " & _
                                          "round(sum(DetalleCuenta.Cantidad),2) as Cantidad  , round(sum(Pago+Debe),2) as Efectivo   " & _
                                          "from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID " & _
                                          " where   DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & " and   " & _
                                          "(DetalleCuenta.Hora between " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & _
                                          "and Productos.ID= " & cboProductoID.SelectedValue & _
                                          " group by TiposProductos.Descripcion,Productos.Nombre, datepart(ww, diaKey) , YEAR(diaKey)  " & _
                                          " order by TiposProductos.Descripcion,Productos.Nombre, YEAR(diaKey),datepart(ww, diaKey)")
                    ' Weekly forecast rows use the same FechaMes and FechaAnho pair as the weekly
                    ' sales rows. The chart loop converts this pair to a date in the same way for
                    ' both.
                    dtDatosForecast = BD.ConsultaVer("select ProductoId,Productos.Nombre as Producto, datepart(ww, Fecha)  as FechaMes, YEAR(Fecha) as FechaAnho, " & _
                                          "round(sum(Estimado),0) as Estimado from Forecast " & _
                                          "INNER JOIN Productos ON Forecast.ProductoID = Productos.ID where(Fecha between " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & _
                    "and ProductoID= " & cboProductoID.SelectedValue & _
                    " group by ProductoId,Productos.Nombre, datepart(ww, Fecha) , YEAR(Fecha) " & _
                    " order by ProductoId, YEAR(Fecha),datepart(ww, Fecha) ")
                End If
            ElseIf cboPeriodo.Text = "Diario" Then
                ' Daily rows are grouped on diaKey as stored. This query has no Access-specific
                ' variant.
                dtDatos = BD.ConsultaVer("select TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, " & _
                                         " diaKey as Fecha, " & _
                                          "round(sum(DetalleCuenta.Cantidad),2) as Cantidad  , round(sum(Pago+Debe),2) as Efectivo   " & _
                                          "from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID " & _
                                          " where   DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & " and   " & _
                                          "(DetalleCuenta.Hora between " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & _
                                          "and Productos.ID= " & cboProductoID.SelectedValue & _
                                          " group by TiposProductos.Descripcion,Productos.Nombre, diaKey  " & _
                                          " order by TiposProductos.Descripcion,Productos.Nombre,diaKey  ")
                ' Each forecast day is moved forward by _horaCierreTurno hours. With a value of 6,
                ' a forecast for a day becomes that day at 06:00. Because the grid join needs
                ' equal Fecha values, a forecast row pairs with a sales row only when their times
                ' line up this way.
                dtDatosForecast = BD.ConsultaVer("select ProductoId,Productos.Nombre as Producto, " & _
                                          "DATEADD(HOUR, " & VariableGeneral._horaCierreTurno & ", CAST(Fecha AS datetime)) as Fecha, round(sum(Estimado),0) as Estimado from Forecast " & _
                                          "INNER JOIN Productos ON Forecast.ProductoID = Productos.ID where(Fecha between " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & _
                "and ProductoID= " & cboProductoID.SelectedValue & _
                " group by ProductoId,Productos.Nombre,Fecha " & _
                " order by ProductoId,Fecha ")
            End If
        Else

            ' Category mode has no product filter. queryCombo adds an optional type condition to
            ' the WHERE clause.
            Dim queryCombo As String = ""
            If cboTipoProducto.SelectedValue = 0 Then
            Else
                queryCombo = " and Productos.TipoProductoID= " & cboTipoProducto.SelectedValue
            End If

            ' Category queries use the same period keys as single-product mode but never fill
            ' dtDatosForecast. Because of this, the grid and chart in this mode show sales only.
            If cboPeriodo.Text = "Mensual" Then
                If ConfigRennelor.configuration.gMODO_ACCESS = 1 Then
                    dtDatos = BD.ConsultaVer("select TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, " & _
                                                                " DATEADD(""d"", 15,DATEADD(""d"", DAY(diaKey  )*-1,   diaKey))  as Fecha , " & _
                           "round(sum(DetalleCuenta.Cantidad),2) as Cantidad  , round(sum(Pago+Debe),2) as Efectivo   " & _
                           "from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID " & _
                           " where   DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & " and   " & _
                           "(DetalleCuenta.Hora between " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ") " & queryCombo & _
                                " group by TiposProductos.Descripcion,Productos.Nombre, DATEADD(""d"", 15,DATEADD(""d"", DAY(diaKey  )*-1,   diaKey))  order by TiposProductos.Descripcion,Productos.Nombre, DATEADD(""d"", 15,DATEADD(""d"", DAY(diaKey  )*-1,   diaKey))  ")
                Else
                    dtDatos = BD.ConsultaVer("select TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, " & _
                                                                "   DATEADD(day, 15,DATEADD(day, DAY(diaKey)*-1,   diaKey))   as Fecha , " & _
                           "round(sum(DetalleCuenta.Cantidad),2) as Cantidad  , round(sum(Pago+Debe),2) as Efectivo   " & _
                           "from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID " & _
                           " where   DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & " and   " & _
                           "(DetalleCuenta.Hora between " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & queryCombo & _
                                " group by TiposProductos.Descripcion,Productos.Nombre, DATEADD(day, 15,DATEADD(day, DAY(diaKey)*-1,   diaKey))  order by  TiposProductos.Descripcion,Productos.Nombre, DATEADD(day, 15,DATEADD(day, DAY(diaKey)*-1,   diaKey))  ")
                End If
            ElseIf cboPeriodo.Text = "Semanal" Then
                If ConfigRennelor.configuration.gMODO_ACCESS = 1 Then
                    dtDatos = BD.ConsultaVer("select TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, " & _
                                                                " DatePart(""ww"",diaKey) as FechaMes, YEAR(diaKey) as FechaAnho, round(sum(DetalleCuenta.Cantidad),2) as Cantidad  , round(sum(Pago+Debe),2) as Efectivo   " & _
                           "from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID " & _
                           " where   DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & " and   " & _
                           "(DetalleCuenta.Hora between " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & queryCombo & _
                           " group by TiposProductos.Descripcion,Productos.Nombre,  DatePart(""ww"",diaKey) , YEAR(diaKey) " & _
                           " order by TiposProductos.Descripcion,Productos.Nombre,YEAR(diaKey),DatePart(""ww"",diaKey)")
                Else
                    dtDatos = BD.ConsultaVer("select TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, " & _
                                                                "datepart(ww, diaKey)  as FechaMes, YEAR(diaKey) as FechaAnho , round(sum(DetalleCuenta.Cantidad),2) as Cantidad  , round(sum(Pago+Debe),2) as Efectivo   " & _
                           "from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID " & _
                           " where   DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & " and   " & _
                           "(DetalleCuenta.Hora between " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & queryCombo & _
                           " group by TiposProductos.Descripcion,Productos.Nombre, datepart(ww, diaKey) , YEAR(diaKey)  " & _
                           " order by  TiposProductos.Descripcion,Productos.Nombre,YEAR(diaKey),datepart(ww, diaKey)")
                End If
            ElseIf cboPeriodo.Text = "Diario" Then
                dtDatos = BD.ConsultaVer(" select TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, " & _
                                                                " diaKey as Fecha, round(sum(DetalleCuenta.Cantidad),2) as Cantidad  , round(sum(Pago+Debe),2) as Efectivo   " & _
                        "from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID " & _
                        " where   DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & " and   " & _
                        "(DetalleCuenta.Hora between " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & ")  " & queryCombo & _
                        " group by TiposProductos.Descripcion,Productos.Nombre, diaKey   order by TiposProductos.Descripcion,Productos.Nombre, diaKey  ")

            End If
        End If


        ' Removes the series of the previous click, so each run redraws only the current result.
        Me.ChartControl1.Series.Clear()
        Me.ChartControl1.Series(0).ResetSeriesModel()

        ' Names the result table after the form's caption text.
        dtDatos.TableName = Text

        ' Grid and chart are alternatives: when the grid is requested, no chart series are built
        ' on this click.
        If chbMostrarGrilla.Checked Then


            ' With forecast rows present, the grid shows a combined table of sales and estimates.
            ' Without them, it shows the query result unchanged.
            If dtDatosForecast.Rows.Count > 0 Then


                ' Left outer join of sales to forecast. The Key fields make the anonymous keys
                ' compare by Producto and Fecha values. Each sales row appears once per matching
                ' forecast row, with Estimado 0.0 when none matches.
                Dim query = From row1 In dtDatos _
                            Group Join row2 In dtDatosForecast _
                            On New With {Key .Producto = row1("Producto"), Key .Fecha = row1("Fecha")} Equals New With {Key .Producto = row2("Producto"), Key .Fecha = row2("Fecha")} _
                            Into Group _
                            From row2 In Group.DefaultIfEmpty _
                            Select Categoria = row1("Categoria"), Producto = row1("Producto"), Fecha = row1("Fecha"), Cantidad = row1("Cantidad"), Efectivo = row1("Efectivo"), Estimado = If(row2 Is Nothing, 0.0, row2("Estimado"))

                ' Keeps only forecast periods with no sales row. These get an empty Categoria and
                ' zero Cantidad and Efectivo, so together with the first query every period from
                ' either table is listed.
                Dim query2 = From row2 In dtDatosForecast _
                             Group Join row1 In dtDatos _
                             On New With {Key .Producto = row2("Producto"), Key .Fecha = row2("Fecha")} Equals New With {Key .Producto = row1("Producto"), Key .Fecha = row1("Fecha")} _
                             Into Group _
                             From row1 In Group.DefaultIfEmpty _
                             Where row1 Is Nothing _
                             Select Categoria = "", Producto = row2("Producto"), Fecha = row2("Fecha"), Cantidad = 0, Efectivo = 0.0, Estimado = row2("Estimado")

                ' Cantidad and Estimado are typed Integer, so values placed there are converted to
                ' whole numbers. Fecha is typed Date.
                Dim dttemporal As New DataTable

                dttemporal.Columns.Add("Categoria", GetType(String))
                dttemporal.Columns.Add("Producto", GetType(String))
                dttemporal.Columns.Add("Fecha", GetType(Date))
                dttemporal.Columns.Add("Cantidad", GetType(Integer))
                dttemporal.Columns.Add("Estimado", GetType(Integer))
                dttemporal.Columns.Add("Efectivo", GetType(Double))

                ' This has the same schema as dttemporal, so Merge can line up the columns by
                ' name.
                Dim dttemporal2 As New DataTable

                dttemporal2.Columns.Add("Categoria", GetType(String))
                dttemporal2.Columns.Add("Producto", GetType(String))
                dttemporal2.Columns.Add("Fecha", GetType(Date))
                dttemporal2.Columns.Add("Cantidad", GetType(Integer))
                dttemporal2.Columns.Add("Estimado", GetType(Integer))
                dttemporal2.Columns.Add("Efectivo", GetType(Double))

                ' Rows.Add fills columns by position. The five values go into Categoria, Producto,
                ' Fecha, Cantidad and Estimado, and the sixth column, Efectivo, receives no value
                ' in either loop.
                For Each coo In query
                    dttemporal.Rows.Add(coo.Categoria, coo.Producto, coo.Fecha, coo.Cantidad, coo.Estimado)
                Next
                For Each coo In query2
                    dttemporal2.Rows.Add(coo.Categoria, coo.Producto, coo.Fecha, coo.Cantidad, coo.Estimado)
                Next


                ' With no primary key defined, Merge appends the forecast-only rows after all the
                ' sales rows instead of interleaving them by date.
                dttemporal.Merge(dttemporal2)

                ' Clearing the source first makes the grid drop the old schema before binding a
                ' table whose columns may differ.
                Me.gridGroupingControl1.DataSource = Nothing

                Me.gridGroupingControl1.DataSource = dttemporal

            Else
                ' Without forecast rows, the raw query table is bound, so its columns follow the
                ' period: Fecha for daily and monthly, FechaMes and FechaAnho for weekly.
                Me.gridGroupingControl1.DataSource = Nothing

                Me.gridGroupingControl1.DataSource = dtDatos

            End If

            ' Runs after binding, so the column filters apply to the columns of the new data
            ' source.
            For Each col As GridColumnDescriptor In Me.gridGroupingControl1.TableDescriptor.Columns
                col.AllowFilter = True
            Next

        Else
            ' prodAnt holds the product whose series is being filled. serieActual starts as a
            ' fresh series, so it is never Nothing in the rest of this method.
            Dim prodAnt As String = ""
            Dim serieActual As New Syncfusion.Windows.Forms.Chart.ChartSeries
            Dim fehas As Date
            Dim fechamaxima As Date
            Dim fechaFinal As Date
            ' Relies on the ORDER BY in every query keeping each product's rows together. Whenever
            ' Producto differs from the previous row, the finished series is added to the chart
            ' and a new one begins.
            For i As Int32 = 0 To dtDatos.Rows.Count - 1
                If dtDatos.Rows(i).Item("Producto") <> prodAnt Then
                    ' At the first row there is no finished series yet, so nothing is added.
                    If i > 0 Then
                        ' Single-product series keep the default series type and get a circle text
                        ' shape with a thin solid border.
                        If chbPorCategorias.Checked = False Then


                            Dim customshapeinfo As ChartCustomShapeInfo
                            customshapeinfo = New ChartCustomShapeInfo

                            Dim ChartLineInfo1 As Syncfusion.Windows.Forms.Chart.ChartLineInfo = New Syncfusion.Windows.Forms.Chart.ChartLineInfo

                            ChartLineInfo1.Alignment = Drawing2D.PenAlignment.Center
                            ChartLineInfo1.Color = SystemColors.ControlText
                            ChartLineInfo1.DashPattern = Nothing
                            ChartLineInfo1.DashStyle = Drawing2D.DashStyle.Solid
                            ChartLineInfo1.Width = 1


                            customshapeinfo.Border = ChartLineInfo1
                            customshapeinfo.Color = System.Drawing.SystemColors.HighlightText
                            customshapeinfo.Type = Syncfusion.Windows.Forms.Chart.ChartCustomShape.Circle
                            serieActual.Style.TextShape = customshapeinfo

                            Me.ChartControl1.Series.Add(serieActual)
                        Else
                            ' In category mode, each product becomes a column series. Stacked
                            ' columns are used when chbStacking is checked.
                            If chbStacking.Checked = True Then
                                serieActual.Type = Syncfusion.Windows.Forms.Chart.ChartSeriesType.StackingColumn
                            Else
                                serieActual.Type = ChartSeriesType.Column
                            End If
                            Me.ChartControl1.Series.Add(serieActual)
                        End If

                    End If
                    ' The series is named after the product. Its points are added by the period
                    ' branch below.
                    prodAnt = dtDatos.Rows(i).Item("Producto")
                    serieActual = New Syncfusion.Windows.Forms.Chart.ChartSeries(prodAnt)

                    ' Value labels are shown only when chbMostrarTotales is checked, and no shape
                    ' is drawn behind them.
                    serieActual.Style.DisplayText = chbMostrarTotales.Checked
                    serieActual.Style.DrawTextShape = False
                    serieActual.Style.TextOrientation = ChartTextOrientation.Smart
                End If

                ' Turns the week pair into a date: the start of FechaAnho plus FechaMes × 7 − 3
                ' days. Week 1 falls 4 days after the year start; week 10 falls 67 days after it.
                If cboPeriodo.Text = "Semanal" Then
                    fehas = New Date(dtDatos.Rows(i).Item("FechaAnho"), 1, 1)
                    fehas = fehas.AddDays((dtDatos.Rows(i).Item("FechaMes") * 7) - 3)
                    If i = 0 Then fechamaxima = fehas
                    If i = dtDatos.Rows.Count - 1 Then fechaFinal = fehas
                    serieActual.Points.Add(fehas, dtDatos.Rows(i).Item(columnaValor))
                Else
                    ' Daily and monthly rows plot their Fecha directly against the chosen value
                    ' column.
                    serieActual.Points.Add(dtDatos.Rows(i).Item("Fecha"), dtDatos.Rows(i).Item(columnaValor))
                End If


            Next

            ' Forecast values form one extra column series named "Forecasting". It covers all
            ' forecast rows, which come from the single selected product.
            If dtDatosForecast.Rows.Count > 0 Then
                Dim serieForecasting As New Syncfusion.Windows.Forms.Chart.ChartSeries
                serieForecasting.Type = Syncfusion.Windows.Forms.Chart.ChartSeriesType.Column
                serieForecasting.Name = "Forecasting"

                Dim customshapeinfo As ChartCustomShapeInfo
                customshapeinfo = New ChartCustomShapeInfo

                Dim ChartLineInfo1 As Syncfusion.Windows.Forms.Chart.ChartLineInfo = New Syncfusion.Windows.Forms.Chart.ChartLineInfo

                ChartLineInfo1.Alignment = Drawing2D.PenAlignment.Center
                ChartLineInfo1.Color = SystemColors.ControlText
                ChartLineInfo1.DashPattern = Nothing
                ChartLineInfo1.DashStyle = Drawing2D.DashStyle.Solid
                ChartLineInfo1.Width = 1


                customshapeinfo.Border = ChartLineInfo1
                customshapeinfo.Color = System.Drawing.SystemColors.HighlightText
                customshapeinfo.Type = Syncfusion.Windows.Forms.Chart.ChartCustomShape.Circle
                serieForecasting.Style.TextShape = customshapeinfo
                ' The week conversion matches the one used for the sales series, so sales and
                ' forecast points for the same week fall on the same date.
                For i As Int32 = 0 To dtDatosForecast.Rows.Count - 1
                    If cboPeriodo.Text = "Semanal" Then
                        fehas = New Date(dtDatosForecast.Rows(i).Item("FechaAnho"), 1, 1)
                        fehas = fehas.AddDays((dtDatosForecast.Rows(i).Item("FechaMes") * 7) - 3)
                        If i = 0 Then fechamaxima = fehas
                        If i = dtDatos.Rows.Count - 1 Then fechaFinal = fehas
                        serieForecasting.Points.Add(fehas, dtDatosForecast.Rows(i).Item("Estimado"))
                    Else
                        serieForecasting.Points.Add(dtDatosForecast.Rows(i).Item("Fecha"), dtDatosForecast.Rows(i).Item("Estimado"))

                    End If
                Next
                ' The forecast series follows the same show-totals setting as the product series.
                serieForecasting.Style.DisplayText = chbMostrarTotales.Checked
                ChartControl1.Series.Add(serieForecasting)

            End If

            ' The loop only adds a series when the product changes, so the last product's series
            ' is added here. It uses the same style rules per mode as inside the loop.
            If chbPorCategorias.Checked = False Then

                Dim customshapeinfo As ChartCustomShapeInfo
                customshapeinfo = New ChartCustomShapeInfo

                Dim ChartLineInfo1 As Syncfusion.Windows.Forms.Chart.ChartLineInfo = New Syncfusion.Windows.Forms.Chart.ChartLineInfo

                ChartLineInfo1.Alignment = Drawing2D.PenAlignment.Center
                ChartLineInfo1.Color = SystemColors.ControlText
                ChartLineInfo1.DashPattern = Nothing
                ChartLineInfo1.DashStyle = Drawing2D.DashStyle.Solid
                ChartLineInfo1.Width = 1


                customshapeinfo.Border = ChartLineInfo1
                customshapeinfo.Color = System.Drawing.SystemColors.HighlightText
                customshapeinfo.Type = Syncfusion.Windows.Forms.Chart.ChartCustomShape.Circle
                If serieActual IsNot Nothing Then
                    serieActual.Style.TextShape = customshapeinfo
                    Me.ChartControl1.Series.Add(serieActual)
                End If
            Else
                If serieActual IsNot Nothing Then
                    If chbStacking.Checked = True Then
                        serieActual.Type = Syncfusion.Windows.Forms.Chart.ChartSeriesType.StackingColumn
                    Else
                        serieActual.Type = ChartSeriesType.Column
                    End If
                    Me.ChartControl1.Series.Add(serieActual)
                End If
            End If

            ' Sets a fixed custom palette of eight colors for the chart's series.
            ChartControl1.CustomPalette = New System.Drawing.Color() {System.Drawing.Color.FromArgb(Fix(CShort(17)), Fix(CShort(158)), Fix(CShort(218))), System.Drawing.Color.FromArgb(Fix(CShort(222)), Fix(CShort(62)), Fix(CShort(108))), System.Drawing.Color.FromArgb(Fix(CShort(252)), Fix(CShort(218)), Fix(CShort(33))), System.Drawing.Color.Cyan, System.Drawing.Color.BlueViolet, System.Drawing.Color.Brown, System.Drawing.Color.Chocolate, System.Drawing.Color.RoyalBlue}
            ChartControl1.Palette = ChartColorPalette.Custom


            ' The Y-axis title repeats columnaValor, so it reads Cantidad or Efectivo depending on
            ' rbMontos.
            ChartControl1.PrimaryYAxis.Title = columnaValor
            ChartControl1.PrimaryYAxis.TitleColor = Color.DarkBlue
            ChartControl1.PrimaryYAxis.TitleFont = New Font("Segoe UI", 10, FontStyle.Bold)

            ChartControl1.PrimaryXAxis.Title = "Fecha"
            ChartControl1.PrimaryXAxis.TitleColor = Color.DarkBlue
            ChartControl1.PrimaryXAxis.TitleFont = New Font("Segoe UI", 10, FontStyle.Bold)

            ' Columns keep a fixed width regardless of how many points are on the axis.
            Me.ChartControl1.ColumnWidthMode = ChartColumnWidthMode.FixedWidthMode
            ' Monthly axis: labels use month-year format and rotate 90 degrees when they would
            ' overlap.
            If cboPeriodo.Text = "Mensual" Then
                Me.ChartControl1.PrimaryXAxis.IntervalType = ChartDateTimeIntervalType.Months
                Me.ChartControl1.PrimaryXAxis.ValueType = ChartValueType.DateTime
                Me.ChartControl1.PrimaryXAxis.LabelIntersectAction = Syncfusion.Windows.Forms.Chart.ChartLabelIntersectAction.Rotate90
                Me.ChartControl1.PrimaryXAxis.RangeType = ChartAxisRangeType.Set
                ' With sales only, the axis spans from the first to the last sales Fecha, taken
                ' from the first and last rows. When forecast rows exist or no sales came back,
                ' the picker dates are used instead, so forecast points outside the sales span
                ' stay in view.
                If dtDatos.Rows.Count > 0 And dtDatosForecast.Rows.Count = 0 Then
                    Me.ChartControl1.PrimaryXAxis.DateTimeRange = New ChartDateTimeRange(dtDatos.Rows(0).Item("Fecha"), dtDatos.Rows(dtDatos.Rows.Count - 1).Item("Fecha"), 1, ChartDateTimeIntervalType.Months)
                Else
                    Me.ChartControl1.PrimaryXAxis.DateTimeRange = New ChartDateTimeRange(dtpDesdeDate.Value, dtpHastaDate.Value, 1, ChartDateTimeIntervalType.Months)
                End If
                Me.ChartControl1.PrimaryXAxis.DateTimeInterval.Type = ChartDateTimeIntervalType.Months
                Me.ChartControl1.PrimaryXAxis.DateTimeFormat = "MM-yyyy"
            ElseIf cboPeriodo.Text = "Diario" Then
                Me.ChartControl1.PrimaryXAxis.IntervalType = ChartDateTimeIntervalType.Days
                Me.ChartControl1.PrimaryXAxis.ValueType = ChartValueType.DateTime
                Me.ChartControl1.PrimaryXAxis.LabelIntersectAction = Syncfusion.Windows.Forms.Chart.ChartLabelIntersectAction.Rotate90
                Me.ChartControl1.PrimaryXAxis.RangeType = ChartAxisRangeType.Set
                ' Daily axis uses the same choice of range. In the sales-only case the range is
                ' built with a Months interval; in the picker case it uses Days.
                If dtDatos.Rows.Count > 0 And dtDatosForecast.Rows.Count = 0 Then
                    Me.ChartControl1.PrimaryXAxis.DateTimeRange = New ChartDateTimeRange(dtDatos.Rows(0).Item("Fecha"), dtDatos.Rows(dtDatos.Rows.Count - 1).Item("Fecha"), 1, ChartDateTimeIntervalType.Months)
                Else
                    Me.ChartControl1.PrimaryXAxis.DateTimeRange = New ChartDateTimeRange(dtpDesdeDate.Value, dtpHastaDate.Value, 1, ChartDateTimeIntervalType.Days)
                End If
                Me.ChartControl1.PrimaryXAxis.DateTimeInterval.Type = ChartDateTimeIntervalType.Days
                Me.ChartControl1.PrimaryXAxis.DateTimeFormat = "dd-MMM"
            Else
                ' Weekly axis always spans the picker dates, in steps of 7 days.
                Me.ChartControl1.PrimaryXAxis.IntervalType = ChartDateTimeIntervalType.Days
                Me.ChartControl1.PrimaryXAxis.ValueType = ChartValueType.DateTime
                Me.ChartControl1.PrimaryXAxis.LabelIntersectAction = Syncfusion.Windows.Forms.Chart.ChartLabelIntersectAction.Rotate90
                Me.ChartControl1.PrimaryXAxis.RangeType = ChartAxisRangeType.Set
                Me.ChartControl1.PrimaryXAxis.DateTimeRange = New ChartDateTimeRange(dtpDesdeDate.Value, dtpHastaDate.Value, 7, ChartDateTimeIntervalType.Days)
                Me.ChartControl1.PrimaryXAxis.DateTimeInterval.Type = ChartDateTimeIntervalType.Days
                Me.ChartControl1.PrimaryXAxis.DateTimeFormat = "dd-MMM"
            End If
            ' Zoom starts at 1 on X, and zooming is enabled on both axes with no special mouse
            ' action.
            Me.ChartControl1.PrimaryXAxis.ZoomFactor = 1
            Me.ChartControl1.MouseAction = ChartMouseAction.None
            Me.ChartControl1.EnableXZooming = True
            Me.ChartControl1.EnableYZooming = True
            ChartControl1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Switches the report mode. Category mode hides the product picker and its label and shows the
    ''' stacking option; single-product mode reverses both.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbPorCategorias.CheckedChanged
        If chbPorCategorias.Checked Then
            cboProductoID.Visible = False
            Label3.Visible = False
            chbStacking.Visible = True
        Else
            cboProductoID.Visible = True
            Label3.Visible = True
            chbStacking.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The Excel button is shown only together with the grid, since the export reads the grid.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbMostrarGrilla.CheckedChanged
        gridGroupingControl1.Visible = chbMostrarGrilla.Checked
        butSaveasexcel.Visible = chbMostrarGrilla.Checked
    End Sub

    ''' <summary>
    ''' Exports the grid's current contents, with grouping and preview rows, to an .XLS file chosen
    ''' by the user. It then offers to open the file.
    ''' </summary>
    Private Sub butSaveasexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSaveasexcel.Click
        Dim dlg As New SaveFileDialog()
        dlg.Filter = "Files(*.XLS)|*.XLS"
        dlg.AddExtension = True
        dlg.DefaultExt = ".XLS"


        If dlg.ShowDialog() = DialogResult.OK Then
            ' CheckPathExists is the dialog's own option, and with it the dialog validates the
            ' folder before returning OK.
            If dlg.CheckPathExists Then
                Dim groupingconverter = New GroupingGridExcelConverterControl()

                ' Here we define export options applied in Grid to Excel conversion
                groupingconverter.ExportBorders = True
                ' Header and caption colors are applied to the exported sheet. They do not change
                ' the grid on screen.
                groupingconverter.HeaderBackColor = Color.DodgerBlue
                groupingconverter.CaptionBackColor = Color.LightSkyBlue

                ' Here we define export options for preview row export
                ' Changing default export settings of the previews
                groupingconverter.ExportPreviewRows = True
                ' The group and record plus-minus markers are also written to the sheet.
                groupingconverter.ExportGroupPlusMinus = True
                groupingconverter.ExportRecordPlusMinus = True


                ' Here exporting conditons for the preview rows are set.
                AddHandler groupingconverter.QueryExportPreviewRowInfo, New GroupingGridExcelConverterControl.GroupingGridExportPreviewRowQueryInfoEventHandler(AddressOf converter_QueryExportPreviewRowInfo)

                ' set the default converter options
                Dim converterOption As Syncfusion.GridExcelConverter.ConverterOptions = Syncfusion.GridExcelConverter.ConverterOptions.Default

                ' Export the Grouping Grid to Excel sheet with the specified Converter Options.
                groupingconverter.GroupingGridToExcel(gridGroupingControl1, dlg.FileName, _
                    converterOption)

                ' The converter is disposed right after the export and before the file is opened.
                groupingconverter.Dispose()

                ' Giving Process the file path as FileName lets the shell open it with whatever
                ' program is associated with the .XLS extension.
                If MessageBox.Show("Desea abrir el archivo de excel?", "Exportando a Excel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim p As New Process()
                    p.StartInfo.FileName = dlg.FileName
                    p.Start()

                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Called by the converter for each preview row during export. It replaces the preview text
    ''' with a label built from the group or the first field of the record, and colors the row.
    ''' </summary>
    Private Sub converter_QueryExportPreviewRowInfo(ByVal sender As Object, ByVal e As GroupingGridExportPreviewRowQueryInfoEventArgs)
        ' examine for group preview
        If e.Element.Kind = DisplayElementKind.GroupPreview Then

            ' Get the Preview Detail Element
            Dim groupPreviewElement As Syncfusion.Grouping.Element = e.Element
            ' Set the cell Value
            e.Style.CellValue = "Preview notes for Group" & " (" & groupPreviewElement.ParentGroup.Name & ": " & groupPreviewElement.ParentGroup.Category.ToString() & ")"

            'formatting the preview row cell style
            e.Style.BackColor = Color.MistyRose

            ' Handled tells the converter to use the style set here. Preview rows of any other
            ' kind keep the converter's defaults.
            e.Handled = True
        End If

        ' Examine for record preview.
        If e.Element.Kind = DisplayElementKind.RecordPreview Then
            ' Get the Preview Detail Element
            Dim recordPreviewElement As Syncfusion.Grouping.Element = e.Element
            ' Set the cell value
            e.Style.CellValue = "Preview notes for Record" & " (" & recordPreviewElement.ParentTableDescriptor.Fields(0).Name & ": " & CStr(recordPreviewElement.ParentRecord.GetValue(recordPreviewElement.ParentTableDescriptor.Fields(0).Name)) & ")"
            'formatting the preview row cell style
            e.Style.BackColor = Color.MistyRose

            ' The record label uses the first field of the table descriptor, looked up by name on
            ' the parent record.
            e.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' Opens the forecasting form without blocking this one. A new instance is created on each
    ''' click.
    ''' </summary>
    Private Sub butForeCasting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butForeCasting.Click
        Dim _frmForeCasting As New frmForeCasting
        _frmForeCasting.Show()
    End Sub

End Class
