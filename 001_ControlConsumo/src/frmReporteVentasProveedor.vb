' Builds a per-product sales report for a date-time window and shows it in a Syncfusion grouping
' grid, with Pagado and Debe summary rows and a bar chart of Cantidad per product. The report can
' be narrowed to one client and one provider. Load sets the default window from _horaCierreTurno,
' fills the shift, client and provider combos, runs the first query, then configures the grid, its
' summaries, the caption covered ranges and the chart. Button1 reruns the same four-way query
' choice with the current filters and rebinds the grid and chart, but does not add summaries
' again. The bound DataTable is always named after the form's Text, and descriptor lookups depend
' on that name. The menu handlers export, print or ticket the grid that is currently bound, and
' toggle the Excel-style column filter.
Imports Syncfusion.Grouping
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.Windows.Forms.Chart
Imports Syncfusion.GridHelperClasses
Imports Syncfusion.GridExcelConverter
Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Graphics
Imports Syncfusion.GroupingGridExcelConverter
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Grid
Imports System.Drawing.Imaging
Imports System.IO
Imports ControlConsumoLib
Imports ConfigRennelor

''' <summary>
''' The fields below are shared by Load, Button1_Click and the grid event handlers: the column
''' filter, the chart helper, the caption cover width and the ticket values.
''' </summary>
Public Class frmReporteVentasProveedor

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


    ''' <summary>
    ''' Office-2007-style column filter, created in Load. miFiltro_Click wires it onto the grid and
    ''' unwires it again, so it relies on Load having run first.
    ''' </summary>
    Dim filter As GridOffice2007Filter
#End Region

    ''' <summary>
    ''' Only MenuItem6_Click reads _mesero, _obs, _montoIni and _montoFin, passing them to the
    ''' end-of-turn ticket. Nothing in this class assigns them, so the ticket gets two empty strings
    ''' and two zero amounts.
    ''' </summary>
    Dim _mesero As String = ""
    Dim _obs As String = ""
    Dim _montoIni As Double = 0
    Dim _montoFin As Double = 0
#Region "analytics"

    ''' <summary>
    ''' One helper serves both Load and Button1_Click; each Wire call links gridGroupingControl1 to
    ''' ChartControl1 with Producto as category and Cantidad as the charted field.
    ''' </summary>
    Dim charthelp As GroupingChartHelper = New GroupingChartHelper
#End Region


   

    ''' <summary>
    ''' Runs for every cell the grid asks to style, and changes only summary caption and summary
    ''' cells. Those become Static so they display text instead of an editor. The listed money
    ''' columns also get "#0.#0", so a Pagado total of 12.5 reads 12.50 and 3 reads 3.00.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(ByVal sender As Object, ByVal e As GridTableCellStyleInfoEventArgs) Handles gridGroupingControl1.QueryCellStyleInfo
        If e.TableCellIdentity.TableCellType = GridTableCellType.SummaryCaption OrElse e.TableCellIdentity.TableCellType = GridTableCellType.SummaryCell Then
            e.Style.CellType = "Static"

            ' MappingName must match the query aliases exactly, including 'Precio Unit' with its
            ' space; Utilidad is not produced by any query here, so that test only matters if such
            ' a column is added.
            If e.TableCellIdentity.Column.MappingName = "Costo" Or e.TableCellIdentity.Column.MappingName = "Precio Unit" Or _
                e.TableCellIdentity.Column.MappingName = "Utilidad" Or e.TableCellIdentity.Column.MappingName = "Pagado" Or e.TableCellIdentity.Column.MappingName = "Debe" Then

                e.Style.Format = "#0.#0"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Moves the four date and time pickers when a shift is chosen. A positive id takes the bounds
    ''' from clsTurnos. Any other value restores the default window around _horaCierreTurno, the
    ''' same rule Load applies.
    ''' </summary>
    Private Sub cboTurnos_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTurnos.SelectedValueChanged
        ' While the combo is being data-bound, SelectedValue can be the bound DataRowView rather
        ' than the id, and comparing that with 0 would throw, so the event is ignored until
        ' binding has settled.
        If TypeOf cboTurnos.SelectedValue Is DataRowView Then Exit Sub
        If cboTurnos.SelectedValue > 0 Then

            ' TurnoID must be set before returnFechasXturno is called with the four picker values.
            ' The handler assigns the pickers nothing afterwards, so any change to them comes from
            ' that method.
            Dim turn As New clsTurnos
            turn.TurnoID = cboTurnos.SelectedValue
            turn.returnFechasXturno(dtpDesdeDate.Value, dtpDesdeTime.Value, dtpHastaDate.Value, dtpHastaTime.Value)
        Else
            ' Before the closing hour, the current business day began yesterday. With
            ' _horaCierreTurno = 6 and the clock at 03:00, the window is yesterday 06:00 to today
            ' 06:00; at 20:00 the Else branch gives today 06:00 to tomorrow 06:00. The queries
            ' read only the time part of the Time pickers, so both show 06:00.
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
    ''' All setup runs inside one Try. A failure while filling the combos, querying or configuring
    ''' the grid shows only the exception message and skips every later step, so the grid and chart
    ''' may stay unbound.
    ''' </summary>
    Private Sub frmReporteProductosInventarios_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The filter is created first so that miFiltro has an instance to wire, even if a later
        ' step throws.
        filter = New GridOffice2007Filter
        Me.BackColor = ColorFondo
        Try
            ' Same default-window rule as the non-positive branch of
            ' cboTurnos_SelectedValueChanged; change both together or the combo and the first load
            ' will disagree.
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
            'carga el combo de ventas
            Dim clsTurn As New clsTurnos()

            ' Filling cboTurnos can raise SelectedValueChanged, which is why that handler guards
            ' against DataRowView. When gManejaTurnos is False the combo is hidden, and the window
            ' then comes only from the defaults above or from manual edits to the pickers.
            RellenarComboBox(Me.cboTurnos, clsTurn.DevolverTurnos, True)
            If configuration.gManejaTurnos = False Then
                cboTurnos.Visible = False
            End If

            Dim clsClientes As New ctlClientes()

            Dim clsClientes_NT As New ctlClientes_NT
            If configuration.gStyleBoliches1 = configuration.styleBolichesId._SyraTo_ Then
                RellenarComboBox(Me.cboCliente, clsClientes_NT.DevolverCliente(), True, "Todos")
            Else

                RellenarComboBox(Me.cboCliente, clsClientes.DevolverCliente(), True, "Todos")
            End If
            Dim clsProveedor As New ctlProveedores
            ' Provider list, filled the same way; the queries filter by provider only when
            ' cboProveedor.SelectedValue is above 0.
            RellenarComboBox(Me.cboProveedor, clsProveedor.devolverProveedoresPorNombreEmpresa(), True, "Todos")
            'mostas los productos que tienen stock- 
            Dim ctlProductosStock As New ctlProductos
            Dim dt As DataTable
            ' Four branches, one per combination of client filter (cboCliente above 0) and
            ' provider filter (cboProveedor above 0), differing only in their WHERE clauses. Each
            ' is a UNION of three selects with the same ten columns: sales grouped by category,
            ' product, Cerrada, stock and provider; closed lines whose Debe and Pago are both 0,
            ' tagged with a literal 2 in the third column; and combo components from
            ' ProductosCombos with zero stock and money. Button1_Click repeats these four queries,
            ' so edit both.
            If cboCliente.SelectedValue > 0 Then

                ' With a provider chosen, the condition on Proveedores.ProveedorID keeps only sale
                ' lines that reach that provider through DetalleProductosCompra and Compras, so
                ' those left joins behave as inner joins here. Grouping also includes
                ' Compras.CompraID, so a product bought in several purchases appears on several
                ' rows.
                If cboProveedor.SelectedValue > 0 Then

                    'muestra el detalle de todos los productos vendidos de un proveedor determiando
                    dt = BD.ConsultaVer(" select distinct TiposProductos.Descripcion as Categorias," & _
                                      " Productos.Nombre as Producto, DetalleCuenta.cerrada ," & ctlProductosStock.devolverStocksXXX & " as Stock, " & _
                                      "  round(sum(DetalleCuenta.Cantidad),2) as Cantidad, avg(Productos.Precio) as 'Precio Unit', " & _
                                      "  round(sum( DetalleCuenta.Pago),1) as Pagado, round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo  " & _
                                      ",Proveedores.NombreEmpresa     " & _
                                      "from (((((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID )" & _
                                      "inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID ) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) " & _
                                      " left join DetalleProductosCompra  on  DetalleProductosCompra.ProductoID= DetalleCuenta.ProductoID) left join compras on Compras.CompraID =DetalleProductosCompra.CompraID)" & _
                                      " left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID)  " & _
                                      " where Proveedores.ProveedorID= " & cboProveedor.SelectedValue & " and Visitas.ClienteID=" & cboCliente.SelectedValue & " and DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                      "  (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " _
                                      & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " )  " & _
                                      " group by TiposProductos.Descripcion, Productos.Nombre, DetalleCuenta.Cerrada," & ctlProductosStock.devolverStocksXXX & " ,Proveedores.NombreEmpresa,Compras.CompraID  " & _
                                      "  union  " & _
                                      "  select distinct TiposProductos.Descripcion as Categorias, Productos.Nombre as Producto,2, " & ctlProductosStock.devolverStocksXXX & " as Stock, " & _
                                      " round(sum(DetalleCuenta.Cantidad),2)  as Cantidad, avg(Productos.Precio) as 'Precio Unit', " & _
                                      "  round(sum( DetalleCuenta.Pago),1) as Pagado, round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo ,Proveedores.NombreEmpresa  " & _
                                      "  from (((((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID )inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID ) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) left join DetalleProductosCompra  on  DetalleProductosCompra.ProductoID= DetalleCuenta.ProductoID) left join compras on Compras.CompraID =DetalleProductosCompra.CompraID) left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID) " & _
                                      "  where Proveedores.ProveedorID= " & cboProveedor.SelectedValue & " and   Visitas.ClienteID=" & cboCliente.SelectedValue & " and DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                      " (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & ")  " & _
                                      "  and DetalleCuenta.Cerrada=" & armarBolean(1) & " and Debe=0 and Pago=0 " & _
                                      " group by TiposProductos.Descripcion,Productos.Nombre,Cerrada," & ctlProductosStock.devolverStocksXXX & " ,Proveedores.NombreEmpresa,Compras.CompraID " & _
                                      "  union  " & _
                                      "  select  TiposProductos.Descripcion + ' - COMBOS'  , Productos.Nombre as Producto,0,0 as Stock, " & _
                                      " round(sum(DetalleCuenta.Cantidad),2) as Cantidad, 0 as 'Precio Unit', " & _
                                      "  0 as Pagado,  0 as Debe, 0 as Costo, ''   " & _
                                      "  from (((DetalleCuenta inner join ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID) INNER JOIN Productos ON ProductosCombos.ProductoID= Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID   " & _
                                      "  where Visitas.ClienteID=" & cboCliente.SelectedValue & " and  DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                      " (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " ) " & _
                                      " group by TiposProductos.Descripcion,Productos.Nombre ")
                Else
                    'muestra el detalle de todos los productos vendidos
                    dt = BD.ConsultaVer(" select distinct TiposProductos.Descripcion as Categorias," & _
                                      " Productos.Nombre as Producto, DetalleCuenta.cerrada ," & ctlProductosStock.devolverStocksXXX & " as Stock, " & _
                                      "  round(sum(DetalleCuenta.Cantidad),2) as Cantidad, avg(Productos.Precio) as 'Precio Unit', " & _
                                      "  round(sum( DetalleCuenta.Pago),1) as Pagado, round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo  " & _
                                      ",Proveedores.NombreEmpresa     " & _
                                      "from (((((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID )" & _
                                      "inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID ) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) " & _
                                      " left join DetalleProductosCompra  on  DetalleProductosCompra.ProductoID= DetalleCuenta.ProductoID) left join compras on Compras.CompraID =DetalleProductosCompra.CompraID)" & _
                                      " left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID)  " & _
                                      " where Visitas.ClienteID=" & cboCliente.SelectedValue & " and DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                      "  (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " )  " & _
                                      " group by TiposProductos.Descripcion, Productos.Nombre, DetalleCuenta.Cerrada," & ctlProductosStock.devolverStocksXXX & " ,Proveedores.NombreEmpresa,Compras.CompraID  " & _
                                      "  union  " & _
                                      "  select distinct TiposProductos.Descripcion as Categorias, Productos.Nombre as Producto,2, " & ctlProductosStock.devolverStocksXXX & " as Stock, " & _
                                      " round(sum(DetalleCuenta.Cantidad),2)  as Cantidad, avg(Productos.Precio) as 'Precio Unit', " & _
                                      "  round(sum( DetalleCuenta.Pago),1) as Pagado, round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo ,Proveedores.NombreEmpresa  " & _
                                      "  from (((((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID )inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID ) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) left join DetalleProductosCompra  on  DetalleProductosCompra.ProductoID= DetalleCuenta.ProductoID) left join compras on Compras.CompraID =DetalleProductosCompra.CompraID) left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID) " & _
                                      "  where Visitas.ClienteID=" & cboCliente.SelectedValue & " and DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                      " (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & ")  " & _
                                      "  and DetalleCuenta.Cerrada=" & armarBolean(1) & " and Debe=0 and Pago=0 " & _
                                      " group by TiposProductos.Descripcion,Productos.Nombre,Cerrada," & ctlProductosStock.devolverStocksXXX & " ,Proveedores.NombreEmpresa,Compras.CompraID " & _
                                      "  union  " & _
                                      "  select  TiposProductos.Descripcion + ' - COMBOS'  , Productos.Nombre as Producto,0,0 as Stock, " & _
                                      " round(sum(DetalleCuenta.Cantidad),2) as Cantidad, 0 as 'Precio Unit', " & _
                                      "  0 as Pagado,  0 as Debe, 0 as Costo, ''   " & _
                                      "  from (((DetalleCuenta inner join ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID) INNER JOIN Productos ON ProductosCombos.ProductoID= Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID   " & _
                                      "  where Visitas.ClienteID=" & cboCliente.SelectedValue & " and  DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                      " (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " ) " & _
                                      " group by TiposProductos.Descripcion,Productos.Nombre ")
                End If
            Else

                ' Without a client, the Visitas join stays but adds no condition. Every bound
                ' pairs the Date picker's date with the Time picker's time, separated by a space
                ' and wrapped in configuration.CaracterFecha. BETWEEN includes both ends, so a
                ' line stamped exactly at the closing instant is counted.
                If cboProveedor.SelectedValue > 0 Then
                    ' The combo select here carries no provider condition, so combo components
                    ' sold in the window are listed even when a provider is chosen. Their
                    ' NombreEmpresa is the empty string rather than a provider name.
                    dt = BD.ConsultaVer(" select distinct TiposProductos.Descripcion as Categorias, Productos.Nombre as Producto,DetalleCuenta.cerrada," & ctlProductosStock.devolverStocksXXX & " as Stock, " & _
                                   " round(sum(DetalleCuenta.Cantidad),2) as Cantidad, avg(Productos.Precio) as 'Precio Unit', " & _
                                   "  round(sum( DetalleCuenta.Pago),1) as Pagado, round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo " & _
                                   ", Proveedores.NombreEmpresa  " & _
                                   " from (((((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID)" & _
                                   " inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)  inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID )" & _
                                   " left join DetalleProductosCompra  on  DetalleProductosCompra.ProductoID= DetalleCuenta.ProductoID) left join compras on Compras.CompraID =DetalleProductosCompra.CompraID)" & _
                                   " left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID)   " & _
                                   " where Proveedores.ProveedorID= " & cboProveedor.SelectedValue & "  and   DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                   "  (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " )  " & _
                                   " group by  TiposProductos.Descripcion,Productos.Nombre, DetalleCuenta.Cerrada," & ctlProductosStock.devolverStocksXXX & " ,Proveedores.NombreEmpresa,Compras.CompraID   " & _
                                      "  union  " & _
                                       "  select distinct TiposProductos.Descripcion as Categorias,Productos.Nombre as Producto,2," & ctlProductosStock.devolverStocksXXX & " as Stock, " & _
                                      "  round(sum(DetalleCuenta.Cantidad),2)  as Cantidad, avg(Productos.Precio) as 'Precio Unit', " & _
                                      "  round(sum( DetalleCuenta.Pago),1) as Pagado,round(sum( DetalleCuenta.Debe),1) as Debe , round(sum( DetalleCuenta.Costo),1) as Costo ,Proveedores.NombreEmpresa   " & _
                                       "  from ((((((DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID ) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID)  left join DetalleProductosCompra  on  DetalleProductosCompra.ProductoID= DetalleCuenta.ProductoID) left join compras on Compras.CompraID =DetalleProductosCompra.CompraID) left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID)" & _
                                      "  where  Proveedores.ProveedorID= " & cboProveedor.SelectedValue & "  and  DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                     " (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " ) " & _
                                     "  and DetalleCuenta.Cerrada=" & armarBolean(1) & " and Debe=0 and Pago=0 " & _
                                     " group by TiposProductos.Descripcion,Productos.Nombre,Cerrada," & ctlProductosStock.devolverStocksXXX & ",Proveedores.NombreEmpresa,Compras.CompraID " & _
                                      "  union  " & _
                                       "  select  TiposProductos.Descripcion + ' - COMBOS'  , Productos.Nombre as Producto,0,0 as Stock, " & _
                                        " round(sum(DetalleCuenta.Cantidad),2) as Cantidad, 0 as 'Precio Unit', " & _
                                         "  0 as Pagado,  0 as Debe, 0 as Costo ,''   " & _
                                         "  from (((DetalleCuenta inner join ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID) INNER JOIN Productos ON ProductosCombos.ProductoID= Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID   " & _
                                         "  where  DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                         " (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " ) " & _
                                         " group by TiposProductos.Descripcion,Productos.Nombre ")
                Else
                    ' With no filters, the left joins keep sale lines that have no purchase
                    ' record, which gives rows with null NombreEmpresa. UNION drops exact
                    ' duplicates across the three selects, while the literal 2 keeps the second
                    ' select's rows apart from the first's.
                    dt = BD.ConsultaVer(" select distinct TiposProductos.Descripcion as Categorias, Productos.Nombre as Producto,DetalleCuenta.cerrada," & ctlProductosStock.devolverStocksXXX & " as Stock, " & _
                                   " round(sum(DetalleCuenta.Cantidad),2) as Cantidad, avg(Productos.Precio) as 'Precio Unit', " & _
                                   "  round(sum( DetalleCuenta.Pago),1) as Pagado, round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo , Proveedores.NombreEmpresa  " & _
                                   " from (((((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID)" & _
                                   " inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)  inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID )" & _
                                   " left join DetalleProductosCompra  on  DetalleProductosCompra.ProductoID= DetalleCuenta.ProductoID) left join compras on Compras.CompraID =DetalleProductosCompra.CompraID)" & _
                                   " left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID)   " & _
                                   " where  DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                   "  (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " )  " & _
                                   " group by  TiposProductos.Descripcion,Productos.Nombre, DetalleCuenta.Cerrada," & ctlProductosStock.devolverStocksXXX & " ,Proveedores.NombreEmpresa,Compras.CompraID   " & _
                                      "  union  " & _
                                       "  select distinct TiposProductos.Descripcion as Categorias,Productos.Nombre as Producto,2," & ctlProductosStock.devolverStocksXXX & " as Stock, " & _
                                      "  round(sum(DetalleCuenta.Cantidad),2)  as Cantidad, avg(Productos.Precio) as 'Precio Unit', " & _
                                      "  round(sum( DetalleCuenta.Pago),1) as Pagado,round(sum( DetalleCuenta.Debe),1) as Debe , round(sum( DetalleCuenta.Costo),1) as Costo ,Proveedores.NombreEmpresa   " & _
                                       "  from ((((((DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID ) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID)  left join DetalleProductosCompra  on  DetalleProductosCompra.ProductoID= DetalleCuenta.ProductoID) left join compras on Compras.CompraID =DetalleProductosCompra.CompraID) left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID)" & _
                                      "  where  DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                     " (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " ) " & _
                                     "  and DetalleCuenta.Cerrada=" & armarBolean(1) & " and Debe=0 and Pago=0 " & _
                                     " group by TiposProductos.Descripcion,Productos.Nombre,Cerrada," & ctlProductosStock.devolverStocksXXX & ",Proveedores.NombreEmpresa,Compras.CompraID " & _
                                       "  union  " & _
                                       "  select  TiposProductos.Descripcion + ' - COMBOS'  , Productos.Nombre as Producto,0,0 as Stock, " & _
                                        " round(sum(DetalleCuenta.Cantidad),2) as Cantidad, 0 as 'Precio Unit', " & _
                                         "  0 as Pagado,  0 as Debe, 0 as Costo ,''   " & _
                                         "  from (((DetalleCuenta inner join ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID) INNER JOIN Productos ON ProductosCombos.ProductoID= Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID   " & _
                                         "  where  DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                         " (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " ) " & _
                                         " group by TiposProductos.Descripcion,Productos.Nombre ")

                End If
            End If
            ' Cost summary for the style id tested here only. Compute sums Costo over every row,
            ' since "1=1" matches them all, and combo rows add 0. For a total of 1234.56 the label
            ' reads Costos:1234.6, 8 %:98.8 and 2 %:24.7. Compute gives DBNull when the table is
            ' empty, hence NZ with 0.
            If configuration.gStyleBoliches1 = configuration.styleBolichesId._Chinatown_ Then
                Dim totalGlobal As Double = NZ(dt.Compute("Sum(Costo)", "1=1"), 0)
                LblResultados.Text = " Costos:" & Math.Round(totalGlobal, 1) & vbCrLf & " 8 %:" & Math.Round(totalGlobal * 0.08, 1) & vbCrLf & " 2 %:" & Math.Round(totalGlobal * 0.02, 1)
            End If
            ' TableName must equal Me.Text because GetTableDescriptor(Me.Text) below finds the
            ' table descriptor by that name; renaming the form keeps both in step automatically.
            dt.TableName = Me.Text
            Me.gridGroupingControl1.DataSource = dt
            ' Cells grow to fit their content, which matters for long product and category names.
            Me.gridGroupingControl1.Appearance.AnyCell.AutoSize = True
            ' Enables per-column filtering so the GridOffice2007Filter wired from miFiltro has
            ' columns to act on.
            For Each column As GridColumnDescriptor In Me.gridGroupingControl1.TableDescriptor.Columns
                column.AllowFilter = True
            Next
            ' Group captions take the record cell background, a top border and the Static cell
            ' type, and caption rows are made as tall as record rows so groups read like table
            ' rows.
            Me.gridGroupingControl1.Appearance.GroupCaptionCell.BackColor = Me.gridGroupingControl1.Appearance.RecordFieldCell.BackColor
            Me.gridGroupingControl1.Appearance.GroupCaptionCell.Borders.Top = New GridBorder(GridBorderStyle.Standard)
            Me.gridGroupingControl1.Appearance.GroupCaptionCell.CellType = "Static"
            Me.gridGroupingControl1.TableOptions.CaptionRowHeight = gridGroupingControl1.TableOptions.RecordRowHeight

            ' Hides the add-new row in child groups and at top level; the report is read-only.
            Me.gridGroupingControl1.ChildGroupOptions.ShowAddNewRecordBeforeDetails = False
            Me.gridGroupingControl1.TableOptions.GridLineBorder = New GridBorder(GridBorderStyle.Solid, Color.FromArgb(208, 215, 229), GridBorderWeight.Thin)

            Me.gridGroupingControl1.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = False
            ' Hides the top-level caption, so only the group captions show record counts.
            Me.gridGroupingControl1.TopLevelGroupOptions.ShowCaption = False

            ' The column loop runs again before the table is unbound and rebound with the same
            ' name; the summary rows are then attached to the descriptor obtained after this final
            ' binding.
            For Each column As GridColumnDescriptor In Me.gridGroupingControl1.TableDescriptor.Columns
                column.AllowFilter = True
            Next
            Me.gridGroupingControl1.DataSource = Nothing
            dt.TableName = Me.Text
            Me.gridGroupingControl1.DataSource = dt

            'Creates the SummaryColumn. 
            Dim SummaryColumn1 As New GridSummaryColumnDescriptor("Sum", SummaryType.DoubleAggregate, "Pagado", "{Sum:##.#0}")
            'Creates SummaryRow 
            Dim SummaryRow1 As New GridSummaryRowDescriptor("Sum", "Pagaron", SummaryColumn1)
            ' Right-aligned, tinted summary row so the Pagado total stands apart from record rows.
            SummaryRow1.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
            SummaryRow1.Appearance.AnyCell.BackColor = Color.Cornsilk
            'Sets the SummaryRow in to SummaryRows of TableDescriptor. 
            Me.gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(SummaryRow1)

            'Creates the SummaryColumn. 
            Dim SummaryColumn2 As New GridSummaryColumnDescriptor("sum", SummaryType.DoubleAggregate, "Debe", "{Sum:##.#0}")
            ' Second summary row for Debe, captioned "Deben", with its own column descriptor.
            ' "{Sum:##.#0}" shows 1500 as 1500.00 and 0.5 as .50, because ## needs no leading
            ' digit.
            Dim SummaryRow2 As New GridSummaryRowDescriptor("Debe", "Deben", SummaryColumn2)
            SummaryRow2.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
            SummaryRow2.Appearance.AnyCell.BackColor = Color.Cornsilk
            Me.gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(SummaryRow2)
            ' Child groups show their summary rows but no summary cells inside the caption row;
            ' the covered-range handler only merges caption cells for groups whose options show
            ' those cells.
            Me.gridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False
            Me.gridGroupingControl1.ChildGroupOptions.ShowSummaries = True

            ' Names the summary row "Sum" (the Pagado row) as the one used for caption summaries,
            ' and RecordCount fills the caption text, e.g. "5 Items" for a group of five rows.
            Me.gridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"
            Me.gridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"
            ' Subscribed only here, not in Button1_Click, so it stays attached once.
            ' captionCoverCols is set on the next line, before any painting can raise the event.
            AddHandler DirectCast(gridGroupingControl1.TableModel, GridTableModel).QueryCoveredRange, AddressOf TableModel_QueryCoveredRange
            ' Two extra columns: a group caption spans its start column plus the next two, as
            ' traced in TableModel_QueryCoveredRange.
            Me.captionCoverCols = 2
            ' Selection is off both as cell ranges and as list-box rows, so clicks do not
            ' highlight anything in the report.
            Me.gridGroupingControl1.TableModel.Options.AllowSelection = GridSelectionFlags.None
            Me.gridGroupingControl1.TableModel.Options.ListBoxSelectionMode = SelectionMode.None

            ' Every group and record starts expanded so the full report is visible without
            ' clicking.
            Me.gridGroupingControl1.Table.ExpandAllGroups()
            gridGroupingControl1.Table.ExpandAllRecords()
            ' Eight colours used in order for the chart's series; they take effect only once
            ' Palette is set to Custom on the next statement.
            Me.ChartControl1.CustomPalette = New Color() {Color.FromArgb(Fix(17), Fix(158), Fix(218)), Color.FromArgb(Fix(222), Fix(62), Fix(108)), Color.FromArgb(Fix(252), Fix(218), Fix(33)), _
                    Color.Cyan, Color.BlueViolet, Color.Brown, Color.Chocolate, Color.RoyalBlue}

            Me.ChartControl1.Palette = ChartColorPalette.Custom

            'Sets PrimaryAxis title for YAxis. 
            Me.ChartControl1.PrimaryYAxis.Title = "Total"
            Me.ChartControl1.PrimaryYAxis.TitleColor = Color.DarkBlue
            Me.ChartControl1.PrimaryYAxis.TitleFont = New Font("Segoe UI", 10.0F, FontStyle.Bold)
            Me.ChartControl1.PrimaryXAxis.Title = "Producto- Items"
            Me.ChartControl1.PrimaryXAxis.TitleColor = Color.DarkBlue
            Me.ChartControl1.PrimaryXAxis.TitleFont = New System.Drawing.Font("Segoe UI", 10.0F, FontStyle.Bold)
            'Sets ColumnWidth Mode of the series. 
            Me.ChartControl1.ColumnWidthMode = Syncfusion.Windows.Forms.Chart.ChartColumnWidthMode.DefaultWidthMode

            ' Refuses a new grouping while Producto is grouped. Button1_Click removes this handler
            ' before adding it again, so at most one subscription stays.
            AddHandler gridGroupingControl1.TableControlQueryAllowGroupByColumn, AddressOf gridGroupingControl1_TableControlQueryAllowGroupByColumn

            ' The chart helper redraws as the grid changes and draws bars; these must be set
            ' before Wire.
            charthelp.RealTimeUpdate = True
            charthelp.ViewType = Syncfusion.Windows.Forms.ViewType.Bar

            ' Wire takes the field list as an ArrayList; Cantidad is the only charted field, one
            ' bar per Producto value.
            Dim listfieldandFunctions As New ArrayList
            listfieldandFunctions.Add("Cantidad")
            charthelp.Wire(gridGroupingControl1, Me.ChartControl1, "Producto", listfieldandFunctions)


        Catch q As Exception
            ' Errors from any step above end here as a plain message box; nothing is retried or
            ' logged.
            MsgBox(q.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Captures the grid as an image and saves it in the format chosen in the dialog.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Growing the form by one pixel and refreshing makes it lay out and repaint before
        ' CaptureControl reads the grid; the last lines undo the change.
        Me.Height += 1
        Me.Refresh()
        Me.Activate()
        ' The bitmap is held in a throwaway PictureBox, whose Image is what gets saved below.
        Dim bmp As Bitmap = CaptureControl(gridGroupingControl1)
        Dim pic As New PictureBox
        pic.Image = bmp
        ' fileName is empty here, so the dialog's FileName starts empty and no Case below matches;
        ' FilterIndex keeps the dialog's default.
        Dim fileName As String = ""
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Bitmap (*.bmp)|*.bmp|JPEG image (*.jpg)|*.jpg|Gif image (*.gif)|*.gif|Tif image (*.tif;*.tiff)|*.tif;*.tiff|PNG image (*.png)|*.png|Windows metafile (*.wmf)|*.wmf"
        sfd.OverwritePrompt = True
        sfd.FileName = Path.GetFileNameWithoutExtension(fileName)
        ' Maps a known extension to the 1-based position of that type in the Filter string; keep
        ' both in the same order.
        Select Case LCase(Path.GetExtension(fileName))
            Case ".bmp"
                sfd.FilterIndex = 1
            Case ".jpg"
                sfd.FilterIndex = 2
            Case ".gif"
                sfd.FilterIndex = 3
            Case ".tif", ".tiff"
                sfd.FilterIndex = 4
            Case ".png"
                sfd.FilterIndex = 5
            Case ".wmf"
                sfd.FilterIndex = 6
        End Select
        If Not sfd.ShowDialog() = DialogResult.OK Then Exit Sub
        ' OverwritePrompt has already asked the user, so an existing file is deleted before saving
        ' to the same path.
        If File.Exists(sfd.FileName) Then Kill(sfd.FileName)
        fileName = sfd.FileName
        ' FilterIndex now holds the user's choice and decides the ImageFormat regardless of the
        ' extension typed; e.g. index 5 writes PNG data even to a name ending in .jpg.
        Select Case sfd.FilterIndex
            Case 1
                pic.Image.Save(fileName, ImageFormat.Bmp)
            Case 2
                pic.Image.Save(fileName, ImageFormat.Jpeg)
            Case 3
                pic.Image.Save(fileName, ImageFormat.Gif)
            Case 4
                pic.Image.Save(fileName, ImageFormat.Tiff)
            Case 5
                pic.Image.Save(fileName, ImageFormat.Png)
            Case 6
                pic.Image.Save(fileName, ImageFormat.Wmf)
        End Select
        ' Restores the height grown at the start and repaints.
        Me.Height -= 1
        Me.Refresh()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Exports the grid, with its groups, summaries and preview rows, to an .XLS file, then offers
    ''' to open it.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miExportaExcel.Click
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Files(*.XLS)|*.XLS"
        sfd.AddExtension = True
        sfd.DefaultExt = ".XLS"
        If sfd.ShowDialog() = DialogResult.OK AndAlso sfd.CheckPathExists Then
            ' Borders, header and caption colours, preview rows and the plus-minus markers of
            ' groups and records are carried into the workbook.
            Dim converter As New GroupingGridExcelConverterControl
            converter.ExportBorders = True
            converter.HeaderBackColor = Color.DodgerBlue
            converter.CaptionBackColor = Color.LightSkyBlue
            converter.ExportPreviewRows = True
            converter.ExportGroupPlusMinus = True
            converter.ExportRecordPlusMinus = True
            ' Preview rows get their text from converter_QueryExportPreviewRowInfo while
            ' exporting.
            AddHandler converter.QueryExportPreviewRowInfo, AddressOf converter_QueryExportPreviewRowInfo
            Dim options As ConverterOptions = ConverterOptions.Default
            converter.GroupingGridToExcel(gridGroupingControl1, sfd.FileName, options)
            ' The converter is disposed before the prompt; the file is already written by then.
            converter.Dispose()
            If MessageBox.Show("Desea abrir el archivo de excel?", "Exportando a Excel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Starting a Process with the file path opens it in whatever application the
                ' system associates with .XLS.
                Dim proc As New Process
                proc.StartInfo.FileName = sfd.FileName
                proc.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Supplies the text and colour of preview rows in the Excel export. Group previews name the
    ''' group and its category. Record previews use the first field of the table descriptor, e.g.
    ''' "Categorias: Bebidas". Handled stops the converter from using its own value.
    ''' </summary>
    Private Sub converter_QueryExportPreviewRowInfo(ByVal sender As Object, ByVal e As GroupingGridExportPreviewRowQueryInfoEventArgs)
        If e.Element.Kind = DisplayElementKind.GroupPreview Then
            Dim el As Element = e.Element
            e.Style.CellValue = "Preview notes for Group (" & el.ParentGroup.Name & ": " & el.ParentGroup.Category.ToString() & ")"
            e.Style.BackColor = Color.MistyRose
            e.Handled = True
        End If
        If e.Element.Kind = DisplayElementKind.RecordPreview Then
            Dim el As Element = e.Element
            ' Fields(0) is the first column of the query, Categorias, so every record preview
            ' shows its row's category.
            e.Style.CellValue = "Preview notes for Record (" & el.ParentTableDescriptor.Fields(0).Name & ": " & CStr(el.ParentRecord.GetValue(el.ParentTableDescriptor.Fields(0).Name)) & ")"
            e.Style.BackColor = Color.MistyRose
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Expands records only; groups keep whatever state they have.
    ''' </summary>
    Private Sub menuItemExpandAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemExpandAll.Click
        gridGroupingControl1.Table.ExpandAllRecords()
    End Sub

    ''' <summary>
    ''' Collapses records first and then groups, so everything folds up to the top-level captions.
    ''' </summary>
    Private Sub menuItemCollapseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemCollapseAll.Click
        gridGroupingControl1.Table.CollapseAllRecords()
        gridGroupingControl1.Table.CollapseAllGroups()
    End Sub

    Private Sub menuItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints the visible grid in landscape; nothing is printed if the dialog is cancelled.
    ''' </summary>
    Private Sub menuItemPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemPrint.Click
        Dim pd As New GridPrintDocument(gridGroupingControl1.TableControl)
        Dim dlg As New PrintDialog
        dlg.Document = pd
        pd.DefaultPageSettings.Landscape = True
        If dlg.ShowDialog() = DialogResult.OK Then pd.Print()
    End Sub

    ''' <summary>
    ''' Preview with the same landscape layout as printing.
    ''' </summary>
    Private Sub menuItemPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemPrintPreview.Click
        Dim pd As New GridPrintDocument(gridGroupingControl1.TableControl, True)
        Dim dlg As New PrintPreviewDialog
        dlg.Document = pd
        pd.DefaultPageSettings.Landscape = True
        dlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Exports the grid to PDF with a custom header and footer, then opens the file.
    ''' </summary>
    Private Sub MenuItem3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim pdfConvertor As New GridPDFConverter
        pdfConvertor.ShowHeader = True
        pdfConvertor.ShowFooter = True
        ' The four single margins of 1 are overridden by Margins.All = 25 below, so every margin
        ' ends up 25.
        pdfConvertor.Margins.Left = 1
        pdfConvertor.Margins.Right = 1
        pdfConvertor.Margins.Top = 1
        pdfConvertor.Margins.Bottom = 1
        ' The header and footer handlers are attached before ExportToPdf, which calls them while
        ' it builds each page template.
        AddHandler pdfConvertor.DrawPDFHeader, AddressOf pdfConvertor_DrawPDFHeader
        AddHandler pdfConvertor.DrawPDFFooter, AddressOf pdfConvertor_DrawPDFFooter
        pdfConvertor.Margins.All = 25
        Dim sfd As New SaveFileDialog
        sfd.Filter = "PDF Files|*.pdf"
        sfd.Title = "Save a PDF File"
        If sfd.ShowDialog() = DialogResult.OK Then
            Dim fileName As String = sfd.FileName
            pdfConvertor.ExportToPdf(fileName, gridGroupingControl1.TableControl)
            ' Opens the new PDF with the system's associated viewer.
            Process.Start(fileName)
        End If
    End Sub

    ''' <summary>
    ''' Draws the footer template: a centred notice and a "Page N of M" counter.
    ''' </summary>
    Private Sub pdfConvertor_DrawPDFFooter(ByVal sender As Object, ByVal e As PDFHeaderFooterEventArgs)
        Dim footer As PdfPageTemplateElement = e.HeaderFooterTemplate
        Dim font As PdfFont = New PdfStandardFont(PdfFontFamily.Helvetica, 8)
        Dim brush As New PdfSolidBrush(Color.Gray)
        Dim pen As New PdfPen(Color.DarkBlue, 3.0F)
        ' The 8-point font above is replaced by a 6-point bold one before anything is drawn.
        font = New PdfStandardFont(PdfFontFamily.Helvetica, 6, PdfFontStyle.Bold)
        Dim format As New PdfStringFormat
        format.Alignment = PdfTextAlignment.Center
        format.LineAlignment = PdfVerticalAlignment.Middle
        ' The text is centred in a rectangle starting 40 units above the footer bottom; with a
        ' footer 50 high it runs from 10 to 60, so the centre falls at 35.
        footer.Graphics.DrawString("@Copyright RenneLor 2013", font, brush, New RectangleF(0, footer.Height - 40, footer.Width, footer.Height), format)
        format = New PdfStringFormat
        format.Alignment = PdfTextAlignment.Right
        format.LineAlignment = PdfVerticalAlignment.Bottom
        ' Page number and page count are automatic fields, resolved per page when the document is
        ' written, so one template serves every page.
        Dim pageNumber As New PdfPageNumberField(font, brush)
        Dim pageCount As New PdfPageCountField(font, brush)
        Dim compositeField As New PdfCompositeField(font, brush, "Page {0} of {1}", New PdfAutomaticField() {pageNumber, pageCount})
        compositeField.Bounds = footer.Bounds
        ' Drawn at a fixed x of 470 and 10 units above the footer bottom; a wider page does not
        ' move it.
        compositeField.Draw(footer.Graphics, New PointF(470, footer.Height - 10))
    End Sub

    ''' <summary>
    ''' Draws the header template: a logo at top right, a centred title, a small left-aligned
    ''' subtitle and horizontal rules.
    ''' </summary>
    Private Sub pdfConvertor_DrawPDFHeader(ByVal sender As Object, ByVal e As PDFHeaderFooterEventArgs)
        Dim header As PdfPageTemplateElement = e.HeaderFooterTemplate
        Dim font As PdfFont = New PdfStandardFont(PdfFontFamily.Helvetica, 24)
        Dim doubleHeight As Double = font.Height * 2
        Dim activeColor As Color = Color.FromArgb(44, 71, 120)
        Dim imageSize As New SizeF(60.0F, 35.0F)
        ' The logo is 60 by 35 and sits 20 units in from the right edge and 5 down; on a 515-wide
        ' header its left edge is at 515 - 60 - 20 = 435.
        Dim imageLocation As New PointF(e.HeaderFooterTemplate.Width - imageSize.Width - 20, 5)
        Dim img As PdfImage = New PdfBitmap(My.Resources.Welravio)
        header.Graphics.DrawImage(img, imageLocation, imageSize)
        Dim brush As New PdfSolidBrush(activeColor)
        Dim pen As New PdfPen(Color.DarkBlue, 3.0F)
        ' The 24-point font is only used to compute doubleHeight; the title is drawn in 16-point
        ' bold.
        font = New PdfStandardFont(PdfFontFamily.Helvetica, 16, PdfFontStyle.Bold)
        Dim format As New PdfStringFormat
        format.Alignment = PdfTextAlignment.Center
        format.LineAlignment = PdfVerticalAlignment.Middle
        header.Graphics.DrawString("Rennelor SRL", font, brush, New RectangleF(0, 0, header.Width, header.Height), format)
        brush = New PdfSolidBrush(Color.Gray)
        font = New PdfStandardFont(PdfFontFamily.Helvetica, 6, PdfFontStyle.Bold)
        format = New PdfStringFormat
        format.Alignment = PdfTextAlignment.Left
        format.LineAlignment = PdfVerticalAlignment.Bottom
        ' Subtitle drawn bottom-left inside a rectangle 8 units shorter than the header, so it
        ' sits just above the lower rules.
        header.Graphics.DrawString("Reporte de Cobros", font, brush, New RectangleF(0, 0, header.Width, header.Height - 8), format)
        pen = New PdfPen(Color.DarkBlue, 0.7F)
        ' Rules: a thin line at the very top, a 2-unit line at y 3 running 3 units past the width,
        ' and two 2-unit lines at the bottom edge and 3 units above it.
        header.Graphics.DrawLine(pen, 0, 0, header.Width, 0)
        pen = New PdfPen(Color.DarkBlue, 2.0F)
        header.Graphics.DrawLine(pen, 0, 3, header.Width + 3, 3)
        pen = New PdfPen(Color.DarkBlue, 2.0F)
        header.Graphics.DrawLine(pen, 0, header.Height - 3, header.Width, header.Height - 3)
        header.Graphics.DrawLine(pen, 0, header.Height, header.Width, header.Height)
    End Sub

    ''' <summary>
    ''' Looks for a file from the current directory upward. It tries the name as given and then with
    ''' one to nine "..\" prefixes, ten checks in all. Each hit overwrites the previous one, so the
    ''' result is the match furthest up, e.g. "..\..\logo.bmp" beats "logo.bmp". It returns "" when
    ''' nothing exists.
    ''' </summary>
    Private Function FindImageFile(ByVal bitmapName As String) As String
        Dim result As String = ""
        For i As Integer = 0 To 9
            If File.Exists(bitmapName) Then result = bitmapName
            bitmapName = "..\" & bitmapName
        Next
        Return result
    End Function

    ''' <summary>
    ''' The menu's check mark mirrors whether the filter is wired, so each click flips both
    ''' together.
    ''' </summary>
    Private Sub miFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFiltro.Click
        If miFiltro.Checked Then
            miFiltro.Checked = False
            filter.UnWireGrid(gridGroupingControl1)
        Else
            miFiltro.Checked = True
            filter.WireGrid(gridGroupingControl1)
        End If
    End Sub

    ''' <summary>
    ''' Reruns the report with the current combos and pickers. The queries repeat the four Load
    ''' branches. Unlike Load, it has no Try, so a query error propagates out of the click. It also
    ''' adds no summary rows and no covered-range handler, and binds the table only once.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dt As DataTable
        Dim ctlProductosStock As New ctlProductos
        If cboCliente.SelectedValue > 0 Then

            If cboProveedor.SelectedValue > 0 Then
                dt = BD.ConsultaVer(" select distinct TiposProductos.Descripcion as Categorias," & _
                                  " Productos.Nombre as Producto, DetalleCuenta.cerrada ," & ctlProductosStock.devolverStocksXXX & " as Stock, " & _
                                  "  round(sum(DetalleCuenta.Cantidad),2) as Cantidad, avg(Productos.Precio) as 'Precio Unit', " & _
                                  "  round(sum( DetalleCuenta.Pago),1) as Pagado, round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo  " & _
                                  ",Proveedores.NombreEmpresa     " & _
                                  "from (((((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID )" & _
                                  "inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID ) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) " & _
                                  " left join DetalleProductosCompra  on  DetalleProductosCompra.ProductoID= DetalleCuenta.ProductoID) left join compras on Compras.CompraID =DetalleProductosCompra.CompraID)" & _
                                  " left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID)  " & _
                                  " where Proveedores.ProveedorID= " & cboProveedor.SelectedValue & " and Visitas.ClienteID=" & cboCliente.SelectedValue & " and DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                  "  (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " )  " & _
                                  " group by TiposProductos.Descripcion, Productos.Nombre, DetalleCuenta.Cerrada," & ctlProductosStock.devolverStocksXXX & " ,Proveedores.NombreEmpresa,Compras.CompraID  " & _
                                  "  union  " & _
                                  "  select distinct TiposProductos.Descripcion as Categorias, Productos.Nombre as Producto,2, " & ctlProductosStock.devolverStocksXXX & " as Stock, " & _
                                  " round(sum(DetalleCuenta.Cantidad),2)  as Cantidad, avg(Productos.Precio) as 'Precio Unit', " & _
                                  "  round(sum( DetalleCuenta.Pago),1) as Pagado, round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo ,Proveedores.NombreEmpresa  " & _
                                  "  from (((((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID )inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID ) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) left join DetalleProductosCompra  on  DetalleProductosCompra.ProductoID= DetalleCuenta.ProductoID) left join compras on Compras.CompraID =DetalleProductosCompra.CompraID) left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID) " & _
                                  "  where Proveedores.ProveedorID= " & cboProveedor.SelectedValue & " and   Visitas.ClienteID=" & cboCliente.SelectedValue & " and DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                  " (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & ")  " & _
                                  "  and DetalleCuenta.Cerrada=" & armarBolean(1) & " and Debe=0 and Pago=0 " & _
                                  " group by TiposProductos.Descripcion,Productos.Nombre,Cerrada," & ctlProductosStock.devolverStocksXXX & " ,Proveedores.NombreEmpresa,Compras.CompraID " & _
                                  "  union  " & _
                                  "  select  TiposProductos.Descripcion + ' - COMBOS'  , Productos.Nombre as Producto,0,0 as Stock, " & _
                                  " round(sum(DetalleCuenta.Cantidad),2) as Cantidad, 0 as 'Precio Unit', " & _
                                  "  0 as Pagado,  0 as Debe, 0 as Costo, ''   " & _
                                  "  from (((DetalleCuenta inner join ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID) INNER JOIN Productos ON ProductosCombos.ProductoID= Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID   " & _
                                  "  where Visitas.ClienteID=" & cboCliente.SelectedValue & " and  DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                  " (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " ) " & _
                                  " group by TiposProductos.Descripcion,Productos.Nombre ")
            Else
                dt = BD.ConsultaVer(" select distinct TiposProductos.Descripcion as Categorias," & _
                                  " Productos.Nombre as Producto, DetalleCuenta.cerrada ," & ctlProductosStock.devolverStocksXXX & " as Stock, " & _
                                  "  round(sum(DetalleCuenta.Cantidad),2) as Cantidad, avg(Productos.Precio) as 'Precio Unit', " & _
                                  "  round(sum( DetalleCuenta.Pago),1) as Pagado, round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo  " & _
                                  ",Proveedores.NombreEmpresa     " & _
                                  "from (((((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID )" & _
                                  "inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID ) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) " & _
                                  " left join DetalleProductosCompra  on  DetalleProductosCompra.ProductoID= DetalleCuenta.ProductoID) left join compras on Compras.CompraID =DetalleProductosCompra.CompraID)" & _
                                  " left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID)  " & _
                                  " where Visitas.ClienteID=" & cboCliente.SelectedValue & " and DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                  "  (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " )  " & _
                                  " group by TiposProductos.Descripcion, Productos.Nombre, DetalleCuenta.Cerrada," & ctlProductosStock.devolverStocksXXX & " ,Proveedores.NombreEmpresa ,Compras.CompraID " & _
                                  "  union  " & _
                                  "  select distinct TiposProductos.Descripcion as Categorias, Productos.Nombre as Producto,2, " & ctlProductosStock.devolverStocksXXX & " as Stock, " & _
                                  " round(sum(DetalleCuenta.Cantidad),2)  as Cantidad, avg(Productos.Precio) as 'Precio Unit', " & _
                                  "  round(sum( DetalleCuenta.Pago),1) as Pagado, round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo ,Proveedores.NombreEmpresa  " & _
                                  "  from (((((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID )inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID ) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) left join DetalleProductosCompra  on  DetalleProductosCompra.ProductoID= DetalleCuenta.ProductoID) left join compras on Compras.CompraID =DetalleProductosCompra.CompraID) left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID) " & _
                                  "  where Visitas.ClienteID=" & cboCliente.SelectedValue & " and DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                  " (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & ")  " & _
                                  "  and DetalleCuenta.Cerrada=" & armarBolean(1) & " and Debe=0 and Pago=0 " & _
                                  " group by TiposProductos.Descripcion,Productos.Nombre,Cerrada," & ctlProductosStock.devolverStocksXXX & " ,Proveedores.NombreEmpresa ,Compras.CompraID" & _
                                  "  union  " & _
                                  "  select  TiposProductos.Descripcion + ' - COMBOS'  , Productos.Nombre as Producto,0,0 as Stock, " & _
                                  " round(sum(DetalleCuenta.Cantidad),2) as Cantidad, 0 as 'Precio Unit', " & _
                                  "  0 as Pagado,  0 as Debe, 0 as Costo, ''   " & _
                                  "  from (((DetalleCuenta inner join ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID) INNER JOIN Productos ON ProductosCombos.ProductoID= Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID   " & _
                                  "  where Visitas.ClienteID=" & cboCliente.SelectedValue & " and  DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                                  " (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " ) " & _
                                  " group by TiposProductos.Descripcion,Productos.Nombre ")
            End If
        Else

            If cboProveedor.SelectedValue > 0 Then
                dt = BD.ConsultaVer(" select distinct TiposProductos.Descripcion as Categorias, Productos.Nombre as Producto,DetalleCuenta.cerrada," & ctlProductosStock.devolverStocksXXX & " as Stock, " & _
                               " round(sum(DetalleCuenta.Cantidad),2) as Cantidad, avg(Productos.Precio) as 'Precio Unit', " & _
                               "  round(sum( DetalleCuenta.Pago),1) as Pagado, round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo " & _
                               ", Proveedores.NombreEmpresa  " & _
                               " from (((((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID)" & _
                               " inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)  inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID )" & _
                               " left join DetalleProductosCompra  on  DetalleProductosCompra.ProductoID= DetalleCuenta.ProductoID) left join compras on Compras.CompraID =DetalleProductosCompra.CompraID)" & _
                               " left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID)   " & _
                               " where Proveedores.ProveedorID= " & cboProveedor.SelectedValue & "  and   DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                               "  (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " )  " & _
                               " group by  TiposProductos.Descripcion,Productos.Nombre, DetalleCuenta.Cerrada," & ctlProductosStock.devolverStocksXXX & " ,Proveedores.NombreEmpresa ,Compras.CompraID  " & _
                               "  union  " & _
                               "  select distinct TiposProductos.Descripcion as Categorias,Productos.Nombre as Producto,2," & ctlProductosStock.devolverStocksXXX & " as Stock, " & _
                               "  round(sum(DetalleCuenta.Cantidad),2)  as Cantidad, avg(Productos.Precio) as 'Precio Unit', " & _
                               "  round(sum( DetalleCuenta.Pago),1) as Pagado,round(sum( DetalleCuenta.Debe),1) as Debe , round(sum( DetalleCuenta.Costo),1) as Costo ,Proveedores.NombreEmpresa   " & _
                               "  from ((((((DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID ) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID ) left join DetalleProductosCompra  on  DetalleProductosCompra.ProductoID= DetalleCuenta.ProductoID) left join compras on Compras.CompraID =DetalleProductosCompra.CompraID) left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID)" & _
                               "  where  Proveedores.ProveedorID= " & cboProveedor.SelectedValue & "  and  DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                               " (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " ) " & _
                               "  and DetalleCuenta.Cerrada=" & armarBolean(1) & " and Debe=0 and Pago=0 " & _
                               " group by TiposProductos.Descripcion,Productos.Nombre,Cerrada," & ctlProductosStock.devolverStocksXXX & ",Proveedores.NombreEmpresa ,Compras.CompraID" & _
                               "  union  " & _
                               "  select  TiposProductos.Descripcion + ' - COMBOS'  , Productos.Nombre as Producto,0,0 as Stock, " & _
                               " round(sum(DetalleCuenta.Cantidad),2) as Cantidad, 0 as 'Precio Unit', " & _
                               "  0 as Pagado,  0 as Debe, 0 as Costo ,''   " & _
                               "  from (((DetalleCuenta inner join ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID) INNER JOIN Productos ON ProductosCombos.ProductoID= Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID   " & _
                               "  where  DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                               " (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " ) " & _
                               " group by TiposProductos.Descripcion,Productos.Nombre ")
            Else
                dt = BD.ConsultaVer(" select distinct TiposProductos.Descripcion as Categorias, Productos.Nombre as Producto,DetalleCuenta.cerrada," & ctlProductosStock.devolverStocksXXX & " as Stock, " & _
                               " round(sum(DetalleCuenta.Cantidad),2) as Cantidad, avg(Productos.Precio) as 'Precio Unit', " & _
                               "  round(sum( DetalleCuenta.Pago),1) as Pagado, round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo , Proveedores.NombreEmpresa  " & _
                               " from (((((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID)" & _
                               " inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)  inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID )" & _
                               " left join DetalleProductosCompra  on  DetalleProductosCompra.ProductoID= DetalleCuenta.ProductoID) left join compras on Compras.CompraID =DetalleProductosCompra.CompraID)" & _
                               " left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID)   " & _
                               " where  DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                               "  (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " )  " & _
                               " group by  TiposProductos.Descripcion,Productos.Nombre, DetalleCuenta.Cerrada," & ctlProductosStock.devolverStocksXXX & " ,Proveedores.NombreEmpresa ,Compras.CompraID  " & _
                               "  union  " & _
                               "  select distinct TiposProductos.Descripcion as Categorias,Productos.Nombre as Producto,2," & ctlProductosStock.devolverStocksXXX & " as Stock, " & _
                               "  round(sum(DetalleCuenta.Cantidad),2)  as Cantidad, avg(Productos.Precio) as 'Precio Unit', " & _
                               "  round(sum( DetalleCuenta.Pago),1) as Pagado,round(sum( DetalleCuenta.Debe),1) as Debe , round(sum( DetalleCuenta.Costo),1) as Costo ,Proveedores.NombreEmpresa   " & _
                               "  from ((((((DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID ) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID)  left join DetalleProductosCompra  on  DetalleProductosCompra.ProductoID= DetalleCuenta.ProductoID) left join compras on Compras.CompraID =DetalleProductosCompra.CompraID) left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID)" & _
                               "  where  DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                               " (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " ) " & _
                               "  and DetalleCuenta.Cerrada=" & armarBolean(1) & " and Debe=0 and Pago=0 " & _
                               " group by TiposProductos.Descripcion,Productos.Nombre,Cerrada," & ctlProductosStock.devolverStocksXXX & ",Proveedores.NombreEmpresa ,Compras.CompraID" & _
                               "  union  " & _
                               "  select  TiposProductos.Descripcion + ' - COMBOS'  , Productos.Nombre as Producto,0,0 as Stock, " & _
                               " round(sum(DetalleCuenta.Cantidad),2) as Cantidad, 0 as 'Precio Unit', " & _
                               "  0 as Pagado,  0 as Debe, 0 as Costo ,''   " & _
                               "  from (((DetalleCuenta inner join ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID) INNER JOIN Productos ON ProductosCombos.ProductoID= Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID   " & _
                               "  where  DetalleCuenta.Borrada=" & armarBolean(0) & " and  " & _
                               " (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " ) " & _
                               " group by TiposProductos.Descripcion,Productos.Nombre ")
            End If
        End If
        Dim listfieldandFunctions As ArrayList
        Dim totalGlobal As Double
        ' Same cost summary as Load, but labelled "Precio Produccion:"; e.g. a total of 200 gives
        ' 200, 8 %:16 and 2 %:4.
        If configuration.gStyleBoliches1 = configuration.styleBolichesId._Chinatown_ Then
            totalGlobal = NZ(dt.Compute("Sum(Costo)", "1=1"), 0)
            LblResultados.Text = "Precio Produccion:" & Math.Round(totalGlobal, 1) & vbCrLf & " 8 %:" & Math.Round(totalGlobal * 0.08, 1) & vbCrLf & " 2 %:" & Math.Round(totalGlobal * 0.02, 1)
        End If
        ' Keeps TableName equal to Me.Text so descriptor lookups by that name keep working after
        ' rebinding.
        dt.TableName = Me.Text
        Me.gridGroupingControl1.DataSource = dt
        ' Columns of the newly bound table need filtering enabled again for the Office-2007
        ' filter.
        For Each column As GridColumnDescriptor In Me.gridGroupingControl1.TableDescriptor.Columns
            column.AllowFilter = True
        Next
        Me.gridGroupingControl1.TableModel.Options.AllowSelection = GridSelectionFlags.None
        Me.gridGroupingControl1.TableModel.Options.ListBoxSelectionMode = SelectionMode.None
        ' Expands the new result the same way Load does.
        Me.gridGroupingControl1.Table.ExpandAllGroups()
        gridGroupingControl1.Table.ExpandAllRecords()
        Me.ChartControl1.CustomPalette = New Color() {Color.FromArgb(Fix(17), Fix(158), Fix(218)), Color.FromArgb(Fix(222), Fix(62), Fix(108)), Color.FromArgb(Fix(252), Fix(218), Fix(33)), _
                Color.Cyan, Color.BlueViolet, Color.Brown, Color.Chocolate, Color.RoyalBlue}

        Me.ChartControl1.Palette = ChartColorPalette.Custom

        Me.ChartControl1.PrimaryYAxis.Title = "Total"
        Me.ChartControl1.PrimaryYAxis.TitleColor = Color.DarkBlue
        Me.ChartControl1.PrimaryYAxis.TitleFont = New Font("Segoe UI", 10.0F, FontStyle.Bold)
        Me.ChartControl1.PrimaryXAxis.Title = "Producto- Items"
        Me.ChartControl1.PrimaryXAxis.TitleColor = Color.DarkBlue
        Me.ChartControl1.PrimaryXAxis.TitleFont = New System.Drawing.Font("Segoe UI", 10.0F, FontStyle.Bold)
        Me.ChartControl1.ColumnWidthMode = Syncfusion.Windows.Forms.Chart.ChartColumnWidthMode.DefaultWidthMode

        ' Removing first means repeated clicks never stack duplicate subscriptions, so the alert
        ' appears once per refused drop.
        RemoveHandler gridGroupingControl1.TableControlQueryAllowGroupByColumn, AddressOf gridGroupingControl1_TableControlQueryAllowGroupByColumn
        AddHandler gridGroupingControl1.TableControlQueryAllowGroupByColumn, AddressOf gridGroupingControl1_TableControlQueryAllowGroupByColumn

        charthelp.RealTimeUpdate = True
        charthelp.ViewType = Syncfusion.Windows.Forms.ViewType.Bar

        listfieldandFunctions = New ArrayList
        listfieldandFunctions.Add("Cantidad")
        ' Wire runs on every click with the new binding, then the chart is refreshed so it
        ' reflects the new rows.
        charthelp.Wire(gridGroupingControl1, Me.ChartControl1, "Producto", listfieldandFunctions)
        Me.ChartControl1.Refresh()
    End Sub

    ''' <summary>
    ''' Runs when a column is dragged into the group area. On release (MouseUp), if Producto is
    ''' already a grouped column, the new grouping is refused and the user is told to remove that
    ''' grouping first.
    ''' </summary>
    Private Sub gridGroupingControl1_TableControlQueryAllowGroupByColumn(ByVal sender As Object, ByVal e As GridQueryAllowGroupByColumnEventArgs)
        If e.Reason = GridQueryAllowDragColumnReason.MouseUp AndAlso gridGroupingControl1.TableDescriptor.GroupedColumns.Contains("Producto") Then
            MessageBox.Show("Please remove the unbounded column after then you can group some others", "Alert")
            e.AllowGroupByColumn = False
        End If
    End Sub

#Region "Math"
    ''' <summary>
    ''' Merges a group caption row's cells so the caption text can span several columns. It acts
    ''' only on rows that are captions of groups whose options show caption summary cells. All other
    ''' rows and cells are left to the grid's defaults.
    ''' </summary>
    Private Sub TableModel_QueryCoveredRange(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.GridQueryCoveredRangeEventArgs)

        Dim table As GridTable = Me.gridGroupingControl1.Table


        ' Only check for covered range when CaptionSummaryCells are displayed.

        If e.RowIndex < table.DisplayElements.Count Then
            Dim element As Syncfusion.Grouping.Element = table.DisplayElements(e.RowIndex)
            Select Case element.Kind
                Case DisplayElementKind.Caption
                    Dim go As IGridGroupOptionsSource = TryCast(element.ParentGroup, IGridGroupOptionsSource)
                    If go IsNot Nothing AndAlso go.GroupOptions.ShowCaptionSummaryCells Then
                        ' The caption starts after the indent columns of its group level, plus one
                        ' for the plus-minus cell. At GroupLevel 1 with plus-minus shown the start
                        ' is column 2, and captionCoverCols = 2 merges columns 2 to 4; without
                        ' plus-minus it merges 1 to 3.
                        Dim nextParentRecordColIndex As Integer = element.GroupLevel + 1
                        If Not go.GroupOptions.ShowCaptionPlusMinus Then
                            nextParentRecordColIndex -= 1
                        End If

                        ' Every cell inside that span reports the same range, and Handled tells
                        ' the grid to use it; cells outside the span fall through unchanged.
                        If e.ColIndex >= nextParentRecordColIndex AndAlso Not e.ColIndex > nextParentRecordColIndex + captionCoverCols Then
                            e.Range = GridRangeInfo.Cells(e.RowIndex, nextParentRecordColIndex, e.RowIndex, nextParentRecordColIndex + captionCoverCols)
                            e.Handled = True
                        End If
                    End If

                Case Else

            End Select
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Prints an end-of-turn ticket for the dates in the two Date pickers, plus the unchanged
    ''' ticket fields, zeros for every amount, the global gConCantidadPersonas and the machine name.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ImprimiendoComandas.printTicketfinalTurno(dtpDesdeDate.Value, dtpHastaDate.Value, _mesero, _obs, _montoIni, _montoFin, 0, 0, 0, 0, 0, 0, 0, 0, False, gConCantidadPersonas, True, 0, My.Computer.Name)

    End Sub

    ''' <summary>
    ''' Extra columns a group caption spans beyond its start column; 0 until Load sets it to 2, and
    ''' read only by TableModel_QueryCoveredRange.
    ''' </summary>
    Private captionCoverCols As Integer
    Private Sub gridGroupingControl1_TableControlCellClick(ByVal sender As Object, ByVal e As GridTableControlCellClickEventArgs) Handles gridGroupingControl1.TableControlCellClick

    End Sub
End Class
