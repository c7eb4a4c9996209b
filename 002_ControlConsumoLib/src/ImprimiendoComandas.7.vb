' Builds and prints the end-of-shift sales report on the printer object p, queried from the
' database for the period between the two dates. SoloEfectivoCierre first runs every query: the
' totals of paid, owed, cancelled and courtesy lines, the cash count (arqueo) for the matching
' shift, advances, expenses, invoices and payments by account. It then writes the report in a
' fixed order: the header, the opening amounts, the collections, the debts, the final amounts, the
' breakdowns of other accounts and, for two styles, the cash count section. The global
' gStyleBoliches1 and the caller's desdeReporteVentas flag decide which machines are counted and
' which sections print. gMODO_ACCESS picks the Access SQL form or the SQL Server form where the
' two differ.
Imports ConfigRennelor.configuration

Partial Public Module ImprimiendoComandas

    ''' <summary>
    ''' The caller passes in the cash, card, expense and "otros" totals. This method adds its own
    ''' database totals to them and prints the result. All SQL is built by joining strings. Dates go
    ''' through ArmarFecha and booleans through armarBolean, so the same text runs on both database
    ''' engines. p is late-bound, so at run time it must expose every printer method called in the
    ''' With block. cobradoTarjeta and montoIniBs/montoIniDolares are ByVal, so the changes made to
    ''' them here stay inside this call.
    ''' </summary>
    Public Sub SoloEfectivoCierre(ByVal p As Object, ByVal dtpDesdeDate As Date, ByVal dtpHastaDate As Date, ByVal Mesero As String, ByVal ObservacionTurno As String, ByVal montoIniBs As Double, ByVal montoIniDolares As Double, ByVal cobradoBs As Double, ByVal ventaBS As Double, ByVal compraDolares As Double, ByVal cobradoTarjeta As Double, ByVal gastadoBs As Double, ByVal gastadoDolares As Double, ByVal otrosBs As Double, ByVal otrosDolares As Double, ByRef ToEmail As String, ByVal ciego As Boolean, ByVal conCantidadPersonas As Boolean, ByVal PropinaTarjeta As Double, ByVal desdeReporteVentas As Boolean)

        Dim ctlImp As New ctlImpresoras
        Dim clsTi As New clsTipoCambio
        Dim ctlProd As New ctlProductos
        Dim ctlDetalle As New ctlDetalleCuenta

        ' Production is only summarised when this category lookup returns rows; otherwise
        ' tProduccion is never assigned.
        Dim tablaCatProduc As DataTable = ctlProd.devolverCategoriaProduccionPorDescripcion1
        Dim tProduccion As DataTable
        ' The machine name is the default filter for payments, invoices, advances and
        ' cancellations. The scope can be widened to every machine just below.
        Dim PCAct As String = My.Computer.Name
        Dim ctlPagos As New clsPagos
        ctlPagos._MaquinaPago = PCAct
        ' SQL fragment spliced into the WHERE clauses of the fast-food/style branch. By default it
        ' keeps only detail lines recorded on this PC.
        Dim bsReporte As String = " DetalleCuenta.PC  like '" & PCAct & "' "
        ' For style 290 the detail queries cover every machine. Invoices, advances and
        ' cancellations still use PCAct.
        If gStyleBoliches1 = 290 Then
            bsReporte = " 1=1 "
        End If
        ' From the sales report, and for styles 156 and 492, every filter becomes machine-wide.
        ' The fragment becomes the tautology " 1=1 ". PCAct and _MaquinaPago become "%%", which a
        ' LIKE comparison matches against any PC name.
        If desdeReporteVentas Or gStyleBoliches1 = 156 Or gStyleBoliches1 = 492 Then
            bsReporte = " 1=1 "
            ctlPagos._MaquinaPago = "%%"
            PCAct = "%%"
        End If

        ' Rounded to one decimal here. Every later use (the 339 line, the total collections and
        ' the final other-accounts amount) starts from this rounded value.
        Dim otrasCajas As Double = Math.Round(ctlPagos.DevolverEntreFechasPorMaquinaPorOtrasCuenta(dtpDesdeDate, dtpHastaDate), 1)
        Dim tdetallado As DataTable = ctlDetalle.DevolverReporteGrupal(dtpDesdeDate, dtpHastaDate, PCAct, " like ")
        Dim tdetalladoFactura As DataTable = ctlDetalle.DevolverFacturasConTarjeta(dtpDesdeDate, dtpHastaDate, ctlPagos._MaquinaPago)
        Dim totAntCan As Double = 0
        Dim totPersonas As Double = 0
        Dim dt As DataTable
        ' Both queries read the party size stored as text in Visitas.observacion. Only numeric
        ' values count, and only for visits with mesaID above 1.
        If conCantidadPersonas Then
            Try

                ' Access has no CAST, so the text is converted with CLng; SQL Server uses cast(...
                ' as float).
                If gMODO_ACCESS = 1 Then
                    dt = BD.ConsultaVer("select sum(CLng(observacion)) from Visitas " &
        "where ISNUMERIC(observacion)=1 and mesaID>1 And Fecha between " & ArmarFecha(dtpDesdeDate) & " And " & ArmarFecha(dtpHastaDate))
                Else

                    dt = BD.ConsultaVer("select sum(cast(observacion as float)) from Visitas " &
                            "where ISNUMERIC(observacion)=1 and mesaID>1 And Fecha between " & ArmarFecha(dtpDesdeDate) & " And " & ArmarFecha(dtpHastaDate))
                End If
                If dt.Rows.Count > 0 Then
                    ' totAntCan is the total number of people seated in the period. NZ turns a
                    ' NULL sum (no matching visits) into 0.
                    totAntCan = NZ(dt.Rows(0).Item(0), 0)
                End If

                ' This second query gives the spend per person: the summed pago+debe of the
                ' non-deleted lines, grouped per visit, divided by the summed party sizes. For
                ' example, 3 visits with 2, 3 and 5 people spending 100, 150 and 250 give 500 / 10
                ' = 50.
                If gMODO_ACCESS = 1 Then
                    dt = BD.ConsultaVer("select sum(monto) /sum(CLng(observacion)) from Visitas inner join
                                                    (select visitaId, sum(pago+debe) as monto from DetalleCuenta where (DetalleCuenta.Borrada =" & armarBolean(0) & ") group by visitaId) as tab1 on tab1.VisitaID = Visitas.ID
                                          where  ISNUMERIC(observacion)=1 And mesaID>1 And Fecha between " & ArmarFecha(dtpDesdeDate) & " And " & ArmarFecha(dtpHastaDate))

                Else

                    dt = BD.ConsultaVer("select sum(monto) /sum(cast(observacion as float)) from Visitas inner join
                                                    (select visitaId, sum(pago+debe) as monto from DetalleCuenta where (DetalleCuenta.Borrada =" & armarBolean(0) & ") group by visitaId) as tab1 on tab1.VisitaID = Visitas.ID
                                          where  ISNUMERIC(observacion)=1 And mesaID>1 And Fecha between " & ArmarFecha(dtpDesdeDate) & " And " & ArmarFecha(dtpHastaDate))
                End If


                ' The aggregate has no GROUP BY, so it returns one row, and Rows(0) exists even
                ' when nothing matches. totPersonas therefore holds the per-person average, not a
                ' head count.
                totPersonas = NZ(dt.Rows(0).Item(0), 0)

            Catch ex As Exception

            End Try
        End If
        If tablaCatProduc.Rows.Count > 0 Then
            ' Produced, discarded and recycled quantities for the period, summed per production
            ' category by the date of the production run.
            tProduccion = BD.ConsultaVer(" SELECT CategoriasProduccion.Nombre , sum(DetallesProduccion.Producida) as Producida, sum(DetallesProduccion.Eliminada) as Eliminada, sum(DetallesProduccion.Reciclada) as Reciclada  " &
                " FROM ((DetallesProduccion inner join Productos on DetallesProduccion.ProductoID=Productos.ID) inner join Produccion on Produccion.ProduccionID= DetallesProduccion.ProduccionID   ) inner join CategoriasProduccion on CategoriasProduccion.CategoriaProduccionID = Productos.CategoriaProduccionID   " &
                " WHERE  Produccion.Fecha between " & ArmarFecha(dtpDesdeDate) & " And " & ArmarFecha(dtpHastaDate) & "  group by CategoriasProduccion.Nombre ")

        End If
        Dim tVentReta As New DataTable
        ' Tables that both branches fill. tVentReta is filled only in the Else branch and
        ' otherwise stays an empty DataTable.
        Dim tablaNro0, tDeudores, externos, tablaNro, tablaNroDeudores, tablaNroFami, tablaNroCance, tablaNroCortesias As DataTable
        ' Fast-food mode and styles 166 and 292 use machine-filtered queries. Every other style
        ' counts all machines for sales, debts and courtesies.
        If gComidaRapida Or gStyleBoliches1 = 166 Or gStyleBoliches1 = 292 Then
            If gComidaRapida Then
                ' The inner query joins Pagos, which repeats a detail line once per payment. It
                ' therefore groups by DetalleCuenta.ID, takes min(Cantidad) to count the quantity
                ' once and sums Pagos.MontoBs for the amount collected. For example, a line with
                ' quantity 2 paid as 10 and 15 gives Cantidad 2, Pagado 25. The outer query then
                ' totals per product type and product.
                tablaNro0 = BD.ConsultaVer("select tab1.tipoProd,tab1.Producto,sum(tab1.Cantidad) as Cantidad, sum(tab1.Pagado) as Pagado, sum(tab1.Costo) as Costo from
                        ( select TiposProductos.Codigo as tipoProd,Productos.Nombre as Producto,  min( DetalleCuenta.Cantidad) as Cantidad,    sum( Pagos.MontoBs) as Pagado,  sum(DetalleCuenta.Costo) as Costo   from ((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)     inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID)  inner join Pagos on Pagos.DetalleCuentaID =DetalleCuenta.id  where  (" & bsReporte & " and DetalleCuenta.Pago>0 and DetalleCuenta.Borrada=" & armarBolean(0) & " and (DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ")) group by DetalleCuenta.ID , TiposProductos.Codigo ,Productos.Nombre ) as tab1
                     group by tab1.tipoProd,tab1.Producto  order by tipoProd ,Producto")

            ElseIf gStyleBoliches1 = 292 Then

                ' Same per-line deduplication as the fast-food query. Here the machine filter is
                ' applied to Pagos.MaquinaPago (where the payment was taken) instead of through
                ' bsReporte.
                tablaNro0 = BD.ConsultaVer("select tab1.tipoProd,tab1.Producto,sum(tab1.Cantidad) as Cantidad, sum(tab1.Pagado) as Pagado, sum(tab1.Costo) as Costo from
                        ( select TiposProductos.Codigo as tipoProd,Productos.Nombre as Producto,  min( DetalleCuenta.Cantidad) as Cantidad,    sum( Pagos.MontoBs) as Pagado,  sum( DetalleCuenta.Costo) as Costo   from ((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)     inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID)  inner join Pagos on Pagos.DetalleCuentaID =DetalleCuenta.id  where  (Pagos.MaquinaPago like '" & PCAct & "' and DetalleCuenta.Pago>0 and DetalleCuenta.Borrada=" & armarBolean(0) & " and (DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ")) group by DetalleCuenta.ID , TiposProductos.Codigo ,Productos.Nombre ) as tab1
                     group by tab1.tipoProd,tab1.Producto   order by tipoProd ,Producto")
            Else
                ' Style 166 has no payment join. Quantity and DetalleCuenta.Pago are summed
                ' directly per product type and product.
                tablaNro0 = BD.ConsultaVer(" select TiposProductos.Codigo as tipoProd,Productos.Nombre as Producto,  sum(DetalleCuenta.Cantidad) as Cantidad,    sum( DetalleCuenta.Pago) as Pagado,  sum( DetalleCuenta.Costo) as Costo   from ((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)     inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID)   where " & bsReporte & " and DetalleCuenta.Pago>0 and DetalleCuenta.Borrada=" & armarBolean(0) & " and (DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ") group by TiposProductos.Codigo ,Productos.Nombre  order by TiposProductos.Codigo ,Productos.Nombre ")

            End If
            ' Outstanding debt (Debe > 0) per client, product type and product. The left join
            ' keeps lines with no client, grouped under a NULL name. The Debe column is summed
            ' later into deudaTotal.
            tDeudores = BD.ConsultaVer(" select TiposProductos.Codigo as tipoProd ,Productos.Nombre as Producto,  sum(DetalleCuenta.Cantidad) as Cantidad,     sum(DetalleCuenta.Debe) as Debe ,  sum(DetalleCuenta.Costo) as Costo , clientes.Nombre as Nombre  from ((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)     inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID)  left join clientes on visitas.ClienteID =Clientes.ID   where  (" & bsReporte & " and  DetalleCuenta.Debe>0 and DetalleCuenta.Borrada=" & armarBolean(0) & " and (DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ")) group by clientes.Nombre, TiposProductos.Codigo,Productos.Nombre  order by clientes.Nombre, TiposProductos.Codigo ,Productos.Nombre   ")
            ' The same debt breakdown, restricted to takeaway visits (ParaLlevarID set). It is
            ' summed later into deudaExternos.
            externos = BD.ConsultaVer(" select TiposProductos.Codigo as tipoProd ,Productos.Nombre as Producto,  sum(DetalleCuenta.Cantidad) as Cantidad,     sum(DetalleCuenta.Debe) as Debe ,  sum( DetalleCuenta.Costo) as Costo , clientes.Nombre as Nombre  from ((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)     inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID)  left join clientes on visitas.ClienteID =Clientes.ID   where " & bsReporte & " and visitas.ParaLlevarID  is not null and DetalleCuenta.Debe>0 and DetalleCuenta.Borrada=" & armarBolean(0) & " and (DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ") group by clientes.Nombre, TiposProductos.Codigo,Productos.Nombre  order by clientes.Nombre, TiposProductos.Codigo ,Productos.Nombre   ")
            ' Paid amounts per product type description; the next query gives the same split for
            ' debts.
            tablaNro = BD.ConsultaVer(" select TiposProductos.Descripcion as tipoProd,  sum( DetalleCuenta.Pago) as Pagado  from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)     inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID   where " & bsReporte & " and DetalleCuenta.Pago>0 and DetalleCuenta.Borrada=" & armarBolean(0) & " and (DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ") group by TiposProductos.Descripcion order by TiposProductos.Descripcion     ")
            tablaNroDeudores = BD.ConsultaVer(" select TiposProductos.Descripcion as tipoProd,    sum(DetalleCuenta.Debe) as Debe   from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)     inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID   where " & bsReporte & " and DetalleCuenta.Debe>0 and DetalleCuenta.Borrada=" & armarBolean(0) & " and (DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ") group by TiposProductos.Descripcion order by TiposProductos.Descripcion   ")
            ' Paid amounts per product family. The left join puts types without a family into a
            ' NULL group instead of dropping them.
            tablaNroFami = BD.ConsultaVer(" select Familias.Descripcion as tipoProd,  sum( DetalleCuenta.Pago) as Pagado  from ((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)     inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID) left join Familias on Familias.FamiliaId=TiposProductos.FamiliaID  where " & bsReporte & " and DetalleCuenta.Pago>0 and DetalleCuenta.Borrada=" & armarBolean(0) & " and (DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ") group by Familias.Descripcion order by Familias.Descripcion     ")
            ' Cancelled quantities come from Borrados. They are filtered by the cancellation date
            ' and the PC that cancelled, not by the order date, and grouped down to each original
            ' order time.
            tablaNroCance = BD.ConsultaVer(" select TiposProductos.Codigo as tipoProd,Productos.Nombre as Producto,  sum(Borrados.Cantidad) as Cantidad, DetalleCuenta.Hora  as FechaPedido  from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID)       inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID ) inner join Borrados on Borrados.DetalleCuentaID = DetalleCuenta.ID   where (borrados.PC like '" & PCAct & "' and  (Borrados.Fecha between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ")) group by TiposProductos.Codigo ,Productos.Nombre, DetalleCuenta.hora  order by TiposProductos.Codigo ,Productos.Nombre ")
            ' Courtesies are live lines with neither payment nor debt. They are grouped with their
            ' unit price, so later Precio × Cantidad gives each group's value.
            tablaNroCortesias = BD.ConsultaVer(" select TiposProductos.Codigo as tipoProd ,Productos.Nombre as Producto,  sum(DetalleCuenta.Cantidad) as Cantidad,     sum(DetalleCuenta.Debe) as Debe ,  sum( DetalleCuenta.Costo) as Costo, (DetalleCuenta.PrecioUnit ) as precio   from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)     inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID   where  " & bsReporte & " and  DetalleCuenta.Pago=0 and DetalleCuenta.Debe=0 and DetalleCuenta.Borrada=" & armarBolean(0) & " and    (DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ") group by TiposProductos.Codigo,Productos.Nombre,DetalleCuenta.PrecioUnit   order by TiposProductos.Codigo ,Productos.Nombre  ")

        Else
            tablaNro0 = BD.ConsultaVer(" select TiposProductos.Codigo as tipoProd,Productos.Nombre as Producto,  sum(DetalleCuenta.Cantidad) as Cantidad,    sum( DetalleCuenta.Pago) as Pagado,  sum( DetalleCuenta.Costo) as Costo   from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)     inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID   where DetalleCuenta.Pago>0 and DetalleCuenta.Borrada=" & armarBolean(0) & "  and    (DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ") group by TiposProductos.Codigo ,Productos.Nombre  order by TiposProductos.Codigo ,Productos.Nombre ")
            ' Machine-wide debts, excluding takeaway visits.
            tDeudores = BD.ConsultaVer(" select TiposProductos.Codigo as tipoProd ,Productos.Nombre as Producto,  sum(DetalleCuenta.Cantidad) as Cantidad,     sum(DetalleCuenta.Debe) as Debe ,  sum( DetalleCuenta.Costo) as Costo   from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)     inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID   where visitas.ParaLlevarID is null and ( DetalleCuenta.Debe>0 and DetalleCuenta.Borrada=" & armarBolean(0) & " and  (DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ")) group by TiposProductos.Codigo,Productos.Nombre  order by TiposProductos.Codigo ,Productos.Nombre   ")
            ' Machine-wide takeaway debts, limited to visits flagged EnMesa.
            externos = BD.ConsultaVer(" select TiposProductos.Codigo as tipoProd ,Productos.Nombre as Producto,  sum(DetalleCuenta.Cantidad) as Cantidad,     sum(DetalleCuenta.Debe) as Debe ,  sum( DetalleCuenta.Costo) as Costo   from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)     inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID   where  visitas.EnMesa=" & armarBolean(1) & " and (visitas.ParaLlevarID  is not null and DetalleCuenta.Debe>0 and DetalleCuenta.Borrada=" & armarBolean(0) & " and    (DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ")) group by TiposProductos.Codigo,Productos.Nombre  order by TiposProductos.Codigo ,Productos.Nombre   ")
            tablaNro = BD.ConsultaVer(" select TiposProductos.Descripcion as tipoProd,  sum( DetalleCuenta.Pago) as Pagado  from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)     inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID   where DetalleCuenta.Pago>0 and DetalleCuenta.Borrada=" & armarBolean(0) & " and    (DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ") group by TiposProductos.Descripcion order by TiposProductos.Descripcion     ")
            tablaNroDeudores = BD.ConsultaVer(" select TiposProductos.Descripcion as tipoProd,    sum(DetalleCuenta.Debe) as Debe   from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)     inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID   where DetalleCuenta.Debe>0 and DetalleCuenta.Borrada=" & armarBolean(0) & " and    (DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ") group by TiposProductos.Descripcion order by TiposProductos.Descripcion   ")
            ' Machine-wide outstanding debt per client.
            tVentReta = BD.ConsultaVer("  select Clientes.Nombre ,     sum(DetalleCuenta.Debe) as Debe   from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)      left join clientes on clientes.ID =Visitas.ClienteID    where DetalleCuenta.Debe>0 and DetalleCuenta.Borrada=" & armarBolean(0) & " and    (DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ") group by Clientes.Nombre  order by Clientes.Nombre    ")
            tablaNroFami = BD.ConsultaVer(" select Familias.Descripcion as tipoProd,  sum( DetalleCuenta.Pago) as Pagado  from ((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)     inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID) left join Familias on Familias.FamiliaId=TiposProductos.FamiliaID  where DetalleCuenta.Pago>0 and DetalleCuenta.Borrada=" & armarBolean(0) & " and    (DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ") group by Familias.Descripcion order by Familias.Descripcion     ")
            ' Cancellations stay filtered by PCAct even in this machine-wide branch.
            tablaNroCance = BD.ConsultaVer(" select TiposProductos.Codigo as tipoProd,Productos.Nombre as Producto,  sum(Borrados.Cantidad) as Cantidad,    DetalleCuenta.Hora as FechaPedido  from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID)       inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID ) inner join Borrados on Borrados.DetalleCuentaID = DetalleCuenta.ID   where (borrados.PC like '" & PCAct & "' and  (Borrados.fecha between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ")) group by TiposProductos.Codigo ,Productos.Nombre,DetalleCuenta.Hora  order by TiposProductos.Codigo ,Productos.Nombre ")
            tablaNroCortesias = BD.ConsultaVer(" select TiposProductos.Codigo as tipoProd ,Productos.Nombre as Producto,  sum(DetalleCuenta.Cantidad) as Cantidad,     sum(DetalleCuenta.Debe) as Debe ,  sum( DetalleCuenta.Costo) as Costo  , (DetalleCuenta.PrecioUnit ) as precio  from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)     inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID   where DetalleCuenta.Pago=0 and DetalleCuenta.Debe=0 and DetalleCuenta.Borrada=" & armarBolean(0) & " and    (DetalleCuenta.Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ") group by TiposProductos.Codigo,Productos.Nombre,DetalleCuenta.PrecioUnit   order by TiposProductos.Codigo ,Productos.Nombre  ")

        End If

        ' Cash-count totals, which stay 0 when no matching shift or count exists.
        Dim montoCajero As Double = 0
        Dim montoCajeroDolares As Double = 0
        Dim montoCajeroTarjeta As Double = 0
        Dim montoCajeroOtrasCajas As Double = 0
        Dim turnoID As Integer = 0
        Dim tablaCaja As New DataTable
        ' The shift must match both dates exactly. Any other range leaves turnoID at 0 and skips
        ' the cash count.
        Dim dtdtTPTurno As DataTable = BD.ConsultaVer(" select TurnoID from turnos where  (FechaIni= " & ArmarFecha(dtpDesdeDate) & " and FechaFin =  " & ArmarFecha(dtpHastaDate) & ")")
        If dtdtTPTurno.Rows.Count > 0 Then
            turnoID = NZ(dtdtTPTurno.Rows(0).Item(0), 0)
            ' Sorted by ArqueoID descending, so row 0 is the most recent count recorded for the
            ' shift.
            tablaCaja = NZ(BD.ConsultaVer("select * from Arqueo where TurnoID = " & turnoID & " order by ArqueoID desc"), 0)
            If tablaCaja.Rows.Count > 0 Then


                ' The bolivianos counted are each note or coin count times its face value. For
                ' example, B200=2, B50=1 and C50=3 give 400 + 50 + 1.5 = 451.5. NZ makes missing
                ' counts 0.
                montoCajero = NZ(tablaCaja.Rows(0).Item("B200"), 0) * 200 +
     NZ(tablaCaja.Rows(0).Item("B100"), 0) * 100 +
     NZ(tablaCaja.Rows(0).Item("B50"), 0) * 50 +
     NZ(tablaCaja.Rows(0).Item("B20"), 0) * 20 +
     NZ(tablaCaja.Rows(0).Item("B10"), 0) * 10 +
     NZ(tablaCaja.Rows(0).Item("B5"), 0) * 5 +
     NZ(tablaCaja.Rows(0).Item("B2"), 0) * 2 +
     NZ(tablaCaja.Rows(0).Item("B1"), 0) * 1 +
     NZ(tablaCaja.Rows(0).Item("C50"), 0) * 0.5 +
     NZ(tablaCaja.Rows(0).Item("C20"), 0) * 0.2 +
     NZ(tablaCaja.Rows(0).Item("C10"), 0) * 0.1


                ' Dollars are totalled the same way from the D100 to D1 counts. For example,
                ' D100=1 and D20=2 give 140.
                montoCajeroDolares = NZ(tablaCaja.Rows(0).Item("D100"), 0) * 100 +
                NZ(tablaCaja.Rows(0).Item("D50"), 0) * 50 +
                NZ(tablaCaja.Rows(0).Item("D20"), 0) * 20 +
                NZ(tablaCaja.Rows(0).Item("D10"), 0) * 10 +
                NZ(tablaCaja.Rows(0).Item("D5"), 0) * 5 +
                NZ(tablaCaja.Rows(0).Item("D1"), 0) * 1
                ' The card and other-cash-box amounts are stored as totals, not as counts.
                montoCajeroTarjeta = NZ(tablaCaja.Rows(0).Item("Tarjetas"), 0)

                montoCajeroOtrasCajas = NZ(tablaCaja.Rows(0).Item("_OtrasCajas"), 0)
            End If
        End If
        Dim tablaFacturasDatos As DataTable
        ' Non-cancelled invoices from this PC, grouped per CodigoID with the invoice number range,
        ' the amount, the lowest estadoSIAT and the highest FueraLineaID.
        tablaFacturasDatos = BD.ConsultaVer("select max(nroFactura), min(nroFactura), sum(monto) as Monto, CodigoID, min(estadoSIAT) as estadoSIAT, max(FueraLineaID) as FueraLineaID  from Facturas  " &
 " where Facturas.pc like '" & PCAct & "' and  FechaEmision between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & " and anulada=" & armarBolean(0) & " group by CodigoID")
        Dim tablaFacturas2 As New DataTable
        ' Visits with payments in the period, counted and summed per delivery type and payment
        ' account. Visits without a delivery type are labelled 'Atencion'. Access needs
        ' iif(isnull()) and parenthesised joins where SQL Server uses isnull(x, default).
        If gMODO_ACCESS = 1 Then
            tablaFacturas2 = BD.ConsultaVer("select  iif (isnull(TipoEnvios.Nombre),'Atencion',TipoEnvios.Nombre)  as Tipo,count(visitas.ID) as Cantidad, sum(tab1.monto)  as Monto,tab1.Nombre as Cuenta  " &
                                   " from ((visitas left join TipoEnvios on Visitas.TipoEnvioID =TipoEnvios.TipoEnvioID)  left join ( select  visitas.id, sum (pagos.MontoBs)as  monto  ,Cuentas.Nombre" &
                                   " from ((Visitas left join DetalleCuenta  on Visitas.ID =DetalleCuenta.VisitaID) left join pagos on DetalleCuenta.id=Pagos.DetalleCuentaID) left join Cuentas on pagos.CuentaID =cuentas.CuentaID  " &
                                   " where (DetalleCuenta.Borrada = " & armarBolean(False) & "  and " & bsReporte & " and Pagos.Fecha between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ") group by visitas.id,Cuentas.Nombre  ) as tab1 on Visitas.ID =tab1.ID  ) " &
                                   " where (tab1.monto >0 and (Visitas.Fecha between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & ")) group by TipoEnvios.Nombre,Cuentas.Nombre order by  TipoEnvios.Nombre ")

        Else
            tablaFacturas2 = BD.ConsultaVer("select  isnull(TipoEnvios.Nombre,'Atencion') as Tipo,count(visitas.ID) as Cantidad, sum(tab1.monto)  as Monto ,tab1.Nombre as Cuenta " &
" from visitas left join TipoEnvios on Visitas.TipoEnvioID =TipoEnvios.TipoEnvioID  left join ( select  visitas.id, sum (pagos.MontoBs)as  monto ,Cuentas.Nombre " &
 " from ((Visitas left join DetalleCuenta  on Visitas.ID =DetalleCuenta.VisitaID) left join pagos on DetalleCuenta.id=Pagos.DetalleCuentaID) left join Cuentas on pagos.CuentaID =cuentas.CuentaID  " &
 " where DetalleCuenta.Borrada = " & armarBolean(False) & "  and " & bsReporte & "  and Pagos.Fecha between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) &
 "group by visitas.id ,Cuentas.Nombre   ) as tab1 on Visitas.ID =tab1.ID    where tab1.monto >0 and Visitas.Fecha between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) &
 " group by TipoEnvios.Nombre ,tab1.Nombre order by  TipoEnvios.Nombre ")
        End If

        Dim tablaFacturas As New DataTable
        ' The same per-delivery-type count uses pago+debe instead of payments, with 'Mesa' as the
        ' default label. Only visits whose total is above 0 are counted.
        If gMODO_ACCESS = 1 Then

            tablaFacturas = BD.ConsultaVer("select  iif (isnull (TipoEnvios.Nombre),'Mesa',TipoEnvios.Nombre)  as Tipo,count(visitas.ID) as Cantidad, sum(tab1.monto)  as Monto  from ((visitas left join TipoEnvios on Visitas.TipoEnvioID =TipoEnvios.TipoEnvioID) " &
                                          " left join ( select  visitas.id, sum (DetalleCuenta.Pago +  DetalleCuenta.Debe) as  monto from Visitas left join DetalleCuenta  on Visitas.ID =DetalleCuenta.VisitaID  where DetalleCuenta.Borrada = " & armarBolean(False) & " group by visitas.id ) as tab1 on Visitas.ID =tab1.ID  )  where tab1.monto >0 and Visitas.Fecha between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) &
                " group by TipoEnvios.Nombre ")

        Else
            tablaFacturas = BD.ConsultaVer("select  isnull(TipoEnvios.Nombre,'Mesa') as Tipo,count(visitas.ID) as Cantidad, sum(tab1.monto)  as Monto  from visitas left join TipoEnvios on Visitas.TipoEnvioID =TipoEnvios.TipoEnvioID " &
                                           " left join ( select  visitas.id, sum (DetalleCuenta.Pago +  DetalleCuenta.Debe) as  monto from Visitas left join DetalleCuenta  on Visitas.ID =DetalleCuenta.VisitaID  where DetalleCuenta.Borrada = " & armarBolean(False) & " group by visitas.id ) as tab1 on Visitas.ID =tab1.ID    where tab1.monto >0 and Visitas.Fecha between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) &
                                           " group by TipoEnvios.Nombre ")
        End If

        ' Invoices from this PC that were cancelled within the period, selected by cancellation
        ' date rather than issue date.
        Dim datosFacturasAnu As DataTable = BD.ConsultaVer(" select nroFactura, Monto  from Facturas  " &
 " where Facturas.pc like '" & PCAct & "' and  anulada = " & armarBolean(1) & " and  FechaAnulacion between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & "")
        ' Advances on this PC by account, through the three-argument (fields, table, filter) form
        ' of ConsultaVer. The report later labels account 1 as Bs, 2 as $us and 3 as card. Each
        ' sum comes back as a single row, NULL when empty.
        Dim tabAnticipos As DataTable = BD.ConsultaVer("Sum(Monto)", "Anticipos", "Anticipos.PC like '" & PCAct & "' and CuentaID=" & 1 & " and Fecha between" & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & "")
        Dim tabAnticiposExter As DataTable = BD.ConsultaVer("Sum(Monto)", "Anticipos", "Anticipos.PC like '" & PCAct & "' and CuentaID=" & 2 & " and Fecha between" & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & "")
        Dim tabAnticiposTarj As DataTable = BD.ConsultaVer("Sum(Monto)", "Anticipos", "Anticipos.PC like '" & PCAct & "' and CuentaID=" & 3 & " and Fecha between" & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & "")
        ' Advances in other accounts (CuentaID above 4), split by the account currency: Moneda 0
        ' here, Moneda 1 on the next line.
        Dim tabAnticiposOtras As DataTable = BD.ConsultaVer("Sum(Monto)", "Anticipos inner join Cuentas on Anticipos.CuentaID =Cuentas.CuentaID ", "Anticipos.PC like '" & PCAct & "' and Cuentas.Moneda  =0 and Anticipos.CuentaID> 4  and Fecha between" & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & "")
        Dim tabAnticiposOtrasDolares As DataTable = BD.ConsultaVer("Sum(Monto)", "Anticipos inner join Cuentas on Anticipos.CuentaID =Cuentas.CuentaID ", "Anticipos.PC like '" & PCAct & "' and Cuentas.Moneda  =1 and Anticipos.CuentaID> 4  and Fecha between" & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & "")
        ' Card advances are taken out of the card sales passed in. For example, 500 less an
        ' advance of 100.25 (rounded to 100.3) gives 399.7. "Ventas Tarjeta" then excludes
        ' advances, and "Monto Final Tarjeta" adds them back to 500.0.
        cobradoTarjeta -= Math.Round(NZ(tabAnticiposTarj.Rows(0).Item(0), 0), 1)
        ' Expenses paid out of Bs accounts numbered above 4, counted only once they have a
        ' FechaSalida inside the period. The figure is printed only for the tivoli style.
        Dim gastadoExternos As Double = NZ(BD.ConsultaVer("round(sum(Gastos.Monto),1)", "Gastos", "CuentaID >" & 4 & " and CuentaID in (select cuentaID from Cuentas where Moneda =0 )  and Gastos.FechaSalida is not null and FechaSalida between  " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate)).Rows(0).Item(0), 0)
        ' Payments into account 4 on this machine, rounded per visit and then summed. The result
        ' is printed as "Ventas Anticipos" and included in the total collections.
        Dim cobrExteriores As Double = NZ(BD.ConsultaVer("select   sum(tab1.Pagado) from ( SELECT    round(sum(Pagos.MontoBs),1)  as Pagado FROM DetalleCuenta INNER JOIN Pagos ON DetalleCuenta.ID = Pagos.DetalleCuentaID where  CuentaId= " & 4 & " and MaquinaPago like '" & PCAct & "' and Fecha between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & " group by DetalleCuenta.VisitaID) as tab1").Rows(0).Item(0), 0)
        ' Discount is list price minus what was charged, summed over live lines. For example,
        ' PrecioUnit 10 × Cantidad 3 = 30, charged Pago 25 + Debe 0, gives a discount of 5.
        Dim descuentos As Double = NZ(BD.ConsultaVer("select   sum((PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Pago + DetalleCuenta.Debe)) as Descuento FROM DetalleCuenta where DetalleCuenta.Pago + DetalleCuenta.Debe>0 and Borrada =0 and  Hora between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate)).Rows(0).Item(0), 0)

        ' Payments sharing an AgruparPagoID count once per account. This gives the number of
        ' payment operations per account.
        Dim detallePagos = BD.ConsultaVer("select tab1.Nombre as Cuenta, count(*) as Cantidad from (SELECT      Cuentas.Nombre , AgruparPagoID FROM Pagos left join Cuentas on Cuentas.CuentaID = Pagos.CuentaID where MaquinaPago like '" & PCAct & "' and Fecha between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & "  group by AgruparPagoID,  Cuentas.Nombre) as tab1  group by tab1.Nombre ")
        ' Visits in the period whose summed debt is exactly 0. A visit with no detail lines has a
        ' NULL sum and is counted by neither this query nor the next.
        Dim pagosTotal1 As Double = NZ(BD.ConsultaVer("select count(*) from (select visitas.ID, Visitas.ClienteID, sum(DetalleCuenta.debe) as deuda from Visitas left join DetalleCuenta on Visitas.ID =DetalleCuenta.VisitaID  where  Visitas.fecha  between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & " group by visitas.ID, Visitas.ClienteID) as tab1 where tab1.deuda =0").Rows(0).Item(0), 0)
        Dim pagosTotal0 As Double = NZ(BD.ConsultaVer("select count(*) from (select visitas.ID, Visitas.ClienteID, sum(DetalleCuenta.debe) as deuda from Visitas left join DetalleCuenta on Visitas.ID =DetalleCuenta.VisitaID  where  Visitas.fecha  between " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate) & " group by visitas.ID, Visitas.ClienteID) as tab1 where tab1.deuda >0").Rows(0).Item(0), 0)

        ' Everything below only writes to p. The numbers come from the parameters and the tables
        ' loaded above.
        With p
            .AlignCenter()
            .NormalBiggerFont()
            .Bold = True
            If desdeReporteVentas Then
                .WriteLine("REPORTE DE VENTAS TOTALES")
            Else
                .WriteLine("Reporte de Ventas ")
            End If

            ' For styles 268 and 389 the waiter name goes in the large header, cut to 7
            ' characters. For example, "Cajero Nocturno" prints as "Cajero ".
            If gStyleBoliches1 = 268 Or gStyleBoliches1 = 389 Then
                If Mesero.Length > 7 Then
                    .WriteLine(Mesero.Substring(0, 7))
                Else
                    .WriteLine(Mesero)
                End If

            End If
            .NormalFont()
            .WriteLine(Now)

            ' These two styles print neither the PC name nor the all-PCs note.
            If gStyleBoliches1 = 268 Or gStyleBoliches1 = 389 Then

            Else
                If desdeReporteVentas Then
                    .WriteLine("DE TODAS LAS PC")
                Else
                    .WriteLine(PCAct)


                End If
            End If

            Dim ctlconf As New ctlConfiguraciones

            ' Prints the configured description, or the branch name when the description is empty.
            .WriteLine(If(ctlconf.devolverDescripcion.ToString.Length = 0, ctlconf.devolverSucursal, ctlconf.devolverDescripcion))
            .smallFont()
            .WriteLine(armarSoloLaFechaDMA(dtpDesdeDate) & " " & armarSoloLaHora(dtpDesdeDate) & "  -  " & armarSoloLaFechaDMA(dtpHastaDate) & " " & armarSoloLaHora(dtpHastaDate))
            If Mesero.Length > 0 Then
                If gStyleBoliches1 = 268 Or gStyleBoliches1 = 389 Then
                Else
                    .WriteLine(Mesero)
                End If

            End If
            .DrawLine()
            Dim deudaTotal As Double = 0
            Dim deudaExternos As Double = 0
            ' Totals the debts of the selected tables. deudaTotal is printed; deudaExternos is
            ' only accumulated.
            For i As Integer = 0 To tDeudores.Rows.Count - 1
                deudaTotal += tDeudores.Rows(i).Item("Debe")
            Next


            For i As Integer = 0 To externos.Rows.Count - 1
                deudaExternos += externos.Rows(i).Item("Debe")

            Next

            ' The opening amounts section is skipped for styles 252, 406 and 548.
            If Not (gStyleBoliches1 = 252) And Not (gStyleBoliches1 = 406) And Not (gStyleBoliches1 = 548) Then
                .Bold = False
                .NormalFont()
                .GotoSixth(1)
                .WriteChars("Monto Inicial (Bs) : ")
                .GotoSixth(5)

                .WriteChars(Math.Round(montoIniBs, 1))
                .WriteLine("")
                .GotoSixth(1)
                .WriteChars("Monto Inicial ($Us) : ")
                .GotoSixth(5)

                .WriteChars(Math.Round(montoIniDolares, 1))

                .WriteLine("")
                .WriteLine("")
                ' For styles 268 and 389 the Bs amount in the drawer is printed here, because the
                ' "Monto Final" block further down is skipped for them. The formula is the same.
                If gStyleBoliches1 = 268 Or gStyleBoliches1 = 389 Then
                    .GotoSixth(1)
                    .Bold = True
                    .WriteChars("Monto en Caja (Bs) : ")
                    .GotoSixth(5)

                    ' Drawer cash is opening + cash sales + ventaBS + others − expenses + Bs
                    ' advances. For example, 100 + 500 + 0 + 20 − 50 + 30 = 600.
                    .WriteChars(Math.Round(montoIniBs + cobradoBs + ventaBS + otrosBs - gastadoBs + NZ(tabAnticipos.Rows(0).Item(0), 0), 1))

                    .WriteLine("")


                    .DrawLine()
                    .WriteLine("")
                    .Bold = False

                End If
            End If

            Dim totalCobros As Double = 0
            Dim tAntCobrados As New DataTable
            Dim tablaCuentas As New DataTable

            ' The collections, debts, expenses and final amounts sections are skipped for the
            ' karma style and for 406 and 548. For those styles totalCobros stays 0.
            If Not (gStyleBoliches1 = styleBolichesId.karma) And Not (gStyleBoliches1 = 406) And Not (gStyleBoliches1 = 548) Then
                ' Each advance line prints only when its sum is non-zero. NZ covers the NULL that
                ' an empty Sum returns.
                If NZ(tabAnticipos.Rows(0).Item(0), 0) <> 0 Then
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Anticipo (Bs): ")
                    .GotoSixth(5)

                    .WriteChars(Math.Round(NZ(tabAnticipos.Rows(0).Item(0), 0), 1))
                    .WriteLine("")
                End If
                If NZ(tabAnticiposExter.Rows(0).Item(0), 0) <> 0 Then
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Anticipo ($us): ")
                    .GotoSixth(5)

                    .WriteChars(Math.Round(NZ(tabAnticiposExter.Rows(0).Item(0), 0), 1))
                    .WriteLine("")
                End If
                If NZ(tabAnticiposTarj.Rows(0).Item(0), 0) <> 0 Then
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Anticipo (Tarjeta): ")
                    .GotoSixth(5)

                    .WriteChars(Math.Round(NZ(tabAnticiposTarj.Rows(0).Item(0), 0), 1))
                    .WriteLine("")
                End If
                If NZ(tabAnticiposOtras.Rows(0).Item(0), 0) <> 0 Then
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Anticipo (Otros Bs): ")
                    .GotoSixth(5)

                    .WriteChars(Math.Round(NZ(tabAnticiposOtras.Rows(0).Item(0), 0), 1))
                    .WriteLine("")
                End If
                If NZ(tabAnticiposOtrasDolares.Rows(0).Item(0), 0) <> 0 Then
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Anticipo (Otros $us): ")
                    .GotoSixth(5)

                    .WriteChars(Math.Round(NZ(tabAnticiposOtrasDolares.Rows(0).Item(0), 0), 1))
                    .WriteLine("")
                End If
                .WriteLine("")

                ' Every figure below prints only when non-zero. Labels sit at column 1 and values
                ' at column 5.
                If Not (cobradoBs = 0) Then
                    .GotoSixth(1)
                    .WriteChars("Ventas en Efectivo (Bs) : ")
                    .GotoSixth(5)

                    .WriteChars(Math.Round(cobradoBs, 1))
                    .WriteLine("")
                End If
                If Not (cobradoTarjeta = 0) Then
                    ' When card tips exist, a blank line is added first, and the tips plus a
                    ' combined card total follow the sales line.
                    If PropinaTarjeta = 0 Then
                    Else
                        .WriteLine("")
                    End If
                    .GotoSixth(1)
                    .WriteChars("Ventas Tarjeta : ")
                    .GotoSixth(5)

                    .WriteChars(Math.Round(cobradoTarjeta, 1))
                    .WriteLine("")
                    If Not (PropinaTarjeta = 0) Then
                        .GotoSixth(1.5)
                        .WriteChars("Propinas Tarjeta : ")
                        .GotoSixth(5)

                        .WriteChars(Math.Round(PropinaTarjeta, 1))
                        .WriteLine("")
                        .WriteLine("_________________________")
                        .GotoSixth(1.5)
                        .WriteChars("Total Tarjeta : ")
                        .GotoSixth(5)

                        ' Combined card total. For example, sales of 399.7 with tips of 40 give
                        ' 439.7.
                        .WriteChars(Math.Round(cobradoTarjeta + PropinaTarjeta, 1))
                        .WriteLine("")
                    End If
                End If
                ' Style 339 adds to the other-accounts sales the other-account advances in Bs plus
                ' the dollar advances converted at the current exchange rate. For example, 200 +
                ' 50 + 10 × 7 = 320 at a rate of 7.
                If gStyleBoliches1 = 339 Then
                    Dim ventasOtrasCuentas As Double = Math.Round(otrasCajas + NZ(tabAnticiposOtras.Rows(0).Item(0), 0) + NZ(tabAnticiposOtrasDolares.Rows(0).Item(0), 0) * clsTi.returnTipoCambio, 1)
                    If ventasOtrasCuentas > 0 Then
                        .WriteLine("")
                        .GotoSixth(1)
                        .WriteChars("Ventas otras Cuentas: ")
                        .GotoSixth(5)

                        .WriteChars(ventasOtrasCuentas)
                        .WriteLine("")
                    End If
                Else
                    If otrasCajas > 0 Then
                        .WriteLine("")
                        .GotoSixth(1)
                        .WriteChars("Ventas Otras Cuentas: ")
                        .GotoSixth(5)

                        .WriteChars(Math.Round(otrasCajas, 1))
                        .WriteLine("")
                    End If
                End If
                If NZ(cobrExteriores, 0) <> 0 Then
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Ventas Anticipos : ")
                    .GotoSixth(5)

                    .WriteChars(Math.Round(NZ(cobrExteriores, 0), 1))
                    .WriteLine("")
                End If

                ' Styles 266 and 340 print no total collections and leave totalCobros at 0.
                If gStyleBoliches1 = 266 Or gStyleBoliches1 = 340 Then
                Else

                    .Bold = True
                    .GotoSixth(1)
                    .WriteChars("Total Cobros :")
                    .GotoSixth(5)
                    ' Total collections = cash + card (without card advances) + account-4 payments
                    ' + other accounts + card tips. For example, 500 + 399.7 + 0 + 200 + 40 =
                    ' 1139.7.
                    totalCobros = cobradoBs + cobradoTarjeta + NZ(cobrExteriores, 0) + NZ(otrasCajas, 0) + PropinaTarjeta
                    ' The enclosing condition already excludes styles 406 and 548, so inside this
                    ' block the rounding always runs.
                    If gStyleBoliches1 = 406 Or gStyleBoliches1 = 548 Then
                    Else

                        totalCobros = Math.Round(totalCobros, 1)

                    End If
                    .WriteChars(totalCobros)

                    .Bold = False
                End If
                ' Style 220 never shows the debt total.
                If Not (gStyleBoliches1 = 220) Then
                    .WriteLine("")
                    If Not deudaTotal = 0 Then
                        .NormalFont()
                        .GotoSixth(1)
                        .WriteChars("Deuda Total (Bs): ")
                        .GotoSixth(5)

                        .WriteChars(Math.Round(deudaTotal, 1))
                        .WriteLine("")
                        .WriteLine("")

                    End If
                End If
                ' The sales-report total adds debt to the collections, and it prints only when
                ' some debt exists. For example, 1139.7 + 300 = 1439.7.
                If desdeReporteVentas Then
                    .WriteLine("")
                    If Not deudaTotal = 0 Then
                        .NormalFont()
                        .GotoSixth(1)
                        .WriteChars("Ventas Total (Bs): ")
                        .GotoSixth(5)

                        .WriteChars(Math.Round(totalCobros + deudaTotal, 1))
                        .WriteLine("")
                        .WriteLine("")

                    End If
                End If

                If Not (gastadoBs = 0) Then
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Gastos (Bs) : ")
                    .GotoSixth(5)

                    .WriteChars(Math.Round(NZ(gastadoBs, 0), 1))
                    .WriteLine("")
                End If
                If Not (gastadoDolares = 0) Then
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Gastos ($Us) : ")
                    .GotoSixth(5)

                    .WriteChars(Math.Round(NZ(gastadoDolares, 0), 1))
                    .WriteLine("")
                End If

                If Not (otrosBs = 0) Then
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Otros (Bs) : ")
                    .GotoSixth(5)

                    .WriteChars(Math.Round(NZ(otrosBs, 0), 1))
                    .WriteLine("")
                End If
                If Not (otrosDolares = 0) Then
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Otros ($Us) : ")
                    .GotoSixth(5)

                    .WriteChars(Math.Round(NZ(otrosDolares, 0), 1))
                    .WriteLine("")
                End If
                ' Expenses from other cash boxes print only for the tivoli style, even when
                ' non-zero.
                If Not (gastadoExternos = 0) And gStyleBoliches1 = styleBolichesId.tivoli Then
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Gastos Otras Cajas (Bs) : ")
                    .GotoSixth(5)

                    .WriteChars(Math.Round(NZ(gastadoExternos, 0), 1))
                    .WriteLine("")
                End If


                .WriteLine("")

                ' Styles 389 and 268 have already shown their drawer amount, so they skip the
                ' final amounts.
                If Not (gStyleBoliches1 = 389) And Not (gStyleBoliches1 = 268) Then
                    ' For styles 172 and 252 the final amounts leave out the opening balances.
                    ' Setting the parameters to 0 affects only the rest of this call.
                    If (gStyleBoliches1 = 172 Or gStyleBoliches1 = 252) Then
                        montoIniBs = 0
                        montoIniDolares = 0
                    End If
                    .Bold = False
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Monto Final (Bs) : ")
                    .GotoSixth(5)

                    ' Same formula as the drawer amount printed for 268/389, using the possibly
                    ' zeroed opening balance.
                    .WriteChars(Math.Round(montoIniBs + cobradoBs + ventaBS + otrosBs - gastadoBs + NZ(tabAnticipos.Rows(0).Item(0), 0), 1))
                    .WriteLine("")
                    .GotoSixth(1)
                    .WriteChars("Monto Final Tarjeta : ")
                    .GotoSixth(5)

                    ' Adds the card advances back to the card sales from which they were
                    ' subtracted earlier.
                    .WriteChars(Math.Round(cobradoTarjeta + NZ(tabAnticiposTarj.Rows(0).Item(0), 0), 1))
                    ' The same combined other-accounts figure as the 339 line, printed for every
                    ' style that reaches here, but only when it rounds above 0.
                    If Math.Round(otrasCajas + NZ(tabAnticiposOtras.Rows(0).Item(0), 0) + NZ(tabAnticiposOtrasDolares.Rows(0).Item(0), 0) * clsTi.returnTipoCambio, 1) > 0 Then
                        .WriteLine("")
                        .GotoSixth(1)
                        .WriteChars("Monto Final Otras Cuentas : ")
                        .GotoSixth(5)

                        .WriteChars(Math.Round(otrasCajas + NZ(tabAnticiposOtras.Rows(0).Item(0), 0) + NZ(tabAnticiposOtrasDolares.Rows(0).Item(0), 0) * clsTi.returnTipoCambio, 1))

                        .WriteLine("")
                    End If

                    .WriteLine("")
                    .GotoSixth(1)
                    .WriteChars("Monto Final ($Us) : ")
                    .GotoSixth(5)

                    ' Final dollars are opening + purchases − expenses + others + dollar advances.
                    ' For example, 50 + 100 − 20 + 0 + 10 = 140.
                    .WriteChars(Math.Round(montoIniDolares + compraDolares - gastadoDolares + otrosDolares + NZ(tabAnticiposExter.Rows(0).Item(0), 0), 1))


                    .WriteLine("")

                    If Not (compraDolares = 0) Then
                        .GotoSixth(1)
                        .WriteChars("Compras ($Us) : ")
                        .GotoSixth(5)

                        .WriteChars(Math.Round(compraDolares, 1))
                        .WriteLine("")
                    End If

                    If Not (descuentos = 0) Then
                        .NormalFont()
                        .GotoSixth(1)
                        .WriteChars("Descuentos (Bs): ")
                        .GotoSixth(5)

                        .WriteChars(Math.Round(NZ(descuentos, 0), 1))
                        .WriteLine("")

                    End If

                    Dim totalDesc As Double = 0

                    ' The courtesy value is each group's unit price times quantity, rounded to 2
                    ' decimals, then summed and shown to 1 decimal. For example, 12.5 × 3 + 8 × 2
                    ' = 53.5.
                    If tablaNroCortesias.Rows.Count > 0 Then
                        For i As Integer = 0 To tablaNroCortesias.Rows.Count - 1
                            totalDesc += Math.Round(tablaNroCortesias.Rows(i).Item("Precio") * tablaNroCortesias.Rows(i).Item("Cantidad"), 2)
                        Next
                        .NormalFont()
                        .GotoSixth(1)
                        .WriteChars("Cortesia (Bs): ")
                        .GotoSixth(5)

                        .WriteChars(Math.Round(NZ(totalDesc, 0), 1))
                        .WriteLine("")
                    End If
                End If
            End If
            ' Other-account payments from the payment helper, scoped by the machine value set at
            ' the start. Column 0 is printed as the label and column 1 as the amount.
            tAntCobrados = ctlPagos.DevolverEntreFechasPorMaquinaPorOtrasCuentasAnticipo(dtpDesdeDate, dtpHastaDate, True)
            If Not (gStyleBoliches1 = 406) And Not (gStyleBoliches1 = 548) Then

                If tAntCobrados.Rows.Count > 0 Then
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Desglose Cobros de otras cuentas")
                    .WriteLine("")
                    .NormalFont()
                    For i As Integer = 0 To tAntCobrados.Rows.Count - 1
                        .GotoSixth(1)
                        .WriteChars(tAntCobrados.Rows(i).Item(0) & " :  ")
                        .GotoSixth(5)

                        .WriteChars(Math.Round(tAntCobrados.Rows(i).Item(1), 1))
                        .WriteLine("")
                    Next
                    .WriteLine("")
                End If
            End If
            Dim ventasEnPedidosQR As Double = 0

            Dim ctlConfig As New ctlConfiguraciones
            ' Only on the PC configured for orders. This section sums Pagos whose MaquinaPago
            ' starts with the literal prefix here, per account. ventasEnPedidosQR keeps the
            ' unrounded amounts for the total sales line.
            If ctlConfig.devolverPCPedidos = My.Computer.Name Then
                tablaCuentas = BD.ConsultaVer("Cuentas.Nombre , sum(MontoBs) as Total ", "Pagos inner join Cuentas on Cuentas.CuentaID = Pagos.CuentaID ", "MaquinaPago like 'Pedidos Ya%' and Fecha between  " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate), "Cuentas.Nombre", "Cuentas.Nombre")
                If tablaCuentas.Rows.Count > 0 Then
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Para cobrarle a Pedidos Ya")
                    .WriteLine("")
                    .NormalFont()

                    For i As Integer = 0 To tablaCuentas.Rows.Count - 1
                        .GotoSixth(1)
                        .WriteChars(tablaCuentas.Rows(i).Item(0) & " (Bs) :  ")
                        .GotoSixth(5)

                        .WriteChars(Math.Round(tablaCuentas.Rows(i).Item(1), 1))
                        .WriteLine("")
                        ventasEnPedidosQR += tablaCuentas.Rows(i).Item(1)

                    Next
                    .WriteLine("")
                End If
            End If
            Dim ventasEnCuentaNormales As Double = 0

            ' Style 229 lists payments tagged exactly 'QR'. The pattern has no wildcard, so LIKE
            ' acts as an equality test. The sum goes into ventasEnCuentaNormales.
            If gStyleBoliches1 = 229 Then
                Dim tablaCuentas2 = BD.ConsultaVer("Cuentas.Nombre , sum(MontoBs) as Total ", "Pagos inner join Cuentas on Cuentas.CuentaID = Pagos.CuentaID ", "MaquinaPago like 'QR' and Fecha between  " & ArmarFecha(dtpDesdeDate) & " and " & ArmarFecha(dtpHastaDate), "Cuentas.Nombre", "Cuentas.Nombre")

                If tablaCuentas2.Rows.Count > 0 Then
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Cobros con QR")
                    .WriteLine("")
                    .NormalFont()
                    For i As Integer = 0 To tablaCuentas2.Rows.Count - 1
                        .GotoSixth(1)
                        .WriteChars(tablaCuentas2.Rows(i).Item(0) & " (Bs) :  ")
                        .GotoSixth(5)

                        .WriteChars(Math.Round(tablaCuentas2.Rows(i).Item(1), 1))
                        ventasEnCuentaNormales += tablaCuentas2.Rows(i).Item(1)
                        .WriteLine("")

                    Next
                    .WriteLine("")
                End If
            End If
            If Not (gStyleBoliches1 = 266) And Not (gStyleBoliches1 = 340) And Not (gStyleBoliches1 = 406) And Not (gStyleBoliches1 = 548) Then

                ' The sales total appears only when one of the two extra sections found money. It
                ' adds their unrounded sums to totalCobros, which is 0 for the styles excluded
                ' earlier.
                If ventasEnPedidosQR > 0 Or ventasEnCuentaNormales > 0 Then
                    .Bold = True
                    .GotoSixth(1)
                    .WriteChars("TOTAL VENTAS")
                    .GotoSixth(5)
                    .WriteChars(Math.Round(totalCobros + ventasEnPedidosQR + ventasEnCuentaNormales, 1))
                    .WriteLine("")
                    .Bold = False
                End If
            End If


            ' Styles 406 and 548 get the cash-count section instead of the sections above.
            If gStyleBoliches1 = 406 Or gStyleBoliches1 = 548 Then
                ' The With block keeps the reference it took when it began, so the calls below
                ' still reach the original printer object. Only the local parameter is cleared.
                p = Nothing
                ' Reads _Ciego. The cash count details print only when a count was found for the
                ' exact shift.
                If _Ciego Then
                    ' Bs counts print in two columns: notes on the left (200 to 10) and coins on
                    ' the right (5 Bs to 10 centavos). Each row ends with WriteLine("").
                    If tablaCaja.Rows.Count > 0 Then
                        .WriteLine("")
                        .AlignCenter()
                        .NormalFont()
                        .Bold = True
                        .WriteLine("ARQUEO DE CAJA BS")
                        .Bold = False
                        .AlignLeft()
                        .smallFont()
                        .GotoSixth(1)
                        .WriteChars("Billetes")
                        .GotoSixth(2)
                        .WriteChars("Cant.  ")
                        .GotoSixth(3.5)

                        .WriteChars("*Monedas ")
                        .GotoSixth(5)

                        .WriteChars("Cant.")
                        .WriteLine("")
                        .NormalFont()
                        .GotoSixth(1)
                        .WriteChars("200    = ")
                        .GotoSixth(2.5)

                        ' Raw counts from the latest Arqueo row, printed without NZ, unlike the
                        ' totals computed earlier.
                        .WriteChars(tablaCaja.Rows(0).Item("B200"))
                        .GotoSixth(4)

                        .WriteChars("  *5 bs      = ")
                        .GotoSixth(5.5)

                        .WriteChars(tablaCaja.Rows(0).Item("B5"))
                        .WriteLine("")
                        .GotoSixth(1)
                        .WriteChars("100    = ")
                        .GotoSixth(2.5)

                        .WriteChars(tablaCaja.Rows(0).Item("B100"))
                        .GotoSixth(4)

                        .WriteChars("  *2 bs      = ")
                        .GotoSixth(5.5)

                        .WriteChars(tablaCaja.Rows(0).Item("B2"))
                        .WriteLine("")

                        .GotoSixth(1)
                        .WriteChars(" 50     = ")
                        .GotoSixth(2.5)

                        .WriteChars(tablaCaja.Rows(0).Item("B50"))
                        .GotoSixth(4)

                        .WriteChars("  *1 bs      = ")
                        .GotoSixth(5.5)

                        .WriteChars(tablaCaja.Rows(0).Item("B1"))
                        .WriteLine("")
                        .GotoSixth(1)
                        .WriteChars(" 20     = ")
                        .GotoSixth(2.5)

                        .WriteChars(tablaCaja.Rows(0).Item("B20"))
                        .GotoSixth(4)

                        .WriteChars("*50 ctvs    = ")
                        .GotoSixth(5.5)

                        .WriteChars(tablaCaja.Rows(0).Item("C50"))

                        .WriteLine("")

                        .GotoSixth(1)
                        .WriteChars(" 10     = ")
                        .GotoSixth(2.5)

                        .WriteChars(tablaCaja.Rows(0).Item("B10"))
                        .GotoSixth(4)

                        .WriteChars("*20 ctvs    = ")
                        .GotoSixth(5.5)

                        .WriteChars(tablaCaja.Rows(0).Item("C20"))
                        .WriteLine("")
                        .GotoSixth(4)

                        .WriteChars("*10 ctvs    = ")
                        .GotoSixth(5.5)
                        .WriteChars(tablaCaja.Rows(0).Item("C10"))

                        .WriteLine("")
                        ' Only style 546 omits the dollar count.
                        If Not (gStyleBoliches1 = 546) Then
                            .WriteLine("")
                            .AlignCenter()
                            .Bold = True
                            .WriteLine("ARQUEO DE CAJA $US")
                            .Bold = False
                            .AlignLeft()
                            .smallFont()
                            .GotoSixth(1)
                            .WriteChars("Billetes")
                            .GotoSixth(2)
                            .WriteChars("Cant.  ")
                            .GotoSixth(3.5)

                            .WriteChars("*Billetes")
                            .GotoSixth(5)

                            .WriteChars("Cant.  ")

                            .WriteLine("")
                            .NormalFont()
                            .GotoSixth(1)
                            .WriteChars("100    = ")
                            .GotoSixth(2.5)

                            .WriteChars(tablaCaja.Rows(0).Item("D100"))
                            .GotoSixth(4)

                            .WriteChars(" *10      = ")
                            .GotoSixth(5.5)

                            .WriteChars(tablaCaja.Rows(0).Item("D10"))
                            .WriteLine("")


                            .GotoSixth(1)
                            .WriteChars(" 50    = ")
                            .GotoSixth(2.5)

                            .WriteChars(tablaCaja.Rows(0).Item("D50"))
                            .GotoSixth(4)

                            .WriteChars("  *5      = ")
                            .GotoSixth(5.5)

                            .WriteChars(tablaCaja.Rows(0).Item("D5"))

                            .WriteLine("")
                            .GotoSixth(1)
                            .WriteChars(" 20     = ")
                            .GotoSixth(2.5)

                            .WriteChars(tablaCaja.Rows(0).Item("D20"))
                            .GotoSixth(4)

                            .WriteChars("  *1      = ")
                            .GotoSixth(5.5)

                            .WriteChars(tablaCaja.Rows(0).Item("D1"))
                            .WriteLine("")

                        End If

                    End If

                    ' The cashier summary prints whenever _Ciego is set, even without a cash
                    ' count. In that case it shows the zeros the totals started with.
                    .AlignCenter()

                    .WriteLine("")
                    .Bold = True
                    .GotoSixth(3)
                    .WriteChars("CIERRE CAJERO")
                    .WriteLine("")
                    .Bold = False
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Monto Cajero (Bs) : ")
                    .GotoSixth(5)

                    ' montoCajero, the card total and the dollar total come from the same Arqueo
                    ' row that was read back when the shift matched. For example, 451.5 from the
                    ' Bs example.
                    .WriteChars(Math.Round(montoCajero, 1))
                    .WriteLine("")

                    .GotoSixth(1)
                    .WriteChars("Monto Cajero Tarjeta : ")
                    .GotoSixth(5)

                    .WriteChars(Math.Round(montoCajeroTarjeta, 1))
                    .WriteLine("")
                    If Not (gStyleBoliches1 = 546) Then

                        .GotoSixth(1)
                        .WriteChars("Monto Cajero ($Us) : ")
                        .GotoSixth(5)

                        .WriteChars(Math.Round(montoCajeroDolares, 1))
                        .WriteLine("")
                    End If

                    .Bold = False
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Monto Otras Cajas (Bs) : ")
                    .GotoSixth(5)

                    .WriteChars(Math.Round(montoCajeroOtrasCajas, 1))
                    .WriteLine("")
                End If

            End If


            ' The paper is cut before EndDoc, which is the last call made on p.
            .CutPaper()

            .EndDoc()
        End With
    End Sub

End Module
