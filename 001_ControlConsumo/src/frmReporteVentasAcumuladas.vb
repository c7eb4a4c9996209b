' Loads sales and consumption reports into a Syncfusion grouping grid, filtered by year, month and
' product family. On load, the family, year and month combos are filled, and the current year and
' month are selected. Each of the three buttons builds one result table into the shared dt field
' and rebinds the grid to it. The generate button gives either a whole-year monthly summary or the
' result of ctldet.DevolverVentasTotales. The other two buttons build day-by-day pivot reports for
' the selected month, so the month combo hides them in the "x Meses" mode.
Imports ControlConsumoLib
Imports ConfigRennelor
Public Class frmReporteVentasAcumuladas
    Inherits ControlConsumo.frmAHeredarReporte
    ''' <summary>
    ''' Holds the most recent report. Each button handler resets it, refills it and then binds it to
    ''' the grid.
    ''' </summary>
    Dim dt As DataTable

    ''' <summary>
    ''' Generate button uses this in the single-month case, delegating to DevolverVentasTotales.
    ''' </summary>
    Private ReadOnly ctldet As New ctlDetalleCuenta
    ''' <summary>
    ''' Populates the filter combos. The year list runs from 2021 to the current year inclusive, so
    ''' in 2024 it holds four entries.
    ''' </summary>
    Private Sub frmReporteDeudas_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim ctlProd As New ctlProductos
        RellenarComboBox(cboFamilia, ctlProd.devolverFamilia, True, "Todos")
        For Each ob As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            ob.AllowFilter = True
        Next
        For i = 2021 To Year(Now)
            Me.cboAnho.Items.Add(i)
        Next
        cboAnho.Text = Year(Now)
        ' Month index is month minus one (March selects index 2); every handler maps it back with
        ' +1. Setting it fires cboMes_SelectedIndexChanged, which sets the initial visibility of
        ' the two pivot buttons.
        cboMes.SelectedIndex = Month(Now) - 1
    End Sub

    ''' <summary>
    ''' Formats only record cells, both plain and alternate rows. Static cell type displays values
    ''' without an editor. Numeric columns show thousands grouping with one decimal, so 1234567.89
    ''' appears as 1,234,567.9. FECHA shows as day/month/year.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        If e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.RecordFieldCell OrElse e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.AlternateRecordFieldCell Then
            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "ACUMULADO" Then
                e.Style.Format = "#,###,###0.0"
            End If
            If e.TableCellIdentity.Column.MappingName = "PROMEDIO" Then
                e.Style.Format = "#,###,###0.0"

            End If
            If e.TableCellIdentity.Column.MappingName = "VENTAS" Then
                e.Style.Format = "#,###,###0.0"
            End If
            If e.TableCellIdentity.Column.MappingName = "VENTAS_MENSUALES" Or e.TableCellIdentity.Column.MappingName = "ACUMULADO_MENSUAL" Then
                e.Style.Format = "#,###,###0.0"
            End If
            If e.TableCellIdentity.Column.MappingName = "FECHA" Then
                e.Style.Format = "dd/MM/yyyy"
            End If
        End If
    End Sub

    Private Sub cboAlmacen_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboFamilia.SelectedValueChanged

    End Sub

    Private Sub CheckBox1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub CuadroDeTexto2_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub CuadroDeTexto1_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Picks the query by month mode. "x Meses" gives one row per month of the chosen year; any
    ''' other selection asks ctldet for that single month.
    ''' </summary>
    Private Sub ButGenerar_Click(sender As Object, e As EventArgs) Handles ButGenerar.Click
        dt = Nothing
        If cboMes.Text = "x Meses" Then

            Dim filfamilia As String = ""
            ' The family filter is added only when the selected value is greater than zero;
            ' otherwise all families are included.
            If cboFamilia.SelectedValue > 0 Then
                filfamilia = "and Familias.FamiliaID =" & CInt(cboFamilia.SelectedValue) & ""
            End If
            ' Inner subquery sums Pago per calendar date, and the outer level sums those per
            ' month. The windowed SUM then gives a running total restarting each year. For
            ' example, January 100 and February 50 give ACUMULADO_MENSUAL 100 and 150.
            dt = ControlConsumoLib.BD.ConsultaVer(
                "SELECT
                    YEAR(t1.FECHA) AS AÑO,
                    MONTH(t1.FECHA) AS MES,
                    SUM(t1.VENTAS) AS VENTAS_MENSUALES,
                    SUM(SUM(t1.VENTAS)) OVER (PARTITION BY YEAR(t1.FECHA) ORDER BY MONTH(t1.FECHA)) AS ACUMULADO_MENSUAL
                FROM (
                    SELECT
                        FECHA,
                        SUM(Pago) AS VENTAS
                    FROM (
                        SELECT
                            CONVERT(DATE, Hora) AS FECHA,
                            DetalleCuenta.Pago
                        FROM DetalleCuenta
                        LEFT JOIN productos ON DetalleCuenta.productoID = productos.id
                        LEFT JOIN tiposproductos ON productos.tipoproductoID = tiposproductos.TipoProductoID
                        LEFT JOIN familias ON tiposproductos.FamiliaId = familias.FamiliaID
                        WHERE
                            YEAR(DetalleCuenta.Hora) = " & CInt(cboAnho.Text) & filfamilia & "
                    ) AS tab1
                    GROUP BY FECHA
                ) AS t1
                GROUP BY
                    YEAR(t1.FECHA),
                    MONTH(t1.FECHA)

	                order by	YEAR(t1.FECHA),
                    MONTH(t1.FECHA)")
        Else
            dt = ctldet.DevolverVentasTotales(cboFamilia.SelectedValue, cboMes.SelectedIndex + 1, cboAnho.Text)
        End If


        ' Naming the table after the form caption labels the data shown in the grid.
        dt.TableName = Me.Text
        ' Clearing the source first makes the grid drop the previous layout, since each report
        ' returns different columns.
        Me.GridGroupingControl2.DataSource = Nothing
        Me.GridGroupingControl2.DataSource = dt

    End Sub
    ''' <summary>
    ''' Builds a product-by-day quantity pivot for the selected month, plus a row total and the
    ''' money total per product. When gMODO_ACCESS equals 1 the handler returns without doing
    ''' anything.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If ConfigToptech.configuration.gMODO_ACCESS = 1 Then Exit Sub
        WindowState = FormWindowState.Maximized

        dt = Nothing
        Dim fecha As String = ""
        Dim campos_fin As String = "PivotTable.Producto,"
        Dim suma As String = ","
        ' One column per day of the month, so February 2024 yields 29. A day is named yyyyMMdd,
        ' for example [20240305], and is shown under its day number, [5].
        For i = 1 To Date.DaysInMonth(cboAnho.Text, cboMes.SelectedIndex + 1)
            campos_fin &= "[" & cboAnho.Text & (cboMes.SelectedIndex + 1).ToString("00") & i.ToString("00") & "] as [" & i & "],"
            fecha &= "[" & cboAnho.Text & (cboMes.SelectedIndex + 1).ToString("00") & i.ToString("00") & "],"
            suma &= "ISNULL([" & cboAnho.Text & (cboMes.SelectedIndex + 1).ToString("00") & i.ToString("00") & "], 0)+"
        Next
        ' Trims the trailing comma or plus left by the loop. suma starts with a comma so it can
        ' follow campos_fin, giving ",ISNULL([20240301], 0)+...+ISNULL([20240331], 0) as Total".
        campos_fin = campos_fin.Substring(0, campos_fin.Length - 1)
        fecha = fecha.Substring(0, fecha.Length - 1)
        suma = suma.Substring(0, suma.Length - 1) & " as Total"
        Dim filfamilia As String = ""
        If cboFamilia.SelectedValue > 0 Then
            filfamilia = "and Familias.FamiliaID =" & CInt(cboFamilia.SelectedValue) & ""
        End If
        ' PIVOT sums Cantidad per product name for each listed date; days without sales are null,
        ' which ISNULL turns into 0 for Total. The inner join to SubQuery adds TotalBs as SUM(Pago
        ' + Debe) per product name. Only products with rows in both parts appear.
        dt = BD.ConsultaVer("SELECT " & campos_fin & suma & ", SubQuery.TotalBs
            FROM (
                SELECT CONVERT(date, Visitas.DiaKey) AS Fecha, Productos.Nombre as Producto, DetalleCuenta.Cantidad
                FROM DetalleCuenta
                INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID
               INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID
                left join tiposproductos on productos.tipoproductoID=tiposproductos.TipoProductoID
                left join familias on tiposproductos.FamiliaId =Familias.FamiliaID
                WHERE DetalleCuenta.Borrada=0 and Productos.Habilitado =1 " & filfamilia & "
                AND year(Visitas.DiaKey) =" & cboAnho.Text & " and month(Visitas.DiaKey)=" & cboMes.SelectedIndex + 1 & "
            ) AS SourceTable
            PIVOT
            (
                SUM(Cantidad)
                FOR Fecha IN (" & fecha & ")
            ) AS PivotTable
            INNER JOIN (
                SELECT Productos.Nombre as Producto, SUM(Pago + Debe) as TotalBs
                FROM DetalleCuenta
                INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID
                INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID
                left join tiposproductos on productos.tipoproductoID=tiposproductos.TipoProductoID
                left join familias on tiposproductos.FamiliaId =Familias.FamiliaID
                 WHERE DetalleCuenta.Borrada=0 and Productos.Habilitado =1 " & filfamilia & "
                AND year(Visitas.DiaKey) =" & cboAnho.Text & " and month(Visitas.DiaKey)=" & cboMes.SelectedIndex + 1 & "
                GROUP BY Productos.Nombre
            ) AS SubQuery ON PivotTable.Producto = SubQuery.Producto")

        dt.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = Nothing
        Me.GridGroupingControl2.DataSource = dt
    End Sub

    ''' <summary>
    ''' Like Button1, but rows are product group by delivery type instead of product name, and there
    ''' is no money total.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If ConfigToptech.configuration.gMODO_ACCESS = 1 Then Exit Sub
        WindowState = FormWindowState.Maximized

        dt = Nothing
        Dim fecha As String = ""
        Dim campos_fin As String = "Producto,Delivery,"
        Dim suma As String = ","
        ' Same per-day column scheme as Button1: one yyyyMMdd column per day, shown as its day
        ' number.
        For i = 1 To Date.DaysInMonth(cboAnho.Text, cboMes.SelectedIndex + 1)
            campos_fin &= "[" & cboAnho.Text & (cboMes.SelectedIndex + 1).ToString("00") & i.ToString("00") & "] as [" & i & "],"
            fecha &= "[" & cboAnho.Text & (cboMes.SelectedIndex + 1).ToString("00") & i.ToString("00") & "],"
            suma &= "ISNULL([" & cboAnho.Text & (cboMes.SelectedIndex + 1).ToString("00") & i.ToString("00") & "], 0)+"
        Next
        campos_fin = campos_fin.Substring(0, campos_fin.Length - 1)
        fecha = fecha.Substring(0, fecha.Length - 1)
        suma = suma.Substring(0, suma.Length - 1) & " as Total"
        Dim filfamilia As String = ""
        If cboFamilia.SelectedValue > 0 Then
            filfamilia = "and Familias.FamiliaID =" & CInt(cboFamilia.SelectedValue) & ""
        End If
        ' RIGHT JOIN keeps visits with no TipoEnvio row, and these are labelled 'En Sala'.
        ' Quantity is multiplied by GrupoCantidad, with 0 treated as 1, so 3 units with
        ' GrupoCantidad 0.5 count as 1.5, rounded to two decimals. Products with an empty Grupo
        ' are left out. PIVOT then sums these amounts per Producto and Delivery for each date.
        dt = BD.ConsultaVer("SELECT " & campos_fin & suma & "
            FROM (
                SELECT  cast(Visitas.DiaKey as date) AS Fecha,  iif(TipoEnvios.Nombre is null, 'En Sala', TipoEnvios.Nombre) AS Delivery, Productos.Grupo AS Producto,  ROUND(SUM(DetalleCuenta.Cantidad* iif(Productos.GrupoCantidad=0,1,Productos.GrupoCantidad)), 2) AS Cantidad
                FROM TipoEnvios RIGHT JOIN  DetalleCuenta INNER JOIN
                         Productos ON DetalleCuenta.ProductoID = Productos.ID INNER JOIN
                         Visitas ON Visitas.ID = DetalleCuenta.VisitaID
						 ON TipoEnvios.TipoEnvioID = Visitas.TipoEnvioID
                    left join tiposproductos on productos.tipoproductoID=tiposproductos.TipoProductoID
                    left join familias on tiposproductos.FamiliaId =Familias.FamiliaID
                WHERE DetalleCuenta.Borrada=0 and Productos.Habilitado =1 and  Productos.Grupo <>'' " & filfamilia & "
                AND year(Visitas.DiaKey) =" & cboAnho.Text & " and month(Visitas.DiaKey)=" & cboMes.SelectedIndex + 1 & "
                	GROUP BY TipoEnvios.Nombre, Productos.Grupo, Visitas.DiaKey
            ) AS SourceTable
            PIVOT
            (
                SUM(Cantidad)
                FOR Fecha IN (" & fecha & ")
            ) AS PivotTable")
        dt.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = Nothing
        Me.GridGroupingControl2.DataSource = dt
    End Sub

    ''' <summary>
    ''' The day pivots need one specific month, so both buttons are hidden while "x Meses" is
    ''' selected and shown otherwise.
    ''' </summary>
    Private Sub cboMes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMes.SelectedIndexChanged
        If cboMes.Text = "x Meses" Then
            Button1.Visible = False
            Button2.Visible = False
        Else
            Button1.Visible = True
            Button2.Visible = True
        End If
    End Sub
End Class
