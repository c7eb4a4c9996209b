' Builds the sales-by-product report for a date and time range and shows it in a grouping grid
' with a linked column chart. The single method generar composes one SQL text from form controls
' and global settings: the venue style (gStyleBoliches1), Access versus other database mode,
' consolidated reporting, the selected client and the combos checkbox. The query result comes back
' as a DataTable from BD.ConsultaVerParaReporte, may have rows removed, and is bound to
' GridGroupingControl1. Grid appearance, summary rows, hidden columns, event handlers and the
' chart are then set up, in that order, on the freshly bound table.
Imports ControlConsumoLib
Imports ConfigRennelor.configuration

Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Grouping


Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.Windows.Forms.Chart

Partial Public Class frmReporteVentas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole report. Pass loading = False on a refresh so the old binding is dropped
    ''' first; on the first load the grid has nothing to clear. Every branch of the query produces
    ''' the same column list in the same order, because UNION matches columns by position, not by
    ''' name.
    ''' </summary>
    Sub generar(ByVal loading As Boolean)

        If loading = False Then
            ' Unbinding before the new query runs means the grid shows no stale rows while the new
            ' table is built and bound.
            GridGroupingControl1.DataSource = Nothing
        End If
        Dim DtReporteGeneral As DataTable

        Dim sqlClientes As String = ""

        Dim sqlFechas As String = ""

        ' Holds an optional extra select column; it is only spliced into the general branch, both
        ' halves, so the two UNION halves keep the same column count.
        Dim selectUtilidad As String = ""
        ' For this style a profit percentage is added as a whole number. Example: Pago total 150
        ' and Costo total 100 give (150 - 100) * 100.0 / 100 = 50. When the cost total is 0 the
        ' CASE yields NULL instead of dividing by zero.
        If gStyleBoliches1 = styleBolichesId.LAS_CALANDRIAS Then


            selectUtilidad = ", CASE WHEN sum( DetalleCuenta.Costo) = 0 THEN NULL " & _
                " ELSE CAST(((sum( DetalleCuenta.Pago) - sum( DetalleCuenta.Costo)) * 100.0 / sum( DetalleCuenta.Costo)) AS INT) " & _
            " END AS [% Utilidad]"


        End If

        ' For this style, and for the raw style value 497, rows from clients whose Nacionalidad is
        ' 'Excluir' are left out, while visits with no client are kept. The filter is only
        ' appended in the general branch, not in the client or alternate-style queries.
        If gStyleBoliches1 = styleBolichesId.MEGA _
            Or gStyleBoliches1 = 497 Then
            sqlFechas = "  and (Visitas.ClienteID not in ( select Clientes.ID from Clientes where Nacionalidad = 'Excluir') or Visitas.ClienteID is null) "


        End If

        ' The two SQL fragments differ only in syntax: Access needs iif, other engines need CASE
        ' WHEN. Both must produce the same text and numbers so the rest of the query stays
        ' engine-neutral.
        Dim sql_Cerrada As String = ""
        Dim sql_Cortesia As String = ""

        If gMODO_ACCESS = True Then
            ' Labels each line 'Cerradas' or 'Abiertas'. The same expression appears again in
            ' GROUP BY, so a product sold on both closed and open lines gives two rows.
            sql_Cerrada = "iif(DetalleCuenta.cerrada=" + VariableGeneral.armarBolean(True) + ",'Cerradas','Abiertas') "
            ' Counts quantity given away: a line with Pago + Debe = 0 adds its Cantidad, any other
            ' adds 0. Example: one line of 2 units with nothing paid or owed and one of 1 unit
            ' paid 10 give Cortesias 2.
            sql_Cortesia = "round(sum( iif(DetalleCuenta.Pago + DetalleCuenta.Debe=0, DetalleCuenta.Cantidad,0)),2)"
        Else
            sql_Cerrada = "case when (DetalleCuenta.cerrada=" + VariableGeneral.armarBolean(True) + ") then 'Cerradas' else 'Abiertas' end"
            sql_Cortesia = "round(sum( case when (DetalleCuenta.Pago + DetalleCuenta.Debe=0) then DetalleCuenta.Cantidad else 0 end),2)"
        End If


        ' The stock expression is placed both in the select list and in GROUP BY, so it must be
        ' something the engine accepts in both places. Consolidated reports read the plain stock1
        ' column.
        Dim sqlStocks As String = ctlPro.devolverStocksXXX
        If ReportesConsolidados = True Then
            sqlStocks = " stock1 "
        End If
        ' A positive selected client switches to queries filtered by Visitas.ClienteID; CLng makes
        ' the value a number before it is joined into the text.
        If cboCliente.SelectedValue > 0 Then

            ' First half: live lines (Borrada false) grouped by family, category, code, product,
            ' open/closed and stock. Second half: deleted lines labelled 'Borradas', with
            ' cortesias and discount forced to 0. Discount is list value minus what was paid or
            ' owed; for example PrecioUnit 10 × Cantidad 3 with Pago 25 and Debe 0 gives 5. UNION
            ' rather than UNION ALL drops exact duplicate rows.
            sqlClientes = " select 'Local' as Suc, Familias.Descripcion as Familia, TiposProductos.Descripcion as Categorias," & _
                "Productos.Codigo as Codigo, Productos.Nombre as Producto, " + sql_Cerrada + " as Tipo" & _
                " ,( " + sqlStocks + " ) as Stock,  " & _
                " round(sum(DetalleCuenta.Cantidad),2) as Cantidad, " + sql_Cortesia + " as Cortesias, avg(DetalleCuenta.PrecioUnit) as 'Precio Unit',  " & _
                " round(sum( DetalleCuenta.Pago),1) as Pagado, round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo , sum((PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Pago + DetalleCuenta.Debe)) as Descuento, '' as PC " & _
                "    from (((DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID)inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID )" & _
                " inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID  " & _
                " where Visitas.ClienteID=" & CLng(cboCliente.SelectedValue) & " and DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & " and  " & _
                "  (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " )  " & _
                " group by Familias.Descripcion,TiposProductos.Descripcion,Productos.Codigo, Productos.Nombre, " & sql_Cerrada & ",( " + sqlStocks + " )  " & _
                "  union  " & _
                "  select 'Local' as Suc, Familias.Descripcion as Familia, TiposProductos.Descripcion as Categorias,Productos.Codigo as Codigo," & _
                " Productos.Nombre as Producto,'Borradas' as Tipo, ( " + sqlStocks + " ) as Stock, " & _
                " round(sum(DetalleCuenta.Cantidad),2)  as Cantidad,0 as cortesias, avg(DetalleCuenta.PrecioUnit) as 'Precio Unit', " & _
                "  round(sum( DetalleCuenta.Pago),1) as Pagado, round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo, 0 ,'' as PC " & _
                "  from (((DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID)inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID )" & _
                " inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID " & _
                "  where Visitas.ClienteID=" & CLng(cboCliente.SelectedValue) & " and DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(True) & " and  " & _
                " (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & ")  " & _
                " group by Familias.Descripcion,TiposProductos.Descripcion,Productos.Codigo,Productos.Nombre,( " + sqlStocks + " )  "
            ' Combo component rows come from ProductosCombos with Cant > 0 and are shown under the
            ' category name plus ' - COMBOS'. Money columns are 0 so component sales do not add to
            ' the paid, owed or cost totals; in this client branch the Tipo column is an empty
            ' string.
            If chbCombos.Checked = True Then
                sqlClientes = sqlClientes & _
                "  union   " & _
                " select 'Local' as Suc,Familias.Descripcion as Familia, TiposProductos.Descripcion + ' - COMBOS' " & _
                " , Productos.Codigo as Codigo,Productos.Nombre as Producto," & _
                "'',0 as Stock, " & _
                " round(sum(DetalleCuenta.Cantidad),2) as Cantidad,0 as cortesias, ProductosCombos.PrecioUni as 'Precio Unit',   0 as Pagado, " & _
                " 0 as Debe, 0 as Costo ,0,'' as PC" & _
                "    from ((((DetalleCuenta inner join ProductosCombos on (ProductosCombos.DetalleCuentaID =DetalleCuenta.ID and ProductosCombos.Cant>0)) INNER JOIN Productos ON ProductosCombos.ProductoID= Productos.ID)" & _
                " inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)" & _
                " inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID   " & _
                " where Visitas.ClienteID=" & CLng(cboCliente.SelectedValue) & " and " & _
                " DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & " and  " & _
                " (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " ) " & _
                " group by Familias.Descripcion,TiposProductos.Descripcion,Productos.Codigo,Productos.Nombre,ProductosCombos.PrecioUni  "
            End If

        Else
            ' This style gets its own layout: no Codigo column and an extra Costo_Indirecto of 55%
            ' of cost, for example Costo 200 gives 110. Its cortesias use iif directly instead of
            ' sql_Cortesia, and the extra column takes the place of the profit column.
            If gStyleBoliches1 = styleBolichesId.LA_MARCHA Then
                sqlClientes = " select 'Local' as Suc, Familias.Descripcion as Familia, TiposProductos.Descripcion as Categorias," & _
                " Productos.Nombre as Producto," + sql_Cerrada + " as Tipo" & _
                ",( " + sqlStocks + " ) as Stock, " & _
                " round(sum(DetalleCuenta.Cantidad),2) as Cantidad, iif(DetalleCuenta.Pago + DetalleCuenta.Debe=0, sum(DetalleCuenta.Cantidad),0) as Cortesias, avg(DetalleCuenta.PrecioUnit) as 'Precio Unit',  " & _
                " round(sum( DetalleCuenta.Pago),1) as Pagado, round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo ,round(sum( DetalleCuenta.Costo)*0.55,1) as Costo_Indirecto, " & _
                " sum((DetalleCuenta.PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Pago + DetalleCuenta.Debe)) as Descuento,'' as PC  " & _
                " from ((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID)" & _
                " inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) " & _
                " inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID " & _
                " where  DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & " and  " & _
                 "  (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " )  " & _
                 " group by Familias.Descripcion,TiposProductos.Descripcion,Productos.Nombre, " & sql_Cerrada & ",( " + sqlStocks + " )  " & _
                "    union   " & _
                " select 'Local' as Suc, Familias.Descripcion as Familia, TiposProductos.Descripcion as Categorias,Productos.Nombre as Producto,'Borradas',( " + sqlStocks + " ) as Stock,  " & _
                " round(sum(DetalleCuenta.Cantidad),2)  as Cantidad,0 as cortesias, avg(DetalleCuenta.PrecioUnit) as 'Precio Unit',  " & _
                " round(sum( DetalleCuenta.Pago),1) as Pagado,round(sum( DetalleCuenta.Debe),1) as Debe , round(sum( DetalleCuenta.Costo),1) as Costo ,round(sum( DetalleCuenta.Costo)*0.55,1) as Costo_Indirecto,0,'' as PC    " & _
                " from  (((DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID )" & _
                " inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID " & _
                " where  DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(True) & " and  " & _
                " (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " ) " & _
                " group by Familias.Descripcion,TiposProductos.Descripcion,Productos.Nombre,( " + sqlStocks + " ) "
                ' Combo rows for this layout leave out Codigo so their column count matches the
                ' two halves above; Tipo is 'Combos'.
                If chbCombos.Checked = True Then
                    sqlClientes = sqlClientes & _
                    "  union   " & _
                    " select 'Local' as Suc, Familias.Descripcion as Familia,TiposProductos.Descripcion + ' - COMBOS'  , Productos.Nombre as Producto,'Combos',0 as Stock,  " & _
                    "round(sum(DetalleCuenta.Cantidad),2) as Cantidad,0 as cortesias, ProductosCombos.PrecioUni  as 'Precio Unit',  " & _
                    " 0 as Pagado,  0 as Debe, 0 as Costo ,0,'' as PC" & _
                    "    from ((((DetalleCuenta inner join ProductosCombos on (ProductosCombos.DetalleCuentaID =DetalleCuenta.ID and ProductosCombos.Cant>0)) INNER JOIN Productos ON ProductosCombos.ProductoID= Productos.ID)" & _
                    " inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)" & _
                    " inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID   " & _
                    " where " & _
                    " DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & " and  " & _
                    " (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " ) " & _
                    " group by Familias.Descripcion,TiposProductos.Descripcion,Productos.Nombre,ProductosCombos.PrecioUni  "
                End If
            Else
                ' General layout for all other styles with no client selected. It is the only
                ' branch that adds the optional profit column and the client exclusion filter; the
                ' exclusion is in the first half only, so deleted lines are not filtered by
                ' client.
                sqlClientes = " select 'Local' as Suc, Familias.Descripcion as Familia, TiposProductos.Descripcion as Categorias," & _
                " Productos.Codigo as Codigo, Productos.Nombre as Producto," + sql_Cerrada + " as Tipo" & _
                ",( " + sqlStocks + " ) as Stock, " & _
                " round(sum(DetalleCuenta.Cantidad),2) as Cantidad, " + sql_Cortesia + " as Cortesias, avg(DetalleCuenta.PrecioUnit) as 'Precio Unit',  " & _
                " round(sum( DetalleCuenta.Pago),1) as Pagado, round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo" & selectUtilidad & ", " & _
                " sum((DetalleCuenta.PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Pago + DetalleCuenta.Debe)) as Descuento,'' as PC  " & _
                " from ((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID)" & _
                " inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID) " & _
                " inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID " & _
                " where  DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & " and  " & _
                "  (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " )  " & sqlFechas & _
                " group by Familias.Descripcion,TiposProductos.Descripcion,Productos.Codigo,Productos.Nombre, " & sql_Cerrada & ",( " + sqlStocks + " )  " & _
                "    union   " & _
                " select 'Local' as Suc, Familias.Descripcion as Familia, TiposProductos.Descripcion as Categorias,Productos.Codigo as Codigo,Productos.Nombre as Producto,'Borradas',( " + sqlStocks + " ) as Stock,  " & _
                " round(sum(DetalleCuenta.Cantidad),2)  as Cantidad,0.0 as cortesias, avg(DetalleCuenta.PrecioUnit) as 'Precio Unit',  " & _
                " round(sum( DetalleCuenta.Pago),1) as Pagado,round(sum( DetalleCuenta.Debe),1) as Debe , round(sum( DetalleCuenta.Costo),1) as Costo" & selectUtilidad & " ,0.0 as descuento,'' as PC    " & _
                " from  (((DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID )" & _
                " inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID " & _
                " where  DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(True) & " and  " & _
                " (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " ) " & _
                " group by Familias.Descripcion,TiposProductos.Descripcion,Productos.Codigo,Productos.Nombre,( " + sqlStocks + " ) "



                ' Combo rows for the general layout. Their decimal literals (0.0) line up with the
                ' numeric columns of the halves above.
                If chbCombos.Checked = True Then

                    ' For this style the combo Precio Unit is fixed at 0 and PrecioUni is not
                    ' grouped, so the same component sold at different prices folds into one row.
                    ' Every other style keeps a row per component price.
                    If gStyleBoliches1 = styleBolichesId.OBJAN Then

                        sqlClientes = sqlClientes & _
                        "  union   " & _
                        " select 'Local' as Suc, Familias.Descripcion as Familia,TiposProductos.Descripcion + ' - COMBOS'  ,Productos.Codigo as Codigo,Productos.Nombre as Producto,'Combos',0.0 as Stock,  " & _
                        "round(sum(DetalleCuenta.Cantidad),2) as Cantidad,0.0 as cortesias, 0  as 'Precio Unit',  " & _
                        " 0 as Pagado,  0 as Debe, 0 as Costo ,0,'' as PC" & _
                        "    from ((((DetalleCuenta inner join ProductosCombos on (ProductosCombos.DetalleCuentaID =DetalleCuenta.ID and ProductosCombos.Cant>0)) INNER JOIN Productos ON ProductosCombos.ProductoID= Productos.ID)" & _
                        " inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)" & _
                        " inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID   " & _
                        " where  DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & " and  " & _
                        " (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " ) " & _
                        " group by Familias.Descripcion,TiposProductos.Descripcion,Productos.Codigo,Productos.Nombre "
                    Else
                        sqlClientes = sqlClientes & _
                        "  union   " & _
                        " select 'Local' as Suc, Familias.Descripcion as Familia,TiposProductos.Descripcion + ' - COMBOS'  ,Productos.Codigo as Codigo,Productos.Nombre as Producto,'Combos',0.0 as Stock,  " & _
                        "round(sum(DetalleCuenta.Cantidad),2) as Cantidad,0.0 as cortesias, ProductosCombos.PrecioUni  as 'Precio Unit',  " & _
                        " 0 as Pagado,  0 as Debe, 0 as Costo ,0,'' as PC" & _
                        "    from ((((DetalleCuenta inner join ProductosCombos on (ProductosCombos.DetalleCuentaID =DetalleCuenta.ID and ProductosCombos.Cant>0)) INNER JOIN Productos ON ProductosCombos.ProductoID= Productos.ID)" & _
                        " inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)" & _
                        " inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID   " & _
                        " where  DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & " and  " & _
                        " (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " ) " & _
                        " group by Familias.Descripcion,TiposProductos.Descripcion,Productos.Codigo,Productos.Nombre,ProductosCombos.PrecioUni  "
                    End If

                End If
            End If
        End If
        ' The consolidated flag is passed through so the data layer chooses the source. The table
        ' must be named after the form caption because the summary rows below find their table
        ' descriptor with GetTableDescriptor(Me.Text).
        DtReporteGeneral = BD.ConsultaVerParaReporte(sqlClientes, ReportesConsolidados)
        DtReporteGeneral.TableName = Me.Text

        ' For these two styles, and only when the configured description equals the literal below,
        ' rows whose Producto is "Servicio" are removed for every user except _PersonalID 2 and
        ' 42.
        If gStyleBoliches1 = styleBolichesId.LA_MOSCA _
            Or gStyleBoliches1 = styleBolichesId.YALL Then
            Dim ctlConfig As New ctlConfiguraciones
            If ctlConfig.devolverDescripcion() = "Bar Ejemplo Norte" Then
                If _PersonalID = 2 Or _PersonalID = 42 Then
                Else
                    ' Delete marks rows instead of taking them out of the loop's range at once, so
                    ' the index walk runs on the row count read at the start.
                    For i As Integer = 0 To DtReporteGeneral.Rows.Count - 1
                        If DtReporteGeneral.Rows(i)("Producto") = "Servicio" Then
                            DtReporteGeneral.Rows(i).Delete()
                        End If
                    Next
                End If
            End If
        End If

        ' Binding happens after any row removal, so the grid and the totals computed from it never
        ' include the deleted service rows.
        GridGroupingControl1.DataSource = DtReporteGeneral

        ' For this style a label shows the total cost plus 8% and 2% of it, each rounded to one
        ' decimal. Example: cost total 1000 shows 1000, 80 and 20. The "1=1" filter matches every
        ' row.
        If gStyleBoliches1 = styleBolichesId.PRODUCCION Then
            Dim val As Double
            val = DtReporteGeneral.Compute("Sum(Costo)", "1=1")
            LblResultados.Text = "Precio Produccion:" & Math.Round(val, 1) & vbNewLine & " " & "8 %:" & Math.Round(val * 0.08, 1) & vbNewLine & " " & "2 %:" & Math.Round(val * 0.02, 1)
        End If

        If ReportesConsolidados = False Then
            ' The branch column is always 'Local' in these queries, so it is shown only in
            ' consolidated mode.
            GridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Suc")
        End If

        For Each descriptor As GridColumnDescriptor In GridGroupingControl1.TableDescriptor.Columns
            descriptor.AllowFilter = True
        Next
        ' Selection is switched off while groups are expanded and styled and the chart is wired,
        ' and set back to multi-extended selection at the end of the method.
        GridGroupingControl1.TableModel.Options.AllowSelection = GridSelectionFlags.None
        GridGroupingControl1.TableModel.Options.ListBoxSelectionMode = System.Windows.Forms.SelectionMode.None
        GridGroupingControl1.Table.ExpandAllGroups()
        GridGroupingControl1.Table.ExpandAllRecords()
        GridGroupingControl1.Appearance.AnyCell.AutoSize = True

        ' Group caption rows use the record background and record row height, and get a top
        ' border, so groups read as separated blocks of normal rows.
        GridGroupingControl1.Appearance.GroupCaptionCell.BackColor = GridGroupingControl1.Appearance.RecordFieldCell.BackColor
        GridGroupingControl1.Appearance.GroupCaptionCell.Borders.Top = New GridBorder(GridBorderStyle.Standard)
        GridGroupingControl1.Appearance.GroupCaptionCell.CellType = "Static"
        GridGroupingControl1.TableOptions.CaptionRowHeight = GridGroupingControl1.TableOptions.RecordRowHeight
        GridGroupingControl1.ChildGroupOptions.ShowAddNewRecordBeforeDetails = False
        GridGroupingControl1.TableOptions.GridLineBorder = New GridBorder(GridBorderStyle.Solid, Color.FromArgb(208, 215, 229), GridBorderWeight.Thin)
        GridGroupingControl1.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = False
        GridGroupingControl1.TopLevelGroupOptions.ShowCaption = False

        ' The summary row named "Sum" is the one later used as the group caption summary. Each
        ' summary uses a double aggregate over one column with the format ##.#0.
        Dim summaryColumnDescriptor1 As GridSummaryColumnDescriptor = New GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Pagado", "{Sum:##.#0}")
        Dim summaryRowDescriptor1 As GridSummaryRowDescriptor = New GridSummaryRowDescriptor("Sum", "Pagado", summaryColumnDescriptor1)
        summaryRowDescriptor1.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        summaryRowDescriptor1.Appearance.AnyCell.BackColor = Color.Cornsilk
        GridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor1)

        ' The same pattern repeats for Debe, Descuento and Costo. Every summary row is added to
        ' the descriptor found by the form caption that was given to the table as its name.
        Dim summaryColumnDescriptor2 As GridSummaryColumnDescriptor = New GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Debe", "{Sum:##.#0}")
        Dim summaryRowDescriptor2 As GridSummaryRowDescriptor = New GridSummaryRowDescriptor("Debe", "Deben", summaryColumnDescriptor2)
        summaryRowDescriptor2.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        summaryRowDescriptor2.Appearance.AnyCell.BackColor = Color.Cornsilk
        GridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor2)

        Dim summaryColumnDescriptor3 As GridSummaryColumnDescriptor = New GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Descuento", "{Sum:##.#0}")
        Dim summaryRowDescriptor3 As GridSummaryRowDescriptor = New GridSummaryRowDescriptor("Descuento", "Descuento", summaryColumnDescriptor3)
        summaryRowDescriptor3.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        summaryRowDescriptor3.Appearance.AnyCell.BackColor = Color.Cornsilk
        GridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor3)

        Dim summaryColumnDescriptor4 As GridSummaryColumnDescriptor = New GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Costo", "{Sum:##.#0}")
        Dim summaryRowDescriptor4 As GridSummaryRowDescriptor = New GridSummaryRowDescriptor("Costo", "Costo", summaryColumnDescriptor4)
        summaryRowDescriptor4.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        summaryRowDescriptor4.Appearance.AnyCell.BackColor = Color.Cornsilk
        GridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor4)

        ' Group captions show "{RecordCount} Items" and use the "Sum" row defined above, without
        ' summary cells in the caption itself.
        GridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False
        GridGroupingControl1.ChildGroupOptions.ShowSummaries = True
        GridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"

        ' The covered-range handler is attached after the summaries exist and before
        ' captionCoverCols is set; 2 is the value this method gives that field.
        AddHandler GridGroupingControl1.TableModel.QueryCoveredRange, AddressOf TableModel_QueryCoveredRange

        captionCoverCols = 2

        ButRepGrupal.Visible = True

        ' The totals button is offered only when the database is not in Access mode; for one style
        ' its caption becomes "Totales".
        If ConfigToptech.configuration.gMODO_ACCESS = False Then
            If gStyleBoliches1 = styleBolichesId.TOTTO Then
                butVentasTotales.Text = "Totales"
            End If
            butVentasTotales.Visible = True
        Else
            butVentasTotales.Visible = False
        End If

        ' The Cortesias column is hidden when its total over all rows is 0 or less. Every query
        ' branch returns that column, so the lookup by name finds it in each layout.
        If DtReporteGeneral.AsEnumerable().Sum(Function(fila) Convert.ToDouble(fila("Cortesias"))) > 0 Then
        Else
            GridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Cortesias")
        End If


        ' For this style the stock and discount columns are hidden as well; the data stays in the
        ' table and only visibility changes.
        If gStyleBoliches1 = styleBolichesId.MONO_CAFE_COCINA_BAR_GALLERY Then
            GridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Stock")
            GridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Descuento")
        End If

        ' The chart uses a custom palette of eight colors and whole-number Y axis labels.
        ChartControl1.CustomPalette = New Color() {Color.FromArgb(17, 158, 218), Color.FromArgb(222, 62, 108), Color.FromArgb(252, 218, 33), Color.Cyan, Color.BlueViolet, Color.Brown, Color.Chocolate, Color.RoyalBlue}
        ChartControl1.Palette = ChartColorPalette.Custom
        ChartControl1.PrimaryYAxis.Format = "n0"
        ChartControl1.PrimaryYAxis.Title = "Total"
        ChartControl1.PrimaryYAxis.TitleColor = Color.DarkBlue
        ChartControl1.PrimaryYAxis.TitleFont = New System.Drawing.Font("Segoe UI", 10, System.Drawing.FontStyle.Bold)
        ChartControl1.PrimaryXAxis.Title = "Producto - Items"
        ChartControl1.PrimaryXAxis.TitleColor = Color.DarkBlue
        ChartControl1.PrimaryXAxis.TitleFont = New System.Drawing.Font("Segoe UI", 10, System.Drawing.FontStyle.Bold)
        ChartControl1.ColumnWidthMode = ChartColumnWidthMode.DefaultWidthMode


        ' Attached before the chart is wired, so group-by requests made after the wiring also go
        ' through the handler.
        AddHandler GridGroupingControl1.TableControlQueryAllowGroupByColumn, AddressOf gridGroupingControl1_TableControlQueryAllowGroupByColumn

        ' The helper draws a column chart from the grid: one category per Producto and a single
        ' series for Cantidad. With real-time update, later changes in the grid are meant to show
        ' up in the chart.
        charthelp.RealTimeUpdate = True
        charthelp.ViewType = ViewType.Column

        Dim seriesCollection As ArrayList = New ArrayList()

        seriesCollection.Add("Cantidad")

        charthelp.Wire(GridGroupingControl1, ChartControl1, "Producto", seriesCollection)

        ChartControl1.Refresh()

        GridGroupingControl1.TableModel.Options.AllowSelection = GridSelectionFlags.Any
        GridGroupingControl1.TableModel.Options.ListBoxSelectionMode = SelectionMode.MultiExtended

    End Sub


End Class
