' Builds a per-line sales detail report and shows it in a Syncfusion grouping grid. The main path
' is generar. It reads the date and time pickers, the check boxes and the global settings in
' ConfigToptech.configuration, builds optional column fragments, and picks one SQL text assembled
' through armarQuery. It passes that text to BD.ConsultaVerParaReporte and then sets up filters,
' summary rows and visible columns on the grid. Load sets a default range around the shift closing
' hour and runs generar unless remote mode is on; the buttons, the right-click handler and
' chbPedidos run it again. cboTurnos only changes the range, and butResumen_Click replaces the
' grid source with a separate order summary query.
Imports ControlConsumoLib
''' <summary>
''' Each report run reads the two public fields, the pickers and the check boxes afresh. Changing a
''' control therefore has no effect on the grid until generar or butResumen_Click runs again;
''' chbPedidos is the one control that triggers a run itself.
''' </summary>
Public Class frmReporteDetalle
    ''' <summary>
    ''' Chooses the consolidated branch for the combo columns, is passed to ConsultaVerParaReporte,
    ''' and keeps the Suc column visible when True. It is public so a caller can set it before Load
    ''' runs generar. generar can turn it on, and no code here turns it back off.
    ''' </summary>
    Public ReportesConsolidados As Boolean = False
    ''' <summary>
    ''' Copied from PropiedadesGenerales.gTipoUsuarioID during Load; this form reads it nowhere
    ''' else.
    ''' </summary>
    Public _TipoUsuarioID As Integer = 0
    ''' <summary>
    ''' Left-click path: reruns the full report with the current picker and check box values.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        generar()
    End Sub
    ''' <summary>
    ''' Joins the non-empty parts in SQL clause order: select, from, where, group by, order by. Note
    ''' that the signature takes orderBy before the optional groupBy. For example, armarQuery("a",
    ''' "T", "x=1", "a", "a") returns "select a from T where x=1 group By a order By a". Calling
    ''' Length on a Nothing argument throws a NullReferenceException.
    ''' </summary>
    Function armarQuery(ByVal datos As String, ByVal tabla As String, ByVal restriccion As String, ByVal orderBy As String, Optional ByVal groupBy As String = "") As String
        Dim dev As String = ""
        ' With an empty datos the result has no select prefix and starts with " from", so callers
        ' always pass a column list.
        If datos.Length > 0 Then
            dev = "select " & datos
        End If
        If tabla.Length > 0 Then
            dev = dev & " from " & tabla
        End If
        If restriccion.Length > 0 Then
            dev = dev & " where " & restriccion
        End If
        ' The group by clause is emitted before order by even though groupBy is the last
        ' parameter, because SQL requires that order.
        If groupBy.Length > 0 Then
            dev = dev & " group By " & groupBy
        End If
        If orderBy.Length > 0 Then
            dev = dev & " order By " & orderBy
        End If
        Return dev
    End Function
    ''' <summary>
    ''' Builds the report in a fixed order. First it builds the combo columns, asistentes, delivery
    ''' time, client extra, shift and invoice fragments. Next it picks one SQL text from chbPedidos,
    ''' the access mode, the style and chbCortesias, then runs it and rebinds the grid. Last it adds
    ''' summary rows and hides columns. Each fragment must exist before the query text that
    ''' concatenates it is built.
    ''' </summary>
    Public Sub generar()
        Dim dt As DataTable
        Dim combosStr As String
        ' Stays empty unless chbConCombos is checked. Every piece added later starts with a comma,
        ' so the whole string can be appended after the last select column.
        combosStr = ""
        ' Consolidated mode keys combo columns by product name, because name is the only value
        ' compared between the local result and each external database result.
        If ReportesConsolidados Then
            If chbConCombos.Checked Then
                ' The New DataTable is replaced at once by the query result; dtFinal collects the
                ' distinct combo products of all databases.
                Dim dtFinal As New DataTable
                ' The range is the date part of dtpDesdeDate joined to the time part of
                ' dtpDesdeTime, and the same for the Hasta pair, each value wrapped in
                ' CaracterFecha. Every query in this form repeats this pattern, so both pickers of
                ' a pair must be set for the range to be right.
                dtFinal = ControlConsumoLib.BD.ConsultaVer("distinct TipoProductoID, Productos.nombre",
                                                           "(DetalleCuenta inner join  ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID ) inner join Productos   on Productos.ID =  ProductosCombos.ProductoID ",
                                                           "DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " &
                                                                                           VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " &
                                                                                           ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " &
                                                                                           VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha,
                                                            "TipoProductoID ,  Productos.nombre")
                ' ctlAlmacenes lists the external warehouses that have connection data; the first
                ' column of each row is the id handed to SetAlmacenID.
                Dim almacen As New ctlAlmacenes
                Dim dtAlmacenesExternos As DataTable
                dtAlmacenesExternos = almacen.DevolverTodosAlmacenesExternosConConexion
                Dim i As Integer
                ' With no external warehouses the bound is CInt(0 - 1) = -1, the body never runs,
                ' and only local products become columns.
                For i = 0 To CInt(dtAlmacenesExternos.Rows.Count - 1)
                    ' A fresh BD_SQL is built for each warehouse. setSQLs is fed from devolverSQLs
                    ' only after SetAlmacenID has selected this row, so the settings read match
                    ' the warehouse being processed.
                    Dim dbExt As New BD_SQL
                    almacen.SetAlmacenID(dtAlmacenesExternos.Rows(i).Item(0))
                    dbExt.setSQLs(almacen.devolverSQLs)
                    ' A warehouse that fails testConectar is skipped with no message, so its combo
                    ' products add no columns for this run.
                    If dbExt.testConectar Then
                        Dim dtExt As DataTable
                        ' Same distinct product query as the local one, run against the external
                        ' connection so the two result sets share column names for ImportRow.
                        dtExt = dbExt.ConsultaVer("distinct TipoProductoID, Productos.nombre",
                                                           "(DetalleCuenta inner join  ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID ) inner join Productos   on Productos.ID =  ProductosCombos.ProductoID ",
                                                           "DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " &
                                                                                           VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " &
                                                                                           ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " &
                                                                                           VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha,
                                                            "TipoProductoID ,  Productos.nombre")
                        ' The set is rebuilt from dtFinal for every warehouse, so it already holds
                        ' names imported from earlier warehouses and the same name is never added
                        ' twice.
                        Dim seen As New HashSet(Of String)
                        For Each row As DataRow In dtFinal.Rows
                            ' Only the name is compared and TipoProductoID is ignored. If the
                            ' local rows have a name under type 3 and an external database has it
                            ' under type 5, only the first row seen (type 3) is kept.
                            Dim idValue As String = row("nombre").ToString()
                            ' Add the ID to the HashSet
                            seen.Add(idValue)
                        Next
                        ' Import rows from dtExt into dtFinal if their ID is not already in the HashSet
                        For Each row As DataRow In dtExt.Rows
                            Dim idValue As String = row("nombre").ToString()
                            ' A name seen for the first time is copied into dtFinal and marked as
                            ' seen, so a later warehouse with the same name adds nothing.
                            If Not seen.Contains(idValue) Then
                                ' Import the row from dtExt into dtFinal
                                dtFinal.ImportRow(row)
                                seen.Add(idValue)
                            End If
                        Next
                    End If
                Next
                ' CopyToDataTable throws on an empty sequence, so sorting runs only when at least
                ' one product was found.
                If dtFinal.Rows.Count > 0 Then
                    ' Rows imported from external databases sit at the end, so the table is
                    ' re-sorted by type and then name. For example, local rows (1, B) and (2, A)
                    ' plus an imported (1, A) become (1, A), (1, B), (2, A), and the combo columns
                    ' follow that order.
                    Dim dtOrdenado As DataTable = dtFinal.AsEnumerable().OrderBy(Function(Row) Row.Field(Of Integer)("TipoProductoID")).ThenBy(Function(Row) Row.Field(Of String)("nombre")).Select(Function(row) row).CopyToDataTable()
                    dtFinal = dtOrdenado.Copy()
                End If
                Dim j As Integer
                ' Each entry starts with a comma and refers to prod1 and ProductosCombos inside
                ' sum(). combosStr can only be appended to grouped queries that left-join
                ' ProductosCombos and Productos as prod1, which are the Pedidos, Dallador and
                ' default ones.
                For j = 0 To CInt(dtFinal.Rows.Count - 1)
                    ' Mode 1 writes the conditional sum with iif and any other mode uses case
                    ' when; both count ProductosCombos.Cant only for lines whose Borrada equals
                    ' armarBolean(False).
                    If ConfigToptech.configuration.gMODO_ACCESS = 1 Then
                        ' A name such as "Papas Fritas" becomes the test prod1.nombre='Papas
                        ' Fritas' and the column alias 'Papas_Fritas'. An apostrophe is doubled in
                        ' both places, so the literal stays closed. Two names that differ only by
                        ' a space and an underscore end up with the same alias.
                        combosStr = combosStr & ",sum(iif(prod1.nombre='" & dtFinal.Rows(j).Item("nombre").ToString.Replace("'", "''") & "' and DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & "  ,ProductosCombos.Cant,0)) as '" & dtFinal.Rows(j).Item("nombre").ToString.Replace(" ", "_").Replace("'", "''") & "'"
                    Else
                        ' Same column as the mode 1 form, written with case when; the condition,
                        ' the doubled apostrophes and the underscore alias are identical.
                        combosStr = combosStr & ",sum(case when(prod1.nombre='" & dtFinal.Rows(j).Item("nombre").ToString.Replace("'", "''") & "' and DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & ")  then ProductosCombos.Cant else 0 end ) as '" & dtFinal.Rows(j).Item("nombre").ToString.Replace(" ", "_").Replace("'", "''") & "'"
                    End If
                Next
            End If
        Else
            ' In the local branch, columns are keyed by product id. The NorneTec style lists every
            ' non-deleted product with DiasUtiles above zero whatever the date range, so it can
            ' add columns that sum to zero. Other styles list only products that appear in a combo
            ' within the range.
            If chbConCombos.Checked Then
                Dim dtItems As New DataTable
                ' Only the style tested here ignores the date range when picking combo columns;
                ' its columns come out in DiasUtiles order.
                If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.NorneTec Then
                    dtItems = ControlConsumoLib.BD.ConsultaVer(" id,TipoProductoID,Nombre,DiasUtiles ",
                                                           "Productos",
                                                           " Productos.Borrado = 0 and Productos.DiasUtiles > 0 ",
                                                            "Productos.DiasUtiles")

                Else
                    ' Distinct rows of id, type and name for combo components used within the
                    ' range, ordered by type and then name so the columns group by type.
                    dtItems = ControlConsumoLib.BD.ConsultaVer("distinct Productos.Id, TipoProductoID, Productos.nombre",
                                                           "(DetalleCuenta inner join  ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID ) inner join Productos   on Productos.ID =  ProductosCombos.ProductoID ",
                                                           "DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " &
                                                                                           VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " &
                                                                                           ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " &
                                                                                           VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha,
                                                            "TipoProductoID ,  Productos.nombre")
                End If

                Dim i As Integer

                ' Zero products leave combosStr empty, and the query then has no combo columns at
                ' all.
                For i = 0 To CInt(dtItems.Rows.Count - 1)
                    If ConfigToptech.configuration.gMODO_ACCESS = 1 Then
                        ' Local columns match on prod1.id and take their alias from the name. For
                        ' example, id 12 named "Coca Cola" gives sum(iif(prod1.id=12 and ...)) as
                        ' 'Coca_Cola'.
                        combosStr = combosStr & ",sum(iif(prod1.id=" & dtItems.Rows(i).Item("Id") & " and DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & "  ,ProductosCombos.Cant,0)) as '" & dtItems.Rows(i).Item("nombre").ToString.Replace(" ", "_").Replace("'", "''") & "'"
                    Else
                        ' Case when form of the same id-based column for modes other than 1.
                        combosStr = combosStr & ",sum(case when(prod1.id=" & dtItems.Rows(i).Item("Id") & " and DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & ")  then ProductosCombos.Cant else 0 end ) as '" & dtItems.Rows(i).Item("nombre").ToString.Replace(" ", "_").Replace("'", "''") & "'"
                    End If
                Next
            End If
        End If
        ' Stays empty unless the asistentes feature is active; when set, it starts with a comma so
        ' it can follow any select list that uses it.
        Dim asistentetabla As String = ""
        Dim asist As New clsAsistentes
        If asist.hayAsistentes Then
            ' Correlated subquery that joins the names of the helpers on each detail line through
            ' VariableGeneral.setconcatStr. It works inside the grouped queries because
            ' DetalleCuenta.ID is one of their group by columns.
            asistentetabla = ", (Select " + VariableGeneral.setconcatStr("Meseros.Nombre") +
                " from DetalleCuenta_Asistentes inner join Meseros On Meseros.MeseroID =  DetalleCuenta_Asistentes.AsistenteID " +
                " where DetalleCuenta_Asistentes.DetalleCuentaID = DetalleCuenta.ID) as Asistentes"
        End If
        ' Minutes from hora to Terminado, with a leading comma. The max() wrapper suits the
        ' grouped queries; the ungrouped ones strip it with Replace("max", ""), which would also
        ' alter any other "max" text in this fragment.
        Dim dateDiff As String = ""
        ' Mode 1 passes 'n' as the DateDiff interval and the other modes pass minute; both name
        ' the result TiempoEntrega.
        If ConfigToptech.configuration.gMODO_ACCESS = 1 Then
            dateDiff = ",max(DateDiff('n',hora,Terminado)) as TiempoEntrega"
        Else
            dateDiff = ",max(DateDiff(minute,hora,Terminado)) as TiempoEntrega"
        End If
        Dim colEntrega As String = ""
        If ConfigToptech.configuration.gIdentificadorPersonaRecoge Then
            colEntrega = ""
        End If
        Dim sql As String = ""
        ' Ends with ", " so it can sit between two select items. It is concatenated only into the
        ' default grouped query, which is why it uses max(). Each style test below compares the
        ' same single setting, so at most one value survives.
        Dim dataCliente As String = ""
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.FundacionValriDex_Licenciado Then
            dataCliente = " max(clientes.Comentarios) as Curso, "
        End If
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.SalonLanratra_Licenciado Then
            dataCliente = " max(clientes.Nacionalidad) as Curso, "
        End If
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Pizzeria_ElbeVan_7to_y_8vo_Licenciado Then
            dataCliente = " max(Clientes.Nacionalidad) as Zona, "
        End If
        Dim colTurno As String = ""
        Dim joinTurno As String = ""
        ' Only these two styles get a shift column and its joins, and both fragments are appended
        ' only to the default grouped query.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.ciudadela Or
            ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Pavana Then
            ' Builds the shift label from "Turno", the shift number with no space before it, the
            ' shift start date in CONVERT style 103, " - " and the shift owner's name. If several
            ' shifts match, min keeps one.
            colTurno = " ,min('Turno'  + CAST(Turnos.Nro AS VARCHAR) + ' ' + CONVERT(char(10), Turnos.FechaIni, 103) + ' - ' + MeseroTurno.Nombre) as Turno "
            ' A line joins the shift whose FechaIni to FechaFin window holds its Hora on the same
            ' PC. An open shift with a NULL FechaFin is extended up to the latest DetalleCuenta
            ' hora, so current lines still find it.
            joinTurno = " left join Turnos on DetalleCuenta.hora between Turnos.FechaIni and (case when (FechaFin IS NULL) then (select MAX(hora) from DetalleCuenta) else FechaFin end) and DetalleCuenta.PC = Turnos.PC" & vbCrLf &
                        "                           left join Meseros as MeseroTurno on Turnos.PersonalID = MeseroTurno.MeseroID "
        End If
        ' Added only when chbConFactura is checked. The text ends with ", " and becomes the
        ' invoice column of the Pedidos, mode 1, courtesy and default queries; the Dallador query
        ' has its own.
        Dim factura As String = ""
        If chbConFactura.Checked Then
            ' Any mode other than 0 matches invoices by visit only; max picks the highest
            ' non-cancelled NroFactura.
            If ConfigToptech.configuration.gMODO_ACCESS <> 0 Then
                factura = "(select max(Facturas.NroFactura) from Facturas where Facturas.VisitaId= DetalleCuenta.VisitaID and Facturas.Anulada=" + VariableGeneral.armarBolean(False) + ") AS Factura, "
            Else
                ' Mode 0 also accepts a non-cancelled invoice whose agruparPagoID belongs to a
                ' payment of this detail line, so grouped payments still show their invoice
                ' number.
                factura = " (select max(Facturas.NroFactura) from Facturas where (Facturas.VisitaId= DetalleCuenta.VisitaID and Facturas.Anulada=" + VariableGeneral.armarBolean(False) + " )" +
                " or  (Facturas.agruparPagoID in (select AgruparPagoID from Pagos where Pagos.DetalleCuentaID= DetalleCuenta.Id) and Facturas.Anulada=" + VariableGeneral.armarBolean(False) + ")) AS Factura, "
            End If
        End If

        ' The Pedidos view filters on ParaLLevar.HoraRecoger instead of DetalleCuenta.Hora. Lines
        ' of visits with no ParaLLevar row have a NULL pickup time, fail the between test and drop
        ' out.
        If chbPedidos.Checked Then
            If ConfigToptech.configuration.gMODO_ACCESS = 1 Then
                ' Mode 1 has no Pedidos query and leaves sql empty; Load hides chbPedidos in that
                ' mode.
                sql = ""
            Else
                ' Grouped by VisitaID and Id so the combo left joins, which repeat a line once per
                ' component, fold back to one row per line. Borrada, Observacion and
                ' TipoEnvios.Nombre are also grouped because they appear outside aggregates. Costo
                ' uses the case outside max, which depends on Borrada being grouped.
                sql = armarQuery(
                        "'Local' as Suc,DetalleCuenta.VisitaID as CuentaID,DetalleCuenta.Id as DetalleID, Max(Visitas.DiaKey) as Dia," & vbCrLf &
                        "                        max(DetalleCuenta.Hora) as Fecha_Pedido, max(ParaLLevar.HoraRecoger) as Fecha_Entrega,   max(Meseros.Nombre) as Personal," & vbCrLf &
                        "                        max(Mes1.Nombre) as Metio_Al_Sistema,max(case when Visitas.MesaID is not null then Mesas.Nombre else" & vbCrLf &
                        "                        case when Visitas.ParaLlevarID is not null then 'Pedido' else case when Visitas.MesaAdicionalID is not null" & vbCrLf &
                        "                        then MesasAdicionales.Nombre +'/'+ MesasAdicionales.Descripcion   else 'Sin Mesa'end end end) as Mesas," & vbCrLf &
                        "                        max(Salones.Nombre) as Salon, max(ParaLLevar.Nombre) as Cliente, max(round(DetalleCuenta.Cantidad,2)) as Cantidad, max(Familias.Descripcion) as Familia, max(TiposProductos.Descripcion) as Categoria," &
                        "max(Productos.Codigo) AS 'Codigo', " &
                        " max(Productos.Nombre) AS 'Producto',   max(PrecioUnit) as Precio, " &
                        "max(case when (DetalleCuenta.Borrada=1) then 0 else (PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Pago + DetalleCuenta.Debe) end) as Descuento, " &
                        "max(case when (DetalleCuenta.Borrada=1)  then 0 else ((DetalleCuenta.Pago + DetalleCuenta.Debe)- DetalleCuenta.Costo)  end) as Utilidad, max(DetalleCuenta.Pago) as Pago, max(DetalleCuenta.Debe) as Debe," &
                        " case when (DetalleCuenta.Borrada=1) then 0 else max(DetalleCuenta.Costo) end as Costo, max( case when (DetalleCuenta.Cerrada=1)  then 1 else 0 end  )" &
                        " as Cerrada, max( case when (DetalleCuenta.Borrada=1)  then 1 else 0 end  ) as Borrada," &
                        " max( case when (DetalleCuenta.Borrada=1)  then DetalleCuenta.Cantidad*DetalleCuenta.PrecioUnit else 0 end  ) as BorradaMonto," &
                        "   max(DetalleCuenta.Comentarios)as Comentarios, max(DetalleCuenta.Orden) as Orden,max(DetalleCuenta.PC) as PC, " + factura +
                        If(ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Los_Telvodex,
                            "(select max(Nombre) from Facturas where Facturas.VisitaID = DetalleCuenta.VisitaID and Facturas.Anulada=0) as FacturaNombre,", "") +
                        "   Observaciones.Observacion,  TipoEnvios.Nombre as TipoEnvio " + dateDiff + combosStr + asistentetabla + colEntrega,
                        "(((((((((Productos inner join TiposProductos on TiposProductos.tipoProductoID=Productos.tipoProductoID )" &
                        " LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID)" &
                        " INNER JOIN DetalleCuenta ON Productos.ID = DetalleCuenta.ProductoID)" &
                        " INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID)" &
                        " left JOIN Clientes ON Visitas.ClienteID = Clientes.ID" &
                        " left join Mesas on Mesas.ID=Visitas.MesaID" &
                        " left join Salones on Mesas.SalonID=Salones.SalonID" &
                        " left join  Meseros on Meseros.MeseroID =DetalleCuenta.MeseroID " &
                        " left join Meseros as Mes1 on Mes1.MeseroID=DetalleCuenta.TomoPedidoMeseroID" &
                        " left join  MesasAdicionales on  MesasAdicionales.MesaAdicionalID =Visitas.MesaAdicionalID)" &
                        "  left join observaciones on DetalleCuenta.ID =Observaciones.DetalleCuentaID)" &
                        " left join TipoEnvios on  Visitas.TipoEnvioID = TipoEnvios.TipoEnvioID)" & vbCrLf &
                        "                        left join ParaLLevar on Visitas .ParaLlevarID =ParaLLevar.ParaLlevarID)" &
                        " left join ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID" &
                        " left join Productos as prod1 on prod1.ID =  ProductosCombos.ProductoID) ",
                        " ParaLLevar.HoraRecoger  between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " &
                                                        VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " &
                                                        ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " &
                                                        VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & "",
                        "DetalleCuenta.VisitaID,DetalleCuenta.Id",
                        "DetalleCuenta.Borrada,DetalleCuenta.VisitaID,DetalleCuenta.Id, Observaciones.Observacion, TipoEnvios.Nombre")

            End If
            ' The Pedidos query ignores chbCortesias, so the box is hidden while that view is
            ' shown.
            chbCortesias.Visible = False
        Else
            ' The courtesy filter applies again in the other views. The last block of generar can
            ' hide the box again for the large-invoice settings.
            chbCortesias.Visible = True
            ' Mode 1 queries are not grouped. They use iif, wrap joins in nested parentheses, and
            ' take dateDiff with max removed.
            If ConfigToptech.configuration.gMODO_ACCESS = 1 Then
                ' Courtesy lines are those not deleted and with nothing paid that are either
                ' unpaid and not owing, or already closed. For example, Pago 0, Debe 50, Cerrada 1
                ' is included, while Pago 0, Debe 50, Cerrada 0 is not.
                If chbCortesias.Checked Then
                    ' In this form a deleted line keeps Pago + Debe as Utilidad and only its cost
                    ' is zeroed. A deleted line with Pago 10 shows Utilidad 10 here but 0 in the
                    ' SQL Server queries.
                    sql = armarQuery("'Local' as Suc,DetalleCuenta.VisitaID as CuentaID,DetalleCuenta.Id as DetalleID, Visitas.Fecha as Abrio_Mesa, DetalleCuenta.Hora as Fecha_Pedido ,Meseros.Nombre as Personal, Mes1.Nombre as Metio_Al_Sistema, Mesas.Nombre as Mesas,Clientes.Nombre + ' ' + Clientes.Apellidos as Cliente, round(DetalleCuenta.Cantidad,2) as Cantidad," +
                                "Familias.Descripcion as Familia, TiposProductos.Descripcion as Categoria, Productos.Nombre AS Producto, DetalleCuenta.PrecioUnit as Precio, " +
                                "iif( (DetalleCuenta.Borrada ) ,  0, (PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Pago + DetalleCuenta.Debe)) as Descuento,  " +
                                " (DetalleCuenta.Pago + DetalleCuenta.Debe)  - iif( (DetalleCuenta.Borrada ) ,  0,( DetalleCuenta.Costo ) )as Utilidad, " +
                                "DetalleCuenta.Pago, DetalleCuenta.Debe,  iif( (DetalleCuenta.Borrada ) ,  0, ( DetalleCuenta.Costo ) ) as Costo, DetalleCuenta.Cerrada,DetalleCuenta.Borrada,  iif(DetalleCuenta.Borrada, DetalleCuenta.Cantidad*DetalleCuenta.PrecioUnit , 0 ) as BorradaMonto," +
                                " DetalleCuenta.Comentarios, DetalleCuenta.Orden as Orden, DetalleCuenta.PC," + factura + " Observaciones.Observacion " + dateDiff.Replace("max", "") + colEntrega.Replace("max", ""),
                                "(((((((((((Productos inner join TiposProductos on TiposProductos.tipoProductoID=Productos.tipoProductoID ) LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID) INNER JOIN DetalleCuenta ON Productos.ID = DetalleCuenta.ProductoID)" +
                                " INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID)" +
                                " left JOIN Clientes ON Visitas.ClienteID = Clientes.ID )left join Mesas on Mesas.ID=Visitas.MesaID )" +
                                " left join Salones on Mesas.SalonID=Salones.SalonID) left join  Meseros on Meseros.MeseroID =DetalleCuenta.MeseroID)" +
                                " left join Meseros as Mes1 on Mes1.MeseroID=DetalleCuenta.TomoPedidoMeseroID)" +
                                " left join observaciones on DetalleCuenta.ID =Observaciones.DetalleCuentaID ) )",
                                "((Pago=0 and Debe=0 and Borrada<>1) or (pago=0 and Cerrada=1)) and borrada<>1 and DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " &
                                                                VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " &
                                                                ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " &
                                                                VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & "",
                                " DetalleCuenta.Hora ,  Clientes.Nombre, Clientes.Apellidos, Productos.Nombre", "")
                Else
                    ' Same columns and order as the mode 1 courtesy query, but covering every line
                    ' in the range.
                    sql = armarQuery("'Local' as Suc,DetalleCuenta.VisitaID as CuentaID,DetalleCuenta.Id as DetalleID, Visitas.Fecha as Abrio_Mesa, DetalleCuenta.Hora as Fecha_Pedido ,Meseros.Nombre as Personal, Mes1.Nombre as Metio_Al_Sistema, Mesas.Nombre as Mesas,Clientes.Nombre + ' ' + Clientes.Apellidos as Cliente," +
                                    " round(DetalleCuenta.Cantidad,2) as Cantidad,Familias.Descripcion as Familia, TiposProductos.Descripcion as Categoria, Productos.Nombre AS Producto, " +
                                    " DetalleCuenta.PrecioUnit as Precio, " +
                                 "iif( (DetalleCuenta.Borrada ) ,  0, (PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Pago + DetalleCuenta.Debe)) as Descuento,   " +
                                "(DetalleCuenta.Pago + DetalleCuenta.Debe)  -  iif( (DetalleCuenta.Borrada ) ,  0, ( DetalleCuenta.Costo ) ) as Utilidad," +
                                " DetalleCuenta.Pago, DetalleCuenta.Debe, " +
                                " iif( (DetalleCuenta.Borrada ) ,  0, ( DetalleCuenta.Costo ) ) as Costo, DetalleCuenta.Cerrada,DetalleCuenta.Borrada,  iif(DetalleCuenta.Borrada, DetalleCuenta.Cantidad*DetalleCuenta.PrecioUnit , 0 ) as BorradaMonto, DetalleCuenta.Comentarios, DetalleCuenta.Orden as Orden, DetalleCuenta.PC," + factura + " Observaciones.Observacion " + dateDiff.Replace("max", "") + colEntrega.Replace("max", ""),
                                "(((((((((((Productos inner join TiposProductos on TiposProductos.tipoProductoID=Productos.tipoProductoID ) LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID) INNER JOIN DetalleCuenta ON Productos.ID = DetalleCuenta.ProductoID)" +
                                " INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID)" +
                                " left JOIN Clientes ON Visitas.ClienteID = Clientes.ID)" +
                                " left join Mesas on Mesas.ID=Visitas.MesaID)" +
                                " left join  Meseros on Meseros.MeseroID =DetalleCuenta.MeseroID)" +
                                " left join Meseros as Mes1 on Mes1.MeseroID=DetalleCuenta.TomoPedidoMeseroID)" +
                                " left join observaciones on DetalleCuenta.ID =Observaciones.DetalleCuentaID ) ))  ",
                                "DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " &
                                                                VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " &
                                                                ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " &
                                                                VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & "",
                                " DetalleCuenta.Hora ,  Clientes.Nombre, Clientes.Apellidos, Productos.Nombre", "")
                End If
            Else
                ' Single-style employee listing. It has no invoice, combo, asistentes or delivery
                ' time columns and no grouping; Fecha_Pedido and Hora_Pedido both carry
                ' DetalleCuenta.Hora.
                If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.FundacionValriDex_Al_Von Then
                    ' With no Clientes row, Cliente and Area are split from Comentarios at the
                    ' first '/'. For example, "Ana/Ventas" gives Ana and Ventas. Adding '/' before
                    ' CHARINDEX means a value such as "Ana" still splits, giving Ana and an empty
                    ' Area.
                    sql = armarQuery("'Local' as Suc,DetalleCuenta.Hora as Fecha_Pedido, DetalleCuenta.Hora as Hora_Pedido, Clientes.Codigo as CodigoEmp, " +
                                    " iif(Clientes.ID is null,  SUBSTRING( DetalleCuenta.Comentarios, 1, CHARINDEX('/',  DetalleCuenta.Comentarios + '/') - 1) ,  Clientes.Nombre +' '+ Clientes.Apellidos) as Cliente, " +
                                    "Direccion as 'ID Empleado', Clientes.Comentarios as 'Centro de Costo', Nacionalidad as Modalidad, iif(Clientes.ID is null,  SUBSTRING(DetalleCuenta.Comentarios, CHARINDEX('/', DetalleCuenta.Comentarios + '/') + 1, 8000) ,  Clientes.Correo ) as Area, round(DetalleCuenta.Cantidad,2) as Cantidad,TiposProductos.Descripcion as Categoria, Productos.Nombre AS 'Producto',   " +
                                    "DetalleCuenta.PrecioUnit as Precio,  DetalleCuenta.Costo, DetalleCuenta.Cerrada,DetalleCuenta.Borrada ",
                                    "Productos inner join TiposProductos on TiposProductos.tipoProductoID=Productos.tipoProductoID " +
                                    " LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID" +
                                    " INNER JOIN DetalleCuenta ON Productos.ID = DetalleCuenta.ProductoID" +
                                    " INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID left JOIN Clientes ON Visitas.ClienteID = Clientes.ID  ",
                                    " DetalleCuenta.Hora between " + ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " &
                                                                    VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " &
                                                                    ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " &
                                                                    VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & "",
                                    " DetalleCuenta.Hora ,  Clientes.Nombre, Clientes.Apellidos, Productos.Nombre", "")
                Else
                    'un condicional para las sucursales con funcion distinta
                    If chbCortesias.Checked Then
                        ' Ungrouped courtesy query for modes other than 1. It shows one row per
                        ' line plus a TipoPago label from the line's payments.
                        sql = armarQuery("'Local' as Suc,DetalleCuenta.VisitaID as CuentaID,DetalleCuenta.Id as DetalleID, Visitas.Fecha as Abrio_Mesa, DetalleCuenta.Hora as Fecha_Pedido , " +
                                " Meseros.Nombre as Personal, Mes1.Nombre as Metio_Al_Sistema, case when Visitas.MesaID is not null then Mesas.Nombre else case when Visitas.ParaLlevarID is not null then 'Pedido' else case when" +
                                " Visitas.MesaAdicionalID is not null then MesasAdicionales.Nombre +'/'+ MesasAdicionales.Descripcion   else 'Sin Mesa'end end end as Mesas, Salones.Nombre as Salon," +
                                " Clientes.Nombre +' '+Clientes.Apellidos as Cliente, round(DetalleCuenta.Cantidad,2) as Cantidad,Familias.Descripcion as Familia, TiposProductos.Descripcion as Categoria," +
                                " Productos.Nombre AS 'Producto',   DetalleCuenta.PrecioUnit as Precio,   case when (DetalleCuenta.Borrada=1 ) then 0 else (PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Pago + DetalleCuenta.Debe) end  as Descuento, " +
                                "case when (DetalleCuenta.Borrada=1 ) then 0 else ((DetalleCuenta.Pago + DetalleCuenta.Debe)- DetalleCuenta.Costo) end as Utilidad, " +
                                " DetalleCuenta.Pago, DetalleCuenta.Debe, DetalleCuenta.Costo, DetalleCuenta.Cerrada,case when (DetalleCuenta.Borrada=1) then 0 else (DetalleCuenta.Costo) end as Costo, " +
                                " DetalleCuenta.Comentarios,(select CASE WHEN max(Cuentas.Nombre) = min(Cuentas.Nombre) THEN max(Cuentas.Nombre) " +
                                "  ELSE max(Cuentas.Nombre) + ' | ' + min(Cuentas.Nombre) END  As TipoPago from Pagos inner join Cuentas on Pagos.CuentaID = Cuentas.CuentaID where Pagos.DetalleCuentaID = DetalleCuenta.ID) as TipoPago, DetalleCuenta.Orden as Orden, DetalleCuenta.PC," + factura + " Observaciones.Observacion, " +
                                " DetalleCuenta.Orden as Orden, TipoEnvios.Nombre as TipoEnvio " + dateDiff.Replace("max", "") + colEntrega.Replace("max", ""),
                                "Productos inner join TiposProductos on TiposProductos.tipoProductoID=Productos.tipoProductoID" +
                                " LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID INNER JOIN DetalleCuenta ON Productos.ID = DetalleCuenta.ProductoID " +
                                "INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID left JOIN Clientes ON Visitas.ClienteID = Clientes.ID" +
                                " left join Mesas on Mesas.ID=Visitas.MesaID left join Salones on Mesas.SalonID=Salones.SalonID left join" +
                                "  Meseros on Meseros.MeseroID =DetalleCuenta.MeseroID left join Meseros as Mes1 on Mes1.MeseroID=DetalleCuenta.TomoPedidoMeseroID" +
                                " left join  MesasAdicionales on  MesasAdicionales.MesaAdicionalID =Visitas.MesaAdicionalID left join observaciones on DetalleCuenta.ID =Observaciones.DetalleCuentaID " +
                                " left join TipoEnvios on  Visitas.TipoEnvioID = TipoEnvios.TipoEnvioID ",
                                    "((Pago=0 and Debe=0 and Borrada<>1) or (pago=0 and Cerrada=1)) and borrada<>1 and DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " &
                                                                    VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " &
                                                                    ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " &
                                                                    VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & "",
                                    " DetalleCuenta.Hora ,  Clientes.Nombre, Clientes.Apellidos, Productos.Nombre", "")
                    Else
                        ' The Dallador layouts always include Factura whatever chbConFactura says.
                        ' They match invoices by visit only, with cancelled ones included, and do
                        ' not use dataCliente or the shift columns.
                        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Dallador Or
                            ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Dallador_2 Then
                            ' Grouped one row per line like the default query, with combo,
                            ' asistentes and delivery time columns; Factura comes from the visit
                            ' subquery at the start of the list.
                            sql = armarQuery("'Local' as Suc,DetalleCuenta.VisitaID as CuentaID,DetalleCuenta.Id as DetalleID, (select max(Facturas.NroFactura) from Facturas where Facturas.VisitaID = DetalleCuenta.VisitaID) as Factura, Max(Visitas.DiaKey) as Dia, max(Visitas.Fecha) as Abrio_Mesa, max(DetalleCuenta.Hora) as Fecha_Pedido,  " +
                                    " max(Meseros.Nombre) as Personal, max(Mes1.Nombre) as Metio_Al_Sistema,max(case when Visitas.MesaID is not null then Mesas.Nombre else case when Visitas.ParaLlevarID is not null then 'Pedido' else case when Visitas.MesaAdicionalID is not null then MesasAdicionales.Nombre +'/'+ MesasAdicionales.Descripcion   else 'Sin Mesa'end end end) as Mesas," +
                                    " max(Salones.Nombre) as Salon, max(Clientes.Nombre +' '+Clientes.Apellidos) as Cliente, max(round(DetalleCuenta.Cantidad,2)) as Cantidad, max(Familias.Descripcion) as Familia, max(TiposProductos.Descripcion) as Categoria, max(Productos.Nombre) AS 'Producto',   max(PrecioUnit) as Precio, max(case when (DetalleCuenta.Borrada=1) then 0 else (PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Pago + DetalleCuenta.Debe) end) as Descuento, max(case when (DetalleCuenta.Borrada=1)  then 0 else ((DetalleCuenta.Pago + DetalleCuenta.Debe)- DetalleCuenta.Costo )  end) as Utilidad, max(DetalleCuenta.Pago) as Pago, max(DetalleCuenta.Debe) as Debe," +
                                    " case when (DetalleCuenta.Borrada=1) then 0 else max(DetalleCuenta.Costo) end as Costo, max( case when (DetalleCuenta.Cerrada=1)  then 1 else 0 end  ) as Cerrada, max( case when (DetalleCuenta.Borrada=1)  then 1 else 0 end  ) as Borrada," +
                                    " max( case when (DetalleCuenta.Borrada=1)  then DetalleCuenta.Cantidad*DetalleCuenta.PrecioUnit else 0 end  ) as BorradaMonto,  " +
                                    " max(DetalleCuenta.Comentarios)as Comentarios,(select CASE WHEN max(Cuentas.Nombre) = min(Cuentas.Nombre) THEN max(Cuentas.Nombre) " +
                                    "  ELSE max(Cuentas.Nombre) + ' | ' + min(Cuentas.Nombre) END  As TipoPago from Pagos inner join Cuentas on Pagos.CuentaID = Cuentas.CuentaID where Pagos.DetalleCuentaID = DetalleCuenta.ID) as TipoPago,max(DetalleCuenta.Orden) as Orden,max(DetalleCuenta.PC) as PC," +
                                    If(ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Los_Telvodex,
                                        "(select max(Nombre) from Facturas where Facturas.VisitaID = DetalleCuenta.VisitaID and Facturas.Anulada=0) as FacturaNombre,", "") +
                                    "   Observaciones.Observacion, max(DetalleCuenta.Orden) as Orden, TipoEnvios.Nombre as TipoEnvio " + combosStr + asistentetabla + dateDiff + colEntrega,
                                    "Productos inner join TiposProductos on TiposProductos.tipoProductoID=Productos.tipoProductoID " +
                                    " LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID" +
                                    " INNER JOIN DetalleCuenta ON Productos.ID = DetalleCuenta.ProductoID" +
                                    " INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID" +
                                    " left JOIN Clientes ON Visitas.ClienteID = Clientes.ID" +
                                    " left join Mesas on Mesas.ID=Visitas.MesaID" +
                                    " left join Salones on Mesas.SalonID=Salones.SalonID" +
                                    " left join  Meseros on Meseros.MeseroID =DetalleCuenta.MeseroID " +
                                    " left join Meseros as Mes1 on Mes1.MeseroID=DetalleCuenta.TomoPedidoMeseroID" +
                                    " left join  MesasAdicionales on  MesasAdicionales.MesaAdicionalID =Visitas.MesaAdicionalID" +
                                    " left join ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID" +
                                    " left join Productos as prod1 on prod1.ID =  ProductosCombos.ProductoID" +
                                    " left join observaciones on DetalleCuenta.ID =Observaciones.DetalleCuentaID" +
                                    " left join TipoEnvios on  Visitas.TipoEnvioID = TipoEnvios.TipoEnvioID" & vbCrLf &
                                    "                                   ",
                                    "DetalleCuenta.Hora between " + ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " &
                                                                VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " &
                                                                ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " &
                                                                VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & "",
                                "DetalleCuenta.VisitaID,DetalleCuenta.Id",
                                "DetalleCuenta.Borrada,DetalleCuenta.VisitaID,DetalleCuenta.Id, Observaciones.Observacion, TipoEnvios.Nombre")
                        Else
                            ' Default grouped query for modes other than 1. It is the only one
                            ' that adds dataCliente, colTurno and joinTurno, and it carries the
                            ' optional invoice column, the combo sums, asistentes and delivery
                            ' time.
                            sql = armarQuery("'Local' as Suc,DetalleCuenta.VisitaID as CuentaID,DetalleCuenta.Id as DetalleID, Max(Visitas.DiaKey) as Dia, max(Visitas.Fecha) as Abrio_Mesa, max(DetalleCuenta.Hora) as Fecha_Pedido,  " +
                                                      " max(Meseros.Nombre) as Personal, max(Mes1.Nombre) as Metio_Al_Sistema,max(case when Visitas.MesaID is not null then Mesas.Nombre else case when Visitas.ParaLlevarID is not null then 'Pedido' else case when Visitas.MesaAdicionalID is not null then MesasAdicionales.Nombre +'/'+ MesasAdicionales.Descripcion   else 'Sin Mesa'end end end) as Mesas," +
                                                      " max(Salones.Nombre) as Salon, max(Clientes.Nombre +' '+Clientes.Apellidos) as Cliente, " + dataCliente + " max(round(DetalleCuenta.Cantidad,2)) as Cantidad, max(Familias.Descripcion) as Familia, max(TiposProductos.Descripcion) as Categoria, max(Productos.Codigo) AS 'Codigo', max(Productos.Nombre) AS 'Producto',   max(PrecioUnit) as Precio, max(case when (DetalleCuenta.Borrada=1) then 0 else (PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Pago + DetalleCuenta.Debe) end) as Descuento, max(case when (DetalleCuenta.Borrada=1)  then 0 else ((DetalleCuenta.Pago + DetalleCuenta.Debe)- DetalleCuenta.Costo)  end) as Utilidad," & vbCrLf &
                                                      "                                    max(DetalleCuenta.Pago) as Pago, max(DetalleCuenta.Debe) as Debe, case when (DetalleCuenta.Borrada=1) then 0 else max(DetalleCuenta.Costo) end as Costo," & vbCrLf &
                                                      "                                    max( case when (DetalleCuenta.Cerrada=1)  then 1 else 0 end  ) as Cerrada, max( case when (DetalleCuenta.Borrada=1)  then 1 else 0 end  ) as Borrada," & vbCrLf &
                                                      "                                    max( case when (DetalleCuenta.Borrada=1)  then DetalleCuenta.Cantidad*DetalleCuenta.PrecioUnit else 0 end  ) as BorradaMonto,  max(DetalleCuenta.Comentarios)as Comentarios," & vbCrLf &
                                                      "                                    (select CASE WHEN max(Cuentas.Nombre) = min(Cuentas.Nombre) THEN max(Cuentas.Nombre) " +
                                                      "  ELSE max(Cuentas.Nombre) + ' | ' + min(Cuentas.Nombre) END  As TipoPago from Pagos" & vbCrLf &
                                                      "                                    inner join Cuentas on Pagos.CuentaID = Cuentas.CuentaID where Pagos.DetalleCuentaID = DetalleCuenta.ID) as TipoPago,max(DetalleCuenta.Orden) as Orden,max(DetalleCuenta.PC) as PC, " + factura +
                                  If(ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Los_Telvodex,
                                        "(select max(Nombre) from Facturas where Facturas.VisitaID = DetalleCuenta.VisitaID and Facturas.Anulada=0) as FacturaNombre,", "") +
                                    "   Observaciones.Observacion,  TipoEnvios.Nombre as TipoEnvio " + combosStr + asistentetabla + dateDiff + colEntrega + colTurno,
                                  "Productos inner join TiposProductos on TiposProductos.tipoProductoID=Productos.tipoProductoID " +
                                  " LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID" +
                                  " INNER JOIN DetalleCuenta ON Productos.ID = DetalleCuenta.ProductoID" +
                                  " INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID" +
                                  " left JOIN Clientes ON Visitas.ClienteID = Clientes.ID" +
                                  " left join Mesas on Mesas.ID=Visitas.MesaID" +
                                  " left join Salones on Mesas.SalonID=Salones.SalonID" +
                                  " left join  Meseros on Meseros.MeseroID =DetalleCuenta.MeseroID " +
                                  " left join Meseros as Mes1 on Mes1.MeseroID=DetalleCuenta.TomoPedidoMeseroID" +
                                  " left join  MesasAdicionales on  MesasAdicionales.MesaAdicionalID =Visitas.MesaAdicionalID" +
                                  " left join observaciones on DetalleCuenta.ID =Observaciones.DetalleCuentaID" +
                                  " left join TipoEnvios on  Visitas.TipoEnvioID = TipoEnvios.TipoEnvioID" & vbCrLf &
                                  "                                       left join ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID" +
                                  " left join Productos as prod1 on prod1.ID =  ProductosCombos.ProductoID " + joinTurno,
                                  "DetalleCuenta.Hora between " + ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " &
                                                VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " &
                                                ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " &
                                                VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & "",
                                  "DetalleCuenta.VisitaID,DetalleCuenta.Id",
                                  "DetalleCuenta.Borrada,DetalleCuenta.VisitaID,DetalleCuenta.Id, Observaciones.Observacion, TipoEnvios.Nombre")
                        End If

                    End If
                End If
            End If
        End If

        ' This runs after combosStr has been built. For these two styles in remote mode, the first
        ' run builds local combo columns but reports as consolidated, and later runs also build
        ' the columns the consolidated way because the field stays True.
        If ConfigToptech.configuration.gModo_Remoto And
            (ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Summer_Dallador_2 Or
            ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Martinica_Dallador_2) Then
            ReportesConsolidados = True
        End If
        ' The flag goes with the SQL text; every query labels its own rows with the literal
        ' 'Local' in Suc.
        dt = ControlConsumoLib.BD.ConsultaVerParaReporte(sql, ReportesConsolidados)
        GridGroupingControl2.DataSource = Nothing
        ' The table is named after the form caption because the summary rows below look up their
        ' descriptor with GetTableDescriptor(Me.Text); the caption must not change between these
        ' steps.
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        Dim c As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        ' Enables filtering on every column, which the filter bar switched on further down uses.
        For Each c In GridGroupingControl2.TableDescriptor.Columns
            c.AllowFilter = True
        Next
        ' Suc holds only 'Local' outside consolidated runs, so the column is removed from view.
        If Not ReportesConsolidados Then
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Suc")
        End If


        ' Sums Pago with an Int32Aggregate summary. The format prints two decimals with no
        ' required leading digit, so a sum of 1234.5 shows as 1234.50. The row is named "Sum", the
        ' name that CaptionSummaryRow refers to later.
        Dim RowSum As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.Int32Aggregate, "Pago", "{Sum:##.#0}")
        Dim sumPago As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Sum", "Pago", RowSum)
        sumPago.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        sumPago.Appearance.AnyCell.BackColor = Color.Cornsilk

        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sumPago)

        ' Debe, Utilidad, Costo and Descuento repeat the Pago pattern, each in its own summary row
        ' named after its column and added to the descriptor found by the form caption.
        Dim RowSumDebe As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.Int32Aggregate, "Debe", "{Sum:##.#0}")
        Dim sumDebe As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Debe", "Debe", RowSumDebe)
        sumDebe.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        sumDebe.Appearance.AnyCell.BackColor = Color.Cornsilk

        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sumDebe)

        Dim RowSumUtilidad As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.Int32Aggregate, "Utilidad", "{Sum:##.#0}")
        Dim sumUtilidad As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Utilidad", "Utilidad", RowSumUtilidad)
        sumUtilidad.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        sumUtilidad.Appearance.AnyCell.BackColor = Color.Cornsilk

        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sumUtilidad)

        Dim RowSumCosto As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.Int32Aggregate, "Costo", "{Sum:##.#0}")
        Dim sumCosto As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Costo", "Costo", RowSumCosto)
        sumCosto.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        sumCosto.Appearance.AnyCell.BackColor = Color.Cornsilk

        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sumCosto)
        Dim RowSumDescuento As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.Int32Aggregate, "Descuento", "{Sum:##.#0}")
        Dim sumDescuento As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Descuento", "Descuento", RowSumDescuento)
        sumDescuento.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        sumDescuento.Appearance.AnyCell.BackColor = Color.Cornsilk

        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sumDescuento)
        ' Any exception while adding the BorradaMonto summary is swallowed and the setup
        ' continues. The employee listing and the SQL Server courtesy query do not select
        ' BorradaMonto.
        Try
            Dim RowSumBorrada As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.Int32Aggregate, "BorradaMonto", "{Sum:##.#0}")
            Dim sumBorrada As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("BorradaMonto", "BorradaMonto", RowSumBorrada)
            sumBorrada.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            sumBorrada.Appearance.AnyCell.BackColor = Color.Cornsilk

            GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sumBorrada)
        Catch ex As Exception

        End Try

        ' Only these three styles also get a total row for Cantidad.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Dallador_oficina Or
            ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Penthouse Or
            ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Penthouse_2 Then
            Dim RowSumCantidad As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.Int32Aggregate, "Cantidad", "{Sum:##.#0}")
            Dim sumCantidad As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Cantidad", "Cantidad", RowSumCantidad)
            sumCantidad.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            sumCantidad.Appearance.AnyCell.BackColor = Color.Cornsilk

            GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sumCantidad)
        End If


        ' Grid options: a navigation bar, multi-row selection, the filter bar fed by AllowFilter,
        ' and faster filtering.
        GridGroupingControl2.ShowNavigationBar = True
        GridGroupingControl2.TableOptions.ListBoxSelectionMode = SelectionMode.MultiExtended
        GridGroupingControl2.TopLevelGroupOptions.ShowFilterBar = True
        GridGroupingControl2.OptimizeFilterPerformance = True

        ' Groups show their summary rows but not summary cells in their captions. A group caption
        ' reads, for example, "12 Items" for twelve records.
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = False
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = True

        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

        Dim ctlImp As New ctlImpresoras
        ' An empty setting from DevolverImprimirFacturaFisico removes the physical invoice columns
        ' from view by name.
        If ctlImp.DevolverImprimirFacturaFisico.Length = 0 Then
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("NroFactura")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("NIT")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Nombre")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Anulada")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Monto")
        End If

        ' Either large-invoice setting hides the courtesy box and the by-table button even after
        ' the Pedidos branch made the box visible, and removes the Mesas column.
        If ConfigToptech.configuration.gSoloFacturacionGrande Or
            ConfigToptech.configuration.gFormatoFacturaGrande Then
            chbCortesias.Visible = False
            butXmesas.Visible = False
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Mesas")
        End If
    End Sub
    ''' <summary>
    ''' Changing the shift only moves the range; the report is not regenerated until a button or
    ''' chbPedidos triggers generar.
    ''' </summary>
    Private Sub cboTurnos_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboTurnos.SelectedValueChanged
        ' While RellenarComboBox binds the combo, SelectedValue can be a whole DataRowView instead
        ' of the key, and that value is ignored.
        If TypeOf cboTurnos.SelectedValue Is System.Data.DataRowView Then
            Exit Sub
        End If
        If Not cboTurnos.SelectedValue Is Nothing Then
            ' A positive value is a shift id; the four picker values go to
            ' clsTurnos.returnFechasXturno for that shift.
            If cboTurnos.SelectedValue > 0 Then

                Dim turn As New clsTurnos
                turn.TurnoID = CInt(cboTurnos.SelectedValue)
                turn.returnFechasXturno(dtpDesdeDate.Value, dtpDesdeTime.Value, dtpHastaDate.Value, dtpHastaTime.Value)
            Else
                ' Zero or a negative value restores the Load default. For example, with a closing
                ' hour of 6 at 03:00 the range runs from 06:00 yesterday to 06:00 today, while at
                ' 10:00 it runs from 06:00 today to 06:00 tomorrow. Only the date part of the date
                ' pickers and the time part of the time pickers reach the queries.
                If Now.Hour < VariableGeneral._horaCierreTurno Then
                    dtpDesdeDate.Value = Today.AddDays(-1).AddHours(VariableGeneral._horaCierreTurno)
                    dtpHastaDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)

                    dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                    dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                Else

                    dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                    dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                    dtpDesdeDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                    dtpHastaDate.Value = Today.AddDays(1).AddHours(VariableGeneral._horaCierreTurno)
                End If

            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs once when the form opens. The range defaults and the shift list must be in place before
    ''' the first generar, which reads the pickers.
    ''' </summary>
    Private Sub frmReporteDetalle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Before the closing hour the current business day began yesterday, so the range is
        ' yesterday to today; from the closing hour on it is today to tomorrow. Both time pickers
        ' hold the closing hour.
        If Now.Hour < VariableGeneral._horaCierreTurno Then
            dtpDesdeDate.Value = Today.AddDays(-1).AddHours(VariableGeneral._horaCierreTurno)
            dtpHastaDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)

            dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
        Else

            dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            dtpDesdeDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            dtpHastaDate.Value = Today.AddDays(1).AddHours(VariableGeneral._horaCierreTurno)
        End If

        Dim turn As New clsTurnos
        ' The True argument and the empty string go to RellenarComboBox along with the shift list.
        PropiedadesGenerales.RellenarComboBox(cboTurnos, turn.DevolverTurnos, True, "")
        If Not ConfigToptech.configuration.gManejaTurnos Then
            cboTurnos.Visible = False
        End If
        ' Copied on Load only, so a later user change does not update it.
        _TipoUsuarioID = PropiedadesGenerales.gTipoUsuarioID

        Dim c As New ctlClientes
        Dim cNt As New ctlClientes_NT
        If ConfigToptech.configuration.gComidaRapida Then
            butXmesas.Text = "x Cuentas"
        End If
        ' The summary button's query uses SQL Server functions such as DATENAME and ISNULL, and it
        ' is shown only in mode 0.
        If ConfigToptech.configuration.gMODO_ACCESS = 0 Then
            butResumen.Visible = True
        End If
        ' In remote mode nothing is queried on open and the grid stays empty until the user runs
        ' the report.
        If Not ConfigToptech.configuration.gModo_Remoto Then
            generar()
        End If

        ' Hidden in mode 1 because the Pedidos branch builds no query in that mode; this happens
        ' after the initial generar, which reads the box unchecked.
        If ConfigToptech.configuration.gMODO_ACCESS = 1 Then
            chbPedidos.Visible = False
        End If
        ' Sized once from the form height, leaving 120 pixels; resizing the form later does not
        ' change it.
        GridGroupingControl2.Height = Me.Height - 120

    End Sub
    ''' <summary>
    ''' Runs for every cell the grid paints, so it only sets style values and does no lookups.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo


        If e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.RecordFieldCell OrElse e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.AlternateRecordFieldCell Then

            ' Record cells are shown as static text, not editors, so the report cannot be edited
            ' in place.
            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Descuento" Or e.TableCellIdentity.Column.MappingName = "Costo" Or e.TableCellIdentity.Column.MappingName = "Precio" Or e.TableCellIdentity.Column.MappingName = "Utilidad" Or e.TableCellIdentity.Column.MappingName = "Pago" Or e.TableCellIdentity.Column.MappingName = "Debe" Then
                ' Money columns use "##.##", which drops trailing zeros: 12.5 shows as 12.5 and 7
                ' shows as 7.
                e.Style.Format = "##.##"
            End If


            If e.TableCellIdentity.Column.MappingName = "Abrio_Mesa" Or e.TableCellIdentity.Column.MappingName = "Fecha_Pedido" Then
                ' Day without a leading zero, two-digit month, four-digit year and 24-hour time
                ' for the visit open and order timestamps.
                e.Style.Format = "d/MM/yyyy HH:mm"
            End If
            ' Dia holds Visitas.DiaKey and shows the date only.
            If e.TableCellIdentity.Column.MappingName = "Dia" Then
                e.Style.Format = "d/MM/yyyy"
            End If

            ' Only these two column names get the hour and minute format; no query in this form
            ' selects them.
            If e.TableCellIdentity.Column.MappingName = "Hora_Pago" Or e.TableCellIdentity.Column.MappingName = "Hora_Entrada" Then
                e.Style.Format = "HH:mm"
            End If

        End If
    End Sub

    Private Sub butXmesas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butXmesas.Click
        ' Each click opens a new non-modal instance, so several can be open at once.
        Dim frm As New frmReportePorVentasMesas
        frm.Show()
    End Sub
    ''' <summary>
    ''' Button.Click is raised only for the left button, so right-click is a separate path. It
    ''' regenerates the report and then hides detail columns for a compact view. For ZentaNix,
    ''' records are also grouped by PC and expanded.
    ''' </summary>
    Private Sub Button1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseDown
        If e.Button = MouseButtons.Right Then
            generar()
            ' These removals act on the table generar has just rebound, so they give a compact
            ' view of the same data the left click shows.
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("CuentaID")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Id")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Abrio_Mesa")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Hora_Pedido")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Metio_Al_Sistema")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Personal")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Cliente")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Familia")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Mesas")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Salon")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Costo")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Debe")

            If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.ZentaNix Then

                ' Existing grouping is cleared first so PC becomes the only group, and all records
                ' are expanded so the lines stay in view.
                GridGroupingControl2.TableDescriptor.GroupedColumns.Clear()
                GridGroupingControl2.TableDescriptor.GroupedColumns.Add("PC", System.ComponentModel.ListSortDirection.Ascending)
                GridGroupingControl2.Table.ExpandAllRecords()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Both checking and unchecking rerun the report, switching between the Pedidos query and the
    ''' others.
    ''' </summary>
    Private Sub chbPedidos_CheckedChanged(sender As Object, e As EventArgs) Handles chbPedidos.CheckedChanged
        generar()
    End Sub
    Private Sub butResumen_Click(sender As Object, e As EventArgs) Handles butResumen.Click
        Dim dtPedidos As DataTable
        Dim dataCliente As String = ""
        ' This local dataCliente ends with "," and feeds only the summary query below; its style
        ' list differs from the one in generar.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.FundacionValriDex_Licenciado Or
            ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Centros_PririRix Or
            ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.FundacionZalsaNo_Licenciado_NoFacturanAqui Then
            dataCliente = "max(Clientes.Comentarios) as Curso,"
        Else
            If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.SalonLanratra_Licenciado Then
                dataCliente = "max(Clientes.Nacionalidad) as Curso,"
            End If
        End If
        ' The old source is dropped before the new query, so the grid does not show generar's
        ' table while the summary query is running.
        GridGroupingControl2.DataSource = Nothing


        ' One row per detail line for order export. Sucursal comes from a subquery on
        ' configuraciones. Hora is the first two characters of CONVERT style 108, so 14:07:33
        ' gives 14. Borrada, comments and the delivery fields are grouped, and rows are ordered by
        ' visit and then line.
        dtPedidos = ControlConsumoLib.BD.ConsultaVerParaReporte2("select (select descripcion from configuraciones) as Sucursal," & vbCrLf &
"max(DetalleCuenta.Hora) as Fecha_Pedido," & vbCrLf &
"Case Max(DATENAME(dw, Visitas.DiaKey)) when 'Monday' then 'Lunes' when 'Tuesday' then 'Martes' when 'Wednesday' then 'Miércoles'" & vbCrLf &
"when 'Thursday' then 'Jueves' when 'Friday' then 'Viernes' when 'Saturday' then 'Sábado' when 'Sunday' then 'Domingo' end as Dia," & vbCrLf &
"max(CONVERT(char(10),Visitas.DiaKey, 103)) as Fecha," & vbCrLf &
"max(CONVERT(char(2), DetalleCuenta.Hora, 108)) as Hora," & vbCrLf &
"max(Visitas.ID) as NroPedido, " + dataCliente + vbCrLf &
"MAX( CASE " & vbCrLf &
"    WHEN TipoEnvios.Nombre = 'Pedidos Ya' THEN deliveryapp.delivery_name" & vbCrLf &
"    WHEN ISNULL(Visitas.Identificador, '') = '' THEN Clientes.Nombre + ' ' + Clientes.Apellidos" & vbCrLf &
"    ELSE SUBSTRING(Visitas.Identificador, 0, ISNULL(NULLIF(CHARINDEX('|', Visitas.Identificador), 0), 8000))" & vbCrLf &
"  END) AS Cliente," & vbCrLf &
"MAX(CASE " & vbCrLf &
"    WHEN TipoEnvios.Nombre = 'Pedidos Ya' THEN deliveryapp.delivery_Phone" & vbCrLf &
"    WHEN ISNULL(Visitas.Identificador, '') = '' THEN cast(Clientes.Celular as varchar(50))" & vbCrLf &
"    ELSE REPLACE(" & vbCrLf &
"           SUBSTRING(Visitas.Identificador,ISNULL(NULLIF(CHARINDEX('|', Visitas.Identificador), 0), 8000),8000), '|','')" & vbCrLf &
"  END) AS Telefono," & vbCrLf &
"max(round(DetalleCuenta.Cantidad,2)) as Cantidad," & vbCrLf &
"max(Productos.Nombre) as Item," & vbCrLf &
"max(PrecioUnit) as PRC," & vbCrLf &
"max(DetalleCuenta.Pago) as Total," & vbCrLf &
"max(Familias.Descripcion) as Familia," & vbCrLf &
"max(TiposProductos.Descripcion) as Categoria," & vbCrLf &
"max(Productos.Codigo) AS 'Codigo'," & vbCrLf &
"TipoEnvios.Nombre as TipoEnvio," & vbCrLf &
"case when DetalleCuenta.Borrada = 1 then 'Anulada' else '' end as Estado," & vbCrLf &
"DetalleCuenta.Comentarios, DeliveryApp.ORDER_NO as OrdenPeYa" & vbCrLf &
"" & vbCrLf &
"from Productos" & vbCrLf &
"inner join TiposProductos on TiposProductos.tipoProductoID=Productos.tipoProductoID" & vbCrLf &
"LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID" & vbCrLf &
"INNER JOIN DetalleCuenta ON Productos.ID = DetalleCuenta.ProductoID" & vbCrLf &
"INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID" & vbCrLf &
"left join  Meseros on Meseros.MeseroID =DetalleCuenta.MeseroID" & vbCrLf &
"left join TipoEnvios on  Visitas.TipoEnvioID = TipoEnvios.TipoEnvioID" & vbCrLf &
"left join DeliveryApp on DeliveryApp.VISITA_ID = Visitas.ID" & vbCrLf &
"left join Clientes on Clientes.Id=Visitas.ClienteID" & vbCrLf &
"" & vbCrLf &
"where DetalleCuenta.Hora between " + ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " &
                                                                    VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " &
                                                                    ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " &
                                                                    VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & vbCrLf &
"group by DetalleCuenta.Borrada,DetalleCuenta.VisitaID,DetalleCuenta.Id, TipoEnvios.Nombre, DetalleCuenta.Comentarios, DeliveryApp.DELIVERY_NAME, DeliveryApp.DELIVERY_PHONE, DeliveryApp.ORDER_NO" & vbCrLf &
"" & vbCrLf &
"order by DetalleCuenta.VisitaID,DetalleCuenta.Id", True)

        ' Also sets the form background from PropiedadesGenerales.ColorFondo; generar never
        ' changes it.
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dtPedidos.TableName = Me.Text
        ' Only the table changes here; the summary rows from the last generar run are not rebuilt
        ' for these columns.
        GridGroupingControl2.DataSource = dtPedidos
        Dim column As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        ' Filtering is enabled again because the columns belong to the newly bound table.
        For Each column In GridGroupingControl2.TableDescriptor.Columns
            column.AllowFilter = True
        Next
    End Sub
End Class
