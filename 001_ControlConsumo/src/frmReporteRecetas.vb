' Builds recipe cost reports for products into a Syncfusion grouping grid. Every path first runs a
' query for source products in PreparacionesComodines whose CantidadML is zero or null, and shows
' a warning instead of the report if any rows come back. Otherwise it gets a recipe table from
' ctlPreparaciones and recalculates row costs in cargarCostos. It then binds the table under the
' form caption as its name and adds a "Sum" summary row over CostoTotal. Button3 instead runs its
' own SQL listing cost, sale price and quantity sold in a date range.
Imports ControlConsumoLib
Imports Google.Apis.Drive.v3.Data

Public Class frmReporteRecetas
    Private Sub frmReporteDeudas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Access mode 1 hides Button3, so its date-range report can only be reached in the other
        ' modes.
        If ConfigRennelor.configuration.gMODO_ACCESS = 1 Then
            Button3.Visible = False
        Else

        End If
        Dim ctlp As New ctlPreparaciones
        ' First check: non-deleted products that feed a preparation, have TienePreparacion set,
        ' and have no CantidadML. Cost per unit later divides by this content, so the report is
        ' not built while any such product exists.
        Dim dt = BD.ConsultaVer("select Productos.Nombre , Productos.Precio, Productos.Costo,Productos.CantidadML  from PreparacionesComodines inner join Productos on Productos.id =PreparacionesComodines.DeProductoID  where Borrado=" & armarBolean(0) & " and (CantidadML =0 or CantidadML  is null) and Productos.TienePreparacion= " & armarBolean(1))
        If dt.Rows.Count > 0 Then
            MsgBox("Tiene que revisar estos productos no tienen cantidad de contenido!!")
        Else
            ' Second check drops the TienePreparacion condition, so it catches any non-deleted
            ' source product without content. Distinct lists a product once even when it feeds
            ' several preparations.
            dt = BD.ConsultaVer("select distinct Productos.Nombre , Productos.Precio, Productos.Costo,Productos.CantidadML  from PreparacionesComodines inner join Productos on Productos.id =PreparacionesComodines.DeProductoID  where Borrado=" & armarBolean(0) & " and (CantidadML =0 or CantidadML  is null) and Productos.ID in (select DeProductoID from PreparacionesComodines)")
            If dt.Rows.Count > 0 Then
                MsgBox("Tiene que revisar estos productos no tienen cantidad de contenido!!")
            Else
                ' The checkbox is passed through, so its state at load time decides which products
                ' are listed.
                dt = ctlp.devolverPreparacionesParTodosProductos(False, chbSoloHabilitadoVenta.Checked)
                cargarCostos(dt)
            End If
        End If

        ' Runs whether or not the checks passed; when one failed, dt still holds the offending
        ' products and the grid shows them instead of the report. The table name must equal
        ' Me.Text because GetTableDescriptor(Me.Text) looks the descriptor up by that name below.
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        For Each dc As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            dc.AllowFilter = True
        Next
        Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        ' "Sum" links group captions to the summary row of the same name added below, so each
        ' group caption shows that row's totals next to the "{RecordCount} Items" text.
        Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
        GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Precio")
        GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("TienePreparacion")

        ' Adds CostoTotal as a double total. With "{Sum:##.#0}" a total of 1234.5 shows as
        ' "1234.50", while 0.5 shows as ".50" because the integer digits are optional.
        Dim summaryColumnCount = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("CostoTotal", Syncfusion.Grouping.SummaryType.DoubleAggregate, "CostoTotal", "{Sum:##.#0}")

        Dim summaryRow = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Sum", "CostoTotal", summaryColumnCount)
        summaryRow.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        summaryRow.Appearance.AnyCell.BackColor = Color.Cornsilk
        ' Load adds the row without clearing first; the button handlers clear SummaryRows before
        ' adding, so repeated clicks do not pile up duplicate "Sum" rows.
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRow)

        Me.GridGroupingControl2.AllowProportionalColumnSizing = True
        GridGroupingControl2.TableOptions.ListBoxSelectionMode = SelectionMode.MultiExtended
        GridGroupingControl2.TopLevelGroupOptions.ShowFilterBar = True
        GridGroupingControl2.OptimizeFilterPerformance = True
        Me.GridGroupingControl2.AllowProportionalColumnSizing = True

    End Sub
    Private Sub gridGroupingControl1_QueryCellStyleInfo(sender As Object, e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        ' Only summary and group-caption summary cells are restyled. "Static" shows them as text
        ' that can't be edited.
        If e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.SummaryFieldCell Or e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.GroupCaptionSummaryCell Then
            e.Style.CellType = "Static"

            If e.TableCellIdentity.Column.MappingName = "Precio" Or e.TableCellIdentity.Column.MappingName = "PrecioVenta" Or e.TableCellIdentity.Column.MappingName = "CantidadVendida" Then
                ' "##.##" drops trailing zeros: 12.5 shows as "12.5", 3 as "3".
                e.Style.Format = "##.##"
            End If
            If e.TableCellIdentity.Column.MappingName = "CostoTotal" Or e.TableCellIdentity.Column.MappingName = "Costo" Then
                ' "#0.#0" always keeps one integer digit and two decimals, so 0.5 shows as "0.50",
                ' unlike the ".50" of the summary-row format.
                e.Style.Format = "#0.#0"
            End If
            If e.TableCellIdentity.Column.MappingName = "Hora" Then
                e.Style.Format = "dd/MM/yyyy"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Overwrites Costo and CostoTotal in place for rows whose TienePreparacion is True, using the
    ''' cost of the product named in PosibleInsumo. Rows that fail either lookup keep the values the
    ''' query returned.
    ''' </summary>
    Sub cargarCostos(ByVal dt As DataTable)
        For i = 0 To dt.Rows.Count - 1
            ' The Try sits inside the loop, so a failure on one row shows the ingredient's name
            ' and the loop moves on to the next row.
            Try
                If dt.Rows(i).Item("TienePreparacion") = True Then
                    Dim ctlp As New ctlProductos
                    Dim auxproductoid As Integer = 0
                    Dim auxBool As Boolean
                    ' Looks the product up by the PosibleInsumo name. auxproductoid starts at 0
                    ' and is tested right after, so the id has to come back through that argument;
                    ' when it stays 0 the row is left unchanged.
                    ctlp.ToReturnProductosPriceImpresoraByName1(0, dt.Rows(i).Item("PosibleInsumo"), 0, "", auxBool, False, False, False, False, auxproductoid, 0, 0)
                    If auxproductoid > 0 Then
                        ctlp.cargarDatos(auxproductoid)
                        Dim costoRecalculado As Double = 0
                        Dim ctlprep As New ctlPreparaciones
                        ' Only ingredients that have their own preparation are recalculated; plain
                        ' ingredients keep the cost from the query.
                        If ctlprep.devolverPreparacionesParaProducto(ctlp.GetProductoID, 0).Rows.Count > 0 Then
                            Dim ctldc As New ctlDetalleCuenta
                            ' costoRecalculado is read straight after this call, so the
                            ' recalculated cost must be written back through that argument; if it
                            ' is not, Costo becomes 0.
                            ctldc.reducirStock(ctlp, False, 1, 0, 0, False, False, costoRecalculado, 0, auxproductoid, True, False)
                            dt.Rows(i).Item("Costo") = costoRecalculado
                            ' Cost per unit of content times the amount used in the recipe. With
                            ' costoRecalculado 300, Contenido 1000 and ComposicionReceta 50,
                            ' CostoTotal is 300 / 1000 * 50 = 15.
                            dt.Rows(i).Item("CostoTotal") = (costoRecalculado / (dt.Rows(i).Item("Contenido"))) * dt.Rows(i).Item("ComposicionReceta")
                        End If
                    End If
                End If
            Catch ex As Exception
                MsgBox("Error en costo de " & dt.Rows(i).Item("PosibleInsumo"))
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Runs the same checks and data source as the load handler, but also groups the rows by
    ''' Producto, with one caption per product showing its item count and CostoTotal sum.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim ctlp As New ctlPreparaciones
        ' Unbinding first leaves the grid empty when the first check fails, since that branch
        ' never binds dt.
        GridGroupingControl2.DataSource = Nothing
        Dim dt = BD.ConsultaVer("select Productos.Nombre , Productos.Precio, Productos.Costo,Productos.CantidadML  from PreparacionesComodines inner join Productos on Productos.id =PreparacionesComodines.DeProductoID  where Borrado=" & armarBolean(0) & " and (CantidadML =0 or CantidadML  is null) and Productos.TienePreparacion= " & armarBolean(1))
        If dt.Rows.Count > 0 Then
            MsgBox("Tiene que revisar estos productos no tienen cantidad de contenido!!")
        Else
            dt = BD.ConsultaVer("select distinct Productos.Nombre , Productos.Precio, Productos.Costo,Productos.CantidadML  from PreparacionesComodines inner join Productos on Productos.id =PreparacionesComodines.DeProductoID  where Borrado=" & armarBolean(0) & " and (CantidadML =0 or CantidadML  is null) and Productos.ID in (select DeProductoID from PreparacionesComodines)")
            If dt.Rows.Count > 0 Then
                MsgBox("Tiene que revisar estos productos no tienen cantidad de contenido!!")
            Else
                dt = ctlp.devolverPreparacionesParTodosProductos(False, chbSoloHabilitadoVenta.Checked)
                cargarCostos(dt)
            End If
            ' Inside the outer Else only: when the second check fails, dt holds its offending
            ' products and they are shown in place of the report.
            dt.TableName = Me.Text

            GridGroupingControl2.DataSource = dt
            Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
            Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
            Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
            Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
            ' Clearing before adding keeps a single "Sum" row no matter how many times the report
            ' is rebuilt.
            GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Clear()

            Dim summaryColumnCount = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("CostoTotal", Syncfusion.Grouping.SummaryType.DoubleAggregate, "CostoTotal", "{Sum:##.#0}")
            Dim summaryRow = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Sum", "CostoTotal", summaryColumnCount)
            summaryRow.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            summaryRow.Appearance.AnyCell.BackColor = Color.Cornsilk
            GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRow)
            Me.GridGroupingControl2.TableDescriptor.GroupedColumns.Clear()
            ' The recipe table must carry a Producto column for this grouping to apply.
            Me.GridGroupingControl2.TableDescriptor.GroupedColumns.Add("Producto", System.ComponentModel.ListSortDirection.Ascending)
            Me.GridGroupingControl2.Table.ExpandAllRecords()
            For Each dc As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
                dc.AllowFilter = True
            Next

            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Precio")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("TienePreparacion")
            Me.GridGroupingControl2.AllowProportionalColumnSizing = True
            GridGroupingControl2.TableOptions.ListBoxSelectionMode = SelectionMode.MultiExtended
            GridGroupingControl2.TopLevelGroupOptions.ShowFilterBar = True
            GridGroupingControl2.OptimizeFilterPerformance = True
            Me.GridGroupingControl2.AllowProportionalColumnSizing = True
        End If
    End Sub
    ''' <summary>
    ''' Same flow as Button1 but passes True to devolverPreparacionesParTodosProductos. Its check
    ''' has no Borrado condition, so deleted products without content also block the report.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        GridGroupingControl2.DataSource = Nothing
        Dim ctlp As New ctlPreparaciones
        Dim dt = BD.ConsultaVer("select Productos.Nombre , Productos.Costo,Productos.CantidadML  from PreparacionesComodines inner join Productos on Productos.id =PreparacionesComodines.DeProductoID  where (CantidadML =0 or CantidadML  is null) and Productos.TienePreparacion= " & armarBolean(1))
        ' On failure the grid stays unbound, because the data source was cleared above and this
        ' branch never binds dt.
        If dt.Rows.Count > 0 Then
            MsgBox("Tiene que revisar estos productos!!")
        Else
            dt = ctlp.devolverPreparacionesParTodosProductos(True, chbSoloHabilitadoVenta.Checked)
            cargarCostos(dt)
            dt.TableName = Me.Text
            GridGroupingControl2.DataSource = dt
            ' Selection mode, filter bar and proportional sizing are not set here, so they stay as
            ' the previously shown report left them.
            Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
            Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
            Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
            Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
            GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Clear()

            Dim summaryColumnCount = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("CostoTotal", Syncfusion.Grouping.SummaryType.DoubleAggregate, "CostoTotal", "{Sum:##.#0}")
            Dim summaryRow = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Sum", "CostoTotal", summaryColumnCount)
            summaryRow.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            summaryRow.Appearance.AnyCell.BackColor = Color.Cornsilk
            GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRow)
            Me.GridGroupingControl2.TableDescriptor.GroupedColumns.Clear()
            Me.GridGroupingControl2.TableDescriptor.GroupedColumns.Add("Producto", System.ComponentModel.ListSortDirection.Ascending)
            Me.GridGroupingControl2.Table.ExpandAllRecords()
            For Each dc As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
                dc.AllowFilter = True
            Next
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Precio")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("TienePreparacion")
        End If

    End Sub
    ''' <summary>
    ''' The date pickers become visible in the same click that reads them, so the first run uses
    ''' whatever values they already hold.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        dtpDesdeDate.Visible = True
        dtpHastaDate.Visible = True
        GridGroupingControl2.DataSource = Nothing
        Dim ctlp As New ctlPreparaciones
        Dim dt = BD.ConsultaVer("select Productos.Nombre , Productos.Costo,Productos.CantidadML  from PreparacionesComodines inner join Productos on Productos.id =PreparacionesComodines.DeProductoID  where (CantidadML =0 or CantidadML  is null) and Productos.TienePreparacion= " & armarBolean(1))
        If dt.Rows.Count > 0 Then
            MsgBox("Tiene que revisar estos productos!!")
        Else
            ' All rows are kept when chbTodoslosProductos is checked. Otherwise a row needs a
            ' source with content and a product that has a preparation or a production category.
            Dim where As String = ""
            If chbTodoslosProductos.Checked Then
                where = "1=1"
            Else
                where = "Productos.CantidadML >0  And (Productos1.tienePreparacion=" & armarBolean(1) & " or Productos1.CategoriaProduccionID>0)"
            End If
            If chbSoloHabilitadoVenta.Checked Then
                ' Appended with " and ", so it narrows either branch of the condition above to
                ' enabled products.
                where = where & " and Productos1.Habilitado = " & armarBolean(1)
            End If
            ' For each product (Productos1), only the first comodin of each preparation, the one
            ' with the lowest PreparacionComodinID, is joined. Its cost per ml times the
            ' preparation Cantidad is summed and rounded to two decimals. Source Costo 500,
            ' CantidadML 1000 and Cantidad 30 give 15.00. Products without a preparation show
            ' their own Costo. The right join keeps products that have no preparations. The left
            ' join sums Cantidad of non-deleted DetalleCuenta lines whose hora falls between the
            ' two picker dates.
            dt = BD.ConsultaVer("select  Productos1.Codigo, Productos1.Nombre as Producto , iif(Productos1.tienePreparacion=" & armarBolean(1) & ", round(sum((Productos.Costo/Productos.CantidadML)* Preparaciones.Cantidad),2),Productos1.Costo) as 'CostoTotal', Productos1.Precio as PrecioVenta, sum(DetalleCuenta.Cantidad) as CantidadVendida from ((Preparaciones inner join PreparacionesComodines on PreparacionesComodines.PreparacionID=Preparaciones.PreparacionID  and PreparacionesComodines.PreparacionComodinID = (select min(p2.PreparacionComodinID) from PreparacionesComodines as p2 where p2.PreparacionID=Preparaciones.PreparacionID ) )  inner join Productos on Productos.ID=PreparacionesComodines.DeProductoID)   right join Productos as Productos1 on Productos1.ID=Preparaciones.ParaProductoID  left join DetalleCuenta on (DetalleCuenta.ProductoID =Productos1.id and DetalleCuenta.Borrada=" & armarBolean(0) & " and DetalleCuenta.hora between " & ArmarFecha(dtpDesdeDate.Value) & " and " & ArmarFecha(dtpHastaDate.Value) & ")  where  " & where & " group by Productos1.Codigo,Productos1.Nombre,Productos1.Precio,Productos1.tienePreparacion,Productos1.Costo order by Productos1.Nombre")
            ' Clears any Producto grouping left by another report, since this result is one flat
            ' row per product.
            Me.GridGroupingControl2.TableDescriptor.GroupedColumns.Clear()
            dt.TableName = Me.Text
            GridGroupingControl2.DataSource = dt
            Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
            Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
            Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
            Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
            GridGroupingControl2.TableDescriptor.VisibleColumns.Add("Precio")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("TienePreparacion")
            ' Turns off proportional sizing, multi-row selection and the filter bar; the other
            ' reports that set these turn them back on.
            Me.GridGroupingControl2.AllowProportionalColumnSizing = False
            GridGroupingControl2.TableOptions.ListBoxSelectionMode = SelectionMode.None
            GridGroupingControl2.TopLevelGroupOptions.ShowFilterBar = False
            GridGroupingControl2.OptimizeFilterPerformance = False
        End If

    End Sub
    ''' <summary>
    ''' Same flow as Button2 but with the sub-recipe data source, which takes no arguments, so
    ''' chbSoloHabilitadoVenta has no effect here.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim ctlp As New ctlPreparaciones
        GridGroupingControl2.DataSource = Nothing
        Dim dt = BD.ConsultaVer("select Productos.Nombre , Productos.Costo,Productos.CantidadML  from PreparacionesComodines inner join Productos on Productos.id =PreparacionesComodines.DeProductoID  where (CantidadML =0 or CantidadML  is null) and Productos.TienePreparacion= " & armarBolean(1))
        If dt.Rows.Count > 0 Then
            MsgBox("Tiene que revisar estos productos!!")
        Else
            dt = ctlp.devolverpreparacionesParaTodosProductosSubReceta()
            cargarCostos(dt)
            dt.TableName = Me.Text

            GridGroupingControl2.DataSource = dt
            Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
            Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
            Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
            Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
            GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Clear()

            Dim summaryColumnCount = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor("CostoTotal", Syncfusion.Grouping.SummaryType.DoubleAggregate, "CostoTotal", "{Sum:##.#0}")
            Dim summaryRow = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor("Sum", "CostoTotal", summaryColumnCount)
            summaryRow.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            summaryRow.Appearance.AnyCell.BackColor = Color.Cornsilk
            GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRow)
            Me.GridGroupingControl2.TableDescriptor.GroupedColumns.Clear()
            Me.GridGroupingControl2.TableDescriptor.GroupedColumns.Add("Producto", System.ComponentModel.ListSortDirection.Ascending)
            Me.GridGroupingControl2.Table.ExpandAllRecords()
            For Each dc As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
                dc.AllowFilter = True
            Next

            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Precio")
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("TienePreparacion")
            ' Restores the layout options that Button3 turns off, so this report looks the same
            ' whichever report was shown before.
            Me.GridGroupingControl2.AllowProportionalColumnSizing = True
            GridGroupingControl2.TableOptions.ListBoxSelectionMode = SelectionMode.MultiExtended
            GridGroupingControl2.TopLevelGroupOptions.ShowFilterBar = True
            GridGroupingControl2.OptimizeFilterPerformance = True
            Me.GridGroupingControl2.AllowProportionalColumnSizing = True
        End If
    End Sub

End Class
