' Builds a stock-movement report for one warehouse and a date-and-time range, and shows it in a
' Syncfusion grouping grid. Loading the form fills the warehouse, category and product combos and
' sets default dates, and picking a category refills the product combo through the shared ctlPro.
' Button1 chooses one of four SQL texts, runs it through BD.ConsultaVer and binds the resulting
' DataTable to the grid. A product value of 0 gives a per-product summary for the warehouse, and
' any other product gives a dated list of that product's movements. The gMODO_ACCESS flag picks
' Access syntax (iif, nested join parentheses) or CASE WHEN syntax.
Imports ControlConsumoLib
Public Class frmReporteMovimientosProductos

    ''' <summary>
    ''' A single instance is shared by the load, category-change and Button1 handlers, so the
    ''' category id stored by SetTipoProductoID stays on it between events.
    ''' </summary>
    Private ReadOnly ctlPro As New ctlProductos
    ''' <summary>
    ''' Created again each time the form loads.
    ''' </summary>
    Dim filter As Syncfusion.GridHelperClasses.GridOffice2007Filter
    ''' <summary>
    ''' Runs for each grid cell as it is drawn, so it only adjusts style and never touches the bound
    ''' data.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(ByVal sender As Object, _
            ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) _
            Handles GridGroupingControl2.QueryCellStyleInfo


        ' Only cells whose TableCellType equals one of the two numeric values cast here are
        ' changed. They get the Static cell type, which displays a value without an editor.
        If e.TableCellIdentity.TableCellType = CType(25, Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType) _
                         OrElse e.TableCellIdentity.TableCellType = _
                         CType(26, Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType) Then
            e.Style.CellType = "Static"


            ' These three column names exist only in the single-product queries, so the summary
            ' layout (CantActual, Compra, Ajuste, Traspaso) keeps the grid's default format.
            ' "##.###" shows up to three decimals without padded zeros, using the culture's
            ' decimal separator: 12.5 shows as 12.5 and 3.14159 as 3.142.
            If e.TableCellIdentity.Column.MappingName = "Entro" Or e.TableCellIdentity.Column.MappingName = "Salio" Or e.TableCellIdentity.Column.MappingName = "Actual" Then
                e.Style.Format = "##.###"
            End If

        End If

    End Sub
    ''' <summary>
    ''' Defaults both date pickers to a 30-day window. The time pickers are not set here, yet
    ''' Button1 combines each date with its time picker's time.
    ''' </summary>
    Private Sub frmReporteProductosInventarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        filter = New Syncfusion.GridHelperClasses.GridOffice2007Filter()
        Try

            Dim ctlAlm As New ctlAlmacenes
            RellenarComboBox(cboAlmacen, ctlAlm.DevolverTodosAlmacenesInternos(-1, Nothing), False, "")
            ' Throws if the warehouse list came back empty. The Catch then shows the message, and
            ' the category and product combos are left unfilled.
            cboAlmacen.SelectedIndex = 0
            ' Before the hour held in VariableGeneral._horaCierreTurno, the range ends now; from
            ' that hour on, it ends one day ahead. If the field were 6, a load at 03:00 ends today
            ' and a load at 10:00 ends tomorrow.
            If Now.Hour < VariableGeneral._horaCierreTurno Then
                dtpHastaDate.Value = Now
                dtpDesdeDate.Value = Now.AddDays(-30)
            Else
                dtpDesdeDate.Value = Now.AddDays(-30)
                dtpHastaDate.Value = Now.AddDays(1)
            End If
            RellenarComboBox(cboTipoProducto, ctlPro.devolverTipoProductosPorDescripcion(), False, "")
            RellenarComboBox(cboProductoID, ctlPro.ToReturnProductos(), True, "Todos")
        Catch ex As Exception
            ' Any failure while filling the combos only shows its message, and the form stays open
            ' with whatever was filled before the error.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the product combo limited to the chosen category, and records the category on ctlPro.
    ''' </summary>
    Private Sub cboTipoProducto_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cboTipoProducto.SelectedValueChanged
        ' While the combo is still being bound, SelectedValue can hold the whole DataRowView
        ' instead of the key. Comparing that with 0 would fail, so such events are ignored.
        If TypeOf (cboTipoProducto.SelectedValue) Is DataRowView Then
            Exit Sub
        End If
        ' The empty Catch swallows any error here, leaving the product list as it was.
        Try
            ' The late-bound comparison treats any positive key as a real category. Zero or less
            ' clears the stored category and reloads every product.
            If cboTipoProducto.SelectedValue > 0 Then
                ctlPro.SetTipoProductoID(cboTipoProducto.SelectedValue)
                RellenarComboBox(cboProductoID, ctlPro.ToReturnProductosByTipo(cboTipoProducto.SelectedValue), True, "Todos")
            Else
                ctlPro.SetTipoProductoID(0)
                RellenarComboBox(cboProductoID, ctlPro.ToReturnProductos(), True, "Todos")
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub menuItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds and runs the report query from the current combo and picker values. Errors are not
    ''' caught here.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Unbinding first means a query that throws leaves an empty grid instead of the previous
        ' report.
        Me.GridGroupingControl2.DataSource = Nothing
        Dim dt As DataTable
        Dim selectStock As String = ""
        ' Warehouse 0 takes its stock expression from ctlPro. Any other warehouse uses the
        ' per-warehouse column of Productos, so warehouse 3 gives Stock3. The same SelectedValue
        ' is also pasted into every AlmacenId filter below, including when it is 0.
        If cboAlmacen.SelectedValue = 0 Then
            selectStock = ctlPro.devolverStocksXXX()
        Else
            selectStock = "Stock" & cboAlmacen.SelectedValue
        End If
        ' Product 0 gives the summary across all products; any other value gives the dated
        ' movement list for that one product.
        If cboProductoID.SelectedValue = 0 Then


            ' Value 1 selects Access syntax, which needs each extra join wrapped in parentheses
            ' and uses iif. The other branch must return the same columns, so edits belong in
            ' both.
            If CType(ConfigRennelor.configuration.gMODO_ACCESS, Integer) = 1 Then
                ' Every product is left-joined to its category and to three subqueries grouped by
                ' product name: tab1 sums purchase quantities for this warehouse by FechaEntrega,
                ' tab2 sums adjustments by Fecha, and tab3 nets transfers. Each date bound
                ' combines a date picker's date with its time picker's time, CaracterFecha wraps
                ' each literal, and BETWEEN includes both ends. A product with no movement of a
                ' kind gets null in that column from the left join. In tab3, quantity leaving this
                ' warehouse (AlmacenId) counts negative and arriving (AlmacenId2) positive: 10 out
                ' and 4 in gives -6.
                dt = BD.ConsultaVer("Select TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, " & selectStock & " As CantActual, Compra, Ajuste, Traspaso" & _
                                   "		from	" & _
                                   "	(((Productos left join TiposProductos on TiposProductos.TipoProductoId=Productos.TipoProductoId ) left join" & _
                                   "		(Select Productos.Nombre, sum(cantidad) As Compra from (DetalleProductosCompra inner join Productos On Productos.Id=DetalleProductosCompra.ProductoID) " & _
                                   " inner join Compras on (Compras.CompraID=DetalleProductosCompra.CompraID and Compras.AlmacenId=" & cboAlmacen.SelectedValue & " )" & _
                                   " where FechaEntrega between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " group by 	" & _
                                   "	Productos.Nombre ) As tab1 On Productos.Nombre= tab1.Nombre	" & _
                                   "	)   left  join 	" & _
                                   "	(Select  Productos.Nombre ,sum(cantidad) As Ajuste   from (DetallesAjustes inner join Ajustes On " & _
                                   "(Ajustes.AjusteID = DetallesAjustes.AjusteID and Ajustes.AlmacenID= " & cboAlmacen.SelectedValue & "))  inner join Productos On Productos.Id=DetallesAjustes.ProductoID" & _
                                   " where  Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " 	" & _
                                   "	group by  Productos.Nombre ) As tab2 On Productos.Nombre=Tab2.Nombre	" & _
                                   "	)   left  join 	" & _
                                   "	(Select  Productos.Nombre ,   sum( iif(AlmacenId=" & cboAlmacen.SelectedValue & " ,cantidad*-1,iif(AlmacenId2=" & cboAlmacen.SelectedValue & " ,cantidad,0))) As Traspaso  from ( DetallesTraspasos  inner join Traspasos On Traspasos.TraspasoID = DetallesTraspasos.TraspasoID)  inner join Productos On Productos.Id=DetallesTraspasos.ProductoID where " & _
                                   " Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " group by " & _
                                   " Productos.Nombre)  As tab3 On Productos.Nombre= tab3.Nombre	")
            Else

                ' Same summary in CASE WHEN syntax with flatter join parentheses. The column names
                ' and sums match the Access text, so the grid sees the same layout in either mode.
                dt = BD.ConsultaVer("Select TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, " & selectStock & " As CantActual, Compra, Ajuste, Traspaso" & _
                        "		from	" & _
                        "	((Productos left join TiposProductos on TiposProductos.TipoProductoId=Productos.TipoProductoId  left join" & _
                        "		(Select Productos.Nombre, sum(cantidad) As Compra from DetalleProductosCompra inner join Productos On Productos.Id=DetalleProductosCompra.ProductoID inner join Compras on Compras.CompraID=DetalleProductosCompra.CompraID and Compras.AlmacenId=" & cboAlmacen.SelectedValue & " " & _
                        " where FechaEntrega between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " group by 	" & _
                        "	Productos.Nombre ) As tab1 On Productos.Nombre= tab1.Nombre	" & _
                        "	)   left  join 	" & _
                        "	(Select  Productos.Nombre ,sum(cantidad) As Ajuste   from (DetallesAjustes inner join Ajustes On Ajustes.AjusteID = DetallesAjustes.AjusteID and Ajustes.AlmacenID= " & cboAlmacen.SelectedValue & ")  inner join Productos On Productos.Id=DetallesAjustes.ProductoID" & _
                        " where  Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " 	" & _
                        "	group by  Productos.Nombre ) As tab2 On Productos.Nombre=Tab2.Nombre	" & _
                        "	)   left  join 	" & _
                        "	(Select  Productos.Nombre ,    sum(case when AlmacenId=" & cboAlmacen.SelectedValue & "  then cantidad*-1 else   case when AlmacenId2=" & cboAlmacen.SelectedValue & "  then cantidad else   0 end  end  )  As Traspaso  from ( DetallesTraspasos  inner join Traspasos On Traspasos.TraspasoID = DetallesTraspasos.TraspasoID)  inner join Productos On Productos.Id=DetallesTraspasos.ProductoID where " & _
                        " Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " group by " & _
                        " Productos.Nombre)  As tab3 On Productos.Nombre= tab3.Nombre	")

            End If

        Else

            ' The single-product branch stacks several SELECTs with UNION into columns Tipo,
            ' Fecha, Entro, Salio and Actual, ordered by Fecha.
            If CType(ConfigRennelor.configuration.gMODO_ACCESS, Integer) = 1 Then


                ' Purchases are summed per delivery date. Adjustments split the signed quantity,
                ' so -5 gives Entro 0 and Salio 5, with Actual taken from CantidadFinal. Transfers
                ' are not filtered by warehouse: arriving here fills Entro, leaving fills Salio,
                ' and a transfer touching neither side shows 0 and 0. Preprocessing source rows
                ' count as Salio, and target rows as Entro. Three aggregate rows dated now total
                ' sale uses, production uses and sales. With no matches, each still yields one row
                ' with a null total. UNION drops exact duplicates, so two identical adjustments on
                ' the same Fecha appear once.
                dt = BD.ConsultaVer("select 'Compra' as Tipo, FechaEntrega as Fecha, sum(cantidad) as Entro, 0 as Salio ,0 as Actual " & _
                        " from DetalleProductosCompra " & _
                        " inner join Compras on (DetalleProductosCompra.CompraID =Compras.CompraID  and Compras.AlmacenId=" & cboAlmacen.SelectedValue & ") where ProductoID =  " & cboProductoID.SelectedValue & "   and FechaEntrega between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " group by FechaEntrega " & _
                        " union " & _
                        " select 'Ajuste', Ajustes.Fecha, iif(cantidad>0,cantidad,0) as Entro,  iif(cantidad<0,cantidad*-1,0) as salio, CantidadFinal " & _
                        " from DetallesAjustes inner join Ajustes on (Ajustes.AjusteID = DetallesAjustes.AjusteID   and Ajustes.AlmacenId=" & cboAlmacen.SelectedValue & " )  " & _
                        " where ProductoID = " & cboProductoID.SelectedValue & " " & _
                        " and Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & "" & _
                        " union " & _
            " select 'Traspaso', Traspasos.Fecha, iif(AlmacenId2=" & cboAlmacen.SelectedValue & ",cantidad,0) as Entro,  iif(AlmacenId=" & cboAlmacen.SelectedValue & ",cantidad,0) as salio, iif(AlmacenId2=" & cboAlmacen.SelectedValue & ",0,CantidadFinal) " & _
                        " from DetallesTraspasos  inner join Traspasos on Traspasos.TraspasoID = DetallesTraspasos.TraspasoID   where ProductoID =  " & cboProductoID.SelectedValue & "   and Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & "" & _
                        " union " & _
                        " select 'PreProcesamiento', Preprocesamientos.Fecha,0 as Entro, cantidad  as salio , 0" & _
                        " from PreprocesamientosDe  inner join Preprocesamientos  on (PreprocesamientosDe.PreprocesamientoID  = Preprocesamientos.PreprocesamientoID  and Preprocesamientos.AlmacenId=" & cboAlmacen.SelectedValue & " )  where ProductoID =  " & cboProductoID.SelectedValue & "  " & _
                        " and Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & "" & _
                        " union " & _
                        " select 'PreProcesamiento', Preprocesamientos.Fecha,cantidad as Entro, 0 as salio , 0" & _
                        " from PreprocesamientosPara inner join Preprocesamientos  on ( PreprocesamientosPara.PreprocesamientoID = Preprocesamientos.PreprocesamientoID and Preprocesamientos.AlmacenId=" & cboAlmacen.SelectedValue & ")  where ProductoID =  " & cboProductoID.SelectedValue & "  " & _
                        " and Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " " & _
                         " union " & _
                         " select 'Usos en Ventas ese rango', " & VariableGeneral.ArmarFecha(Now) & ", 0, sum(ProductosUsos.Cantidad), 0 " & _
            " from ProductosUsos inner join DetalleCuenta on ProductosUsos.DetalleCuentaID = DetalleCuenta.ID " & _
" where ProductosUsos.ProductoID = " & cboProductoID.SelectedValue & "  " & _
" and DetalleCuenta.Hora between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " " & _
" union " & _
"select 'Usos en Produccion en ese rango', " & VariableGeneral.ArmarFecha(Now) & ", 0, sum(ProductosUsos.Cantidad), 0 " & _
     " from ProductosUsos   " & _
     " where ProductosUsos.ProduccionID is not null and ProductosUsos.ProductoID = " & cboProductoID.SelectedValue & "  " & _
     " and Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " " & _
" union " & _
                         " select 'Ventas en ese rango', " & VariableGeneral.ArmarFecha(Now) & ", 0, sum(DetalleCuenta.Cantidad), 0 " & _
            " from DetalleCuenta  " & _
" where DetalleCuenta.ProductoID = " & cboProductoID.SelectedValue & "  " & _
" and DetalleCuenta.Hora between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " " & _
" union select 'Inventario Actual " & Replace(cboAlmacen.Text, "'", "''") & "', " & VariableGeneral.ArmarFecha(Now) & ", 0, 0, " & selectStock & " as Stock1 from Productos where ID =  " & cboProductoID.SelectedValue & " order by Fecha")

            Else
                ' Same movement list in CASE WHEN syntax, plus a Comentario column. Purchases are
                ' grouped by FechaEntrega and Comentarios, so two deliveries on one date with
                ' different comments become two rows. The other branches fill Comentario with ''.
                ' Only this text excludes sales lines whose Borrada equals armarBolean(0)'s
                ' opposite, keeping those that match it. The final row doubles any apostrophe in
                ' the warehouse name so it stays inside its string literal, and it carries the
                ' current stock in the Actual position. Rows dated now sort after every movement
                ' dated earlier.
                dt = BD.ConsultaVer("select 'Compra' as Tipo, FechaEntrega as Fecha, sum(cantidad) as Entro, 0 as Salio ,0 as Actual,Compras.Comentarios  as Comentario " & _
                       " from DetalleProductosCompra " & _
                       " inner join Compras on DetalleProductosCompra.CompraID =Compras.CompraID  and Compras.AlmacenId=" & cboAlmacen.SelectedValue & "  where ProductoID =  " & cboProductoID.SelectedValue & "   and FechaEntrega between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " group by FechaEntrega, Comentarios   " & _
                       " union " & _
                       " select 'Ajuste', Ajustes.Fecha, case when cantidad>0 then cantidad else 0 end as Entro,  case when cantidad<0 then cantidad*-1 else 0 end as salio,CantidadFinal,'' " & _
                       " from DetallesAjustes inner join Ajustes on Ajustes.AjusteID = DetallesAjustes.AjusteID   and Ajustes.AlmacenId=" & cboAlmacen.SelectedValue & " where ProductoID = " & cboProductoID.SelectedValue & "  and Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & "" & _
                       " union " & _
                       " select 'Traspaso', Traspasos.Fecha,  case when AlmacenId2=" & cboAlmacen.SelectedValue & " then cantidad else 0 end as Entro,  case when AlmacenId=" & cboAlmacen.SelectedValue & " then cantidad else 0 end as salio,  case when AlmacenId2=" & cboAlmacen.SelectedValue & " then 0 else CantidadFinal end  ,'' " & _
                       " from DetallesTraspasos  inner join Traspasos on Traspasos.TraspasoID = DetallesTraspasos.TraspasoID   where ProductoID =  " & cboProductoID.SelectedValue & "   and Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & "" & _
                       " union " & _
                       " select 'PreProcesamiento', Preprocesamientos.Fecha,0 as Entro, cantidad  as salio , 0,''" & _
                       " from PreprocesamientosDe  inner join Preprocesamientos  on PreprocesamientosDe.PreprocesamientoID  = Preprocesamientos.PreprocesamientoID and Preprocesamientos.AlmacenId=" & cboAlmacen.SelectedValue & "  where ProductoID =  " & cboProductoID.SelectedValue & "  " & _
                       " and Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & "" & _
                       " union " & _
                       " select 'PreProcesamiento', Preprocesamientos.Fecha,cantidad as Entro, 0 as salio , 0,''" & _
                       " from PreprocesamientosPara inner join Preprocesamientos  on PreprocesamientosPara.PreprocesamientoID  = Preprocesamientos.PreprocesamientoID and Preprocesamientos.AlmacenId=" & cboAlmacen.SelectedValue & "  where ProductoID =  " & cboProductoID.SelectedValue & "  " & _
                       " and Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " " & _
                       " union " & _
                        " select 'Usos en Ventas en ese rango', " & VariableGeneral.ArmarFecha(Now) & ", 0, sum(ProductosUsos.Cantidad), 0,'' " & _
            " from ProductosUsos inner join DetalleCuenta on ProductosUsos.DetalleCuentaID = DetalleCuenta.ID " & _
                            " where ProductosUsos.ProductoID = " & cboProductoID.SelectedValue & "  " & _
                            " and DetalleCuenta.Hora between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " " & _
                            " union " & _
                       "select 'Usos en Produccion en ese rango', " & VariableGeneral.ArmarFecha(Now) & ", 0, sum(ProductosUsos.Cantidad), 0,'' " & _
                            " from ProductosUsos   " & _
                            " where ProductosUsos.ProduccionID is not null and ProductosUsos.ProductoID = " & cboProductoID.SelectedValue & "  " & _
                            " and Fecha between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " " & _
" union " & _
               " select 'Ventas Totales en ese rango', " & VariableGeneral.ArmarFecha(Now) & ", 0, sum(DetalleCuenta.Cantidad), 0,'' " & _
            " from DetalleCuenta  " & _
        " where DetalleCuenta.ProductoID = " & cboProductoID.SelectedValue & "  and DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & " and DetalleCuenta.Hora between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " " & _
                       " union select 'Inventario Actual " & Replace(cboAlmacen.Text, "'", "''") & "', " & VariableGeneral.ArmarFecha(Now) & ", 0, 0, " & selectStock & ",'' from Productos where ID =  " & cboProductoID.SelectedValue & " order by Fecha")
            End If


        End If


        dt.TableName = Me.Text & " - " & cboProductoID.Text
        ' Binding rebuilds the grid's TableDescriptor from the new table's columns, so the loop
        ' below must run after this line.
        GridGroupingControl2.DataSource = dt

        ' Enables filtering on every column of the table that was just bound, whichever of the
        ' four query layouts produced it.
        For Each columnDescriptor As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In Me.GridGroupingControl2.TableDescriptor.Columns
            columnDescriptor.AllowFilter = True
        Next
    End Sub



    ''' <summary>
    ''' Lets the user pick a product from a search dialog instead of the combo list.
    ''' </summary>
    Private Sub butBuscar_Click(sender As System.Object, e As System.EventArgs) Handles butBuscar.Click
        Dim f As New FormBuscarProductos
        f._desdeVentas = False
        f._SinPreparacion = True
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Setting Text makes the combo select the item with that display name, which is what
            ' Button1 later reads through SelectedValue.
            cboProductoID.Text = f.resultadoNombre
        End If
    End Sub

End Class
