' Event handlers for a sales report form that query sales lines for the date and time range picked
' on the form, then show the results in a grouping grid or write them to an Excel workbook. Each
' query builds its range filter the same way: the date part of the start date picker and the time
' part of the start time picker, then the same for the end pickers, wrapped in the configured date
' delimiter. The grid handlers limit how columns can be grouped and merge caption cells of grouped
' rows. Other buttons open related forms or reset the grid to a different column set.
Imports System.Data
Imports System.Data.Odbc
Imports ControlConsumoLib
Imports ConfigRennelor
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Grid.Grouping


Partial Public Class frmReporteVentas
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs when a column is dropped to group by. On the mouse-up drop, if "Producto" is already a
    ''' grouped column, the user is alerted and the new grouping is refused; drags for other reasons
    ''' are not checked.
    ''' </summary>
    Private Sub gridGroupingControl1_TableControlQueryAllowGroupByColumn(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridQueryAllowGroupByColumnEventArgs)

        If e.Reason = Syncfusion.Windows.Forms.Grid.Grouping.GridQueryAllowDragColumnReason.MouseUp Then
            If DirectCast(gridGroupingControl1.TableDescriptor, Syncfusion.Grouping.TableDescriptor).GroupedColumns.Contains("Producto") Then
                MessageBox.Show("Please remove the unbounded column after then you can group some others", "Alert")
                e.AllowGroupByColumn = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Merges cells on group caption rows so the caption text can span several columns. The row
    ''' index is checked against the display element count first so that rows past the last element
    ''' are left alone.
    ''' </summary>
    Private Sub TableModel_QueryCoveredRange(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.GridQueryCoveredRangeEventArgs)
        Dim table As Syncfusion.Windows.Forms.Grid.Grouping.GridTable
        table = gridGroupingControl1.Table

        If e.RowIndex < table.DisplayElements.Count Then
            Dim element As Syncfusion.Grouping.Element = table.DisplayElements(e.RowIndex)
            Select Case element.Kind

                ' Record rows keep their normal, unmerged cells.
                Case Syncfusion.Grouping.DisplayElementKind.Record


                Case Syncfusion.Grouping.DisplayElementKind.Caption

                    'We get the group to which this caption is bound
                    Dim group As Syncfusion.Windows.Forms.Grid.Grouping.IGridGroupOptionsSource = TryCast(element.ParentGroup, Syncfusion.Windows.Forms.Grid.Grouping.IGridGroupOptionsSource)

                    'Look whether we can modify the appearance of this row
                    If Not group Is Nothing AndAlso group.GroupOptions.ShowCaptionSummaryCells Then
                        ' The merged range starts one column right of the group level, to leave
                        ' room for the indent. Without the plus/minus button that column is not
                        ' used, so the start moves left by one.
                        Dim indexColGroupedCol As Integer = element.GroupLevel + 1
                        If Not group.GroupOptions.ShowCaptionPlusMinus Then
                            indexColGroupedCol -= 1
                        End If

                        ' Only cells inside the merged range report it. Example: group level 1
                        ' with plus/minus shown starts at column 2; if captionCoverCols is 3,
                        ' columns 2 to 5 become one covered range.
                        If e.ColIndex >= indexColGroupedCol AndAlso e.ColIndex <= indexColGroupedCol + captionCoverCols Then
                            e.Range = GridRangeInfo.Cells(e.RowIndex, indexColGroupedCol, e.RowIndex, indexColGroupedCol + captionCoverCols)
                            e.Handled = True
                        End If
                    End If

            End Select
        End If


    End Sub
    ''' <summary>
    ''' Asks for confirmation, then opens the cash/shift control form modally to reprint the ticket
    ''' for the picked start and end dates. The "1=1" condition passed along is always true, so it
    ''' adds no extra filter.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim rta As MsgBoxResult
        rta = MsgBox("Desea Reimprimir el ticket?", MsgBoxStyle.YesNo, " Reimprimir ")
        If rta = MsgBoxResult.Yes Then

            Dim frmctl As New frmControlCajaTurno
            frmctl.Reimprimir(dtpDesdeDate.Value, dtpHastaDate.Value, True, "1=1")
            frmctl.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Builds the report with generar(False), then hides cost, stock and discount. The columns must
    ''' be removed after generar so they are not shown again when it rebinds the grid.
    ''' </summary>
    Private Sub butIrish_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butIrish.Click

        generar(False)
        gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Costo")
        gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Stock")
        gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Descuento")

    End Sub
    ''' <summary>
    ''' Returns the Monday of a week, given its week number and year. Week 1 starts from January 1,
    ''' and each later week adds 7 days. The day is then shifted by 1 minus DayOfWeek: a Wednesday
    ''' (3) moves back 2 days, and a Sunday (0) moves forward 1 day to the following Monday.
    ''' </summary>
    Private Function GetWeekStartDate(ByVal weekNumber As Integer, ByVal year As Integer) As Date
        ' Crear un objeto DateTime para el primer día del año
        Dim firstDayOfYear As New DateTime(year, 1, 1)
        ' Obtener la fecha de la primera semana del año
        Dim startOfFirstWeek As Date = DateAdd(DateInterval.WeekOfYear, weekNumber - 1, firstDayOfYear)
        ' Retrasmos la fecha de la semana hasta el inicio de la semana
        GetWeekStartDate = DateAdd(DateInterval.Day, -(startOfFirstWeek.DayOfWeek) + 1, startOfFirstWeek)
    End Function

    ''' <summary>
    ''' Exports weekly sales per product into a copy of the GestionVentas.xls template. The copy is
    ''' made at the chosen path, opened through Excel automation, and filled on the "datos" sheet.
    ''' Any exception is shown in a message box.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Try
            Dim saveDrialog As New SaveFileDialog
            saveDrialog.Filter = "Files(*.XLS)|*.XLS"
            saveDrialog.AddExtension = True
            saveDrialog.DefaultExt = ".XLS"
            If saveDrialog.ShowDialog() = DialogResult.OK Then
                If saveDrialog.CheckPathExists Then
                    ' The template is read from a relative path and overwrites any existing file
                    ' of the chosen name.
                    System.IO.File.Copy("GestionVentas.xls", saveDrialog.FileName, True)

                    Dim dtProd As DataTable

                    ' Groups sales lines that are not deleted, inside the picked range, by week
                    ' number, year, product code, category and product name. It sums quantity,
                    ' paid, owed and cost, and averages the unit price. Reading "Pago", "Debe" and
                    ' "Costo" later works because DataTable column lookup ignores case when names
                    ' are unique.
                    dtProd = ControlConsumoLib.BD.ConsultaVer( _
                    "datepart(ww,  DetalleCuenta.Hora)  as fechaMes, " + "YEAR( DetalleCuenta.Hora) as fechaAnho, " + _
                    " Productos.Codigo as ProdCod, " + " sum(DetalleCuenta.Cantidad) as Cantidad" + _
                    ",TiposProductos.Descripcion as Categoria, Productos.Nombre AS 'Producto', " + _
                    "  avg(DetalleCuenta.PrecioUnit) as Precio, " + _
                    "  sum(DetalleCuenta.Pago)as pago, sum(DetalleCuenta.Debe) as debe, sum(DetalleCuenta.Costo)as costo", _
                     "((Productos inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) " + "INNER JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID" + _
                     ") " + _
                     " INNER JOIN DetalleCuenta ON Productos.ID = DetalleCuenta.ProductoID ", _
                     "borrada=0 and DetalleCuenta.Hora between " + ConfigToptech.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) + ConfigToptech.configuration.CaracterFecha + " and " + ConfigToptech.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) + ConfigToptech.configuration.CaracterFecha, "", _
                     " datepart(ww,  DetalleCuenta.Hora)   , " & _
                     "YEAR( DetalleCuenta.Hora) ,Productos.Codigo ," & _
                    "TiposProductos.Descripcion, Productos.Nombre")

                    Dim clsConfig As New ctlConfiguraciones
                    ' The branch name is written into column 6 of every row.
                    Dim Sucursal As String = clsConfig.devolverSucursal()

                    Dim newApp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass ' Creación de un nuevo objeto de la aplicación Excel
                    newApp = New Microsoft.Office.Interop.Excel.ApplicationClass

                    Dim newBook As Microsoft.Office.Interop.Excel.Workbook
                    ' Delaramos Sheets muestra la página del documento en si que vamos a usar
                    ' y xlSheet hoja de MSExcel que vamos a trabajar
                    Dim Sheets As Microsoft.Office.Interop.Excel.Sheets
                    Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet

                    ' Activamos el libro de trabajo de la plantilla donde se PASA DE LAS QUE SACA LA COMISION

                    newBook = newApp.Workbooks.Open(saveDrialog.FileName)

                    xlSheet = CType(newBook.Worksheets("datos"), Microsoft.Office.Interop.Excel.Worksheet)

                    ' Data starts at row 6 of the sheet. This counter is advanced once per written
                    ' row.
                    Dim varpasosJ As Integer = 6
                    Dim colEx As Integer = 0
                    Dim miFila As DataRow
                    Dim porCientoPaso As Int32 = 0

                    Dim fechaAnalisis As DateTime

                    ' Only a warning: when the row count is over 8024, the loop below still writes
                    ' every row.
                    If dtProd.Rows.Count > 8024 Then
                        MsgBox("Tienen que cambiar el origen de datos, hay mas records")
                    End If


                    For i As Integer = 0 To dtProd.Rows.Count - 1
                        ' The form title shows progress as a percentage with one decimal, for
                        ' example 50 of 200 rows gives 25.
                        Me.Text = Math.Round((i / dtProd.Rows.Count) * 100, 1)
                        Me.Refresh()

                        xlSheet.Cells(varpasosJ, 1).value = dtProd.Rows(i)("ProdCod")
                        xlSheet.Cells(varpasosJ, 2).value = dtProd.Rows(i)("Producto")
                        xlSheet.Cells(varpasosJ, 3).value = dtProd.Rows(i)("Cantidad")
                        xlSheet.Cells(varpasosJ, 4).value = VariableGeneral.NZ(dtProd.Rows(i)("Costo"), 0)
                        xlSheet.Cells(varpasosJ, 5).value = dtProd.Rows(i)("Pago") + dtProd.Rows(i)("Debe")
                        xlSheet.Cells(varpasosJ, 6).value = Sucursal
                        ' Columns 7 and 8 hold the Monday of the sale's week and the date six days
                        ' later.
                        fechaAnalisis = GetWeekStartDate(dtProd.Rows(i)("fechaMes"), dtProd.Rows(i)("fechaAnho"))
                        xlSheet.Cells(varpasosJ, 7).value = fechaAnalisis
                        xlSheet.Cells(varpasosJ, 8).value = fechaAnalisis.AddDays(6)


                        ' A category such as "A-B" fills column 9 with A and column 10 with B.
                        ' Without a hyphen, column 10 is left empty.
                        Dim categor() As String = dtProd.Rows(i)("Categoria").ToString().Split("-"c)

                        xlSheet.Cells(varpasosJ, 9).value = categor(0)
                        If categor.Count > 1 Then
                            xlSheet.Cells(varpasosJ, 10).value = categor(1)
                        Else
                            xlSheet.Cells(varpasosJ, 10).value = ""
                        End If

                        ' Column 11 is paid plus owed, multiplied by 0.87, minus cost. Column 12
                        ' is that product divided by cost, minus 1, rounded to 3 decimals. Column
                        ' 13 is column 11 divided by quantity. Example: paid 100, owed 15, cost
                        ' 80, quantity 5 gives 20.05, 0.251 and 4.01.
                        xlSheet.Cells(varpasosJ, 11).value = ((dtProd.Rows(i)("Pago") + dtProd.Rows(i)("Debe")) * 0.87) - dtProd.Rows(i)("Costo")
                        xlSheet.Cells(varpasosJ, 12).value = Math.Round((((dtProd.Rows(i)("Pago") + dtProd.Rows(i)("Debe")) * 0.87) / dtProd.Rows(i)("Costo")) - 1, 3)
                        xlSheet.Cells(varpasosJ, 13).value = xlSheet.Cells(varpasosJ, 11).value / dtProd.Rows(i)("Cantidad")
                        xlSheet.Cells(varpasosJ, 14).value = dtProd.Rows(i)("Precio")
                        xlSheet.Cells(varpasosJ, 15).value = fechaAnalisis.Month
                        varpasosJ = varpasosJ + 1

                    Next


                    ' Clears columns A to O from the first unused row down to row 8024, so
                    ' template rows below the new data do not remain.
                    If varpasosJ < 8024 Then
                        xlSheet.Range("A" & varpasosJ & ":O8024").Clear()
                    End If



                    ' Liberamos los objetos

                    If Not newBook Is Nothing Then
                        ' The book is saved before Close(False), so declining to save on close
                        ' loses nothing. The COM objects are then released and Excel is quit, so
                        ' no Excel process keeps the file open.
                        newBook.Save()
                        newBook.Close(False)
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(newBook)
                        newBook = Nothing

                        newApp.Quit()
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(newApp)
                        newApp = Nothing
                    End If
                    MsgBox("Listo")

                End If

            End If
        Catch xc As Exception
            MsgBox(xc.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the group report form without blocking this form.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButRepGrupal.Click
        Dim frmrepgrup As New frmReporteGrupal
        frmrepgrup.Show()
    End Sub


    ''' <summary>
    ''' Shows the combos button only while the checkbox is ticked. In the mode where gMODO_ACCESS is
    ''' 1, its visibility is left unchanged.
    ''' </summary>
    Private Sub chbCombos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbCombos.CheckedChanged
        If ConfigToptech.configuration.gMODO_ACCESS = 1 Then
        Else
            Me.butCombos.Visible = Me.chbCombos.Checked
        End If
    End Sub


    ''' <summary>
    ''' Reports quantities of combo contents. The inner query gives one row per sales line and combo
    ''' component, with a "Sin " prefix when the component's quantity is negative. The outer query
    ''' sums quantity per family, category, product and content, ordered by product, then content.
    ''' </summary>
    Private Sub butCombos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCombos.Click
        Dim strSql As String
        Dim dt As DataTable
        strSql = _
                "select " & _
                "'Local' as Suc, Familias.Descripcion  as Familia, TiposProductos.Descripcion as Categoria, tab1.Nombre as Producto, Contenido as Tipo, " + _
                "sum(Cantidad ) as Cantidad  from ((" & _
                "SELECT     DetalleCuenta.ID, Productos_1.TipoProductoID ,   Productos_1.Nombre, DetalleCuenta.Cantidad, " + ControlConsumoLib.VariableGeneral.setconcatStr("case when ProductosCombos.Cant<0 then 'Sin ' else '' end  + Productos.Nombre") + " as Contenido" + _
" FROM  ((DetalleCuenta INNER JOIN ProductosCombos ON DetalleCuenta.ID = ProductosCombos.DetalleCuentaID) INNER JOIN Productos ON ProductosCombos.ProductoID = Productos.ID) INNER JOIN Productos" + _
" AS Productos_1 ON DetalleCuenta.ProductoID = Productos_1.ID " + _
" where DetalleCuenta.Borrada = 0 And DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & _
" group by DetalleCuenta.ID, Productos_1.TipoProductoID ,   Productos_1.Nombre, DetalleCuenta.Cantidad) as tab1 left join TiposProductos on TiposProductos.TipoProductoID =tab1.TipoProductoID) " & _
" left join Familias on TiposProductos.FamiliaId =Familias.FamiliaID" & _
" group by Familias.Descripcion ,TiposProductos.Descripcion, Nombre,Contenido " & _
" order by Nombre,Contenido"

        ' The PC column does not exist in this query, so it is hidden before binding.
        gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("PC")

        dt = ControlConsumoLib.BD.ConsultaVerParaReporte(strSql, ReportesConsolidados)

        ' The branch column is shown only for consolidated reports, which pull data from more than
        ' one source.
        If ReportesConsolidados = True Then
            gridGroupingControl1.TableDescriptor.VisibleColumns.Add("Suc")
        Else
            gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Suc")
        End If

        dt.TableName = Text
        gridGroupingControl1.DataSource = dt

        Dim columnDesc As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        For Each columnDesc In Me.gridGroupingControl1.TableDescriptor.Columns
            columnDesc.AllowFilter = True
        Next

        ' Hides the columns of the normal sales report that may still be in the visible list.
        gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Familia")
        gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Categorias")
        gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Stock")
        gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Precio Unit")
        gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Pagado")
        gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Debe")
        gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Costo")
        gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Descuento")
        ' Removing this column is wrapped in a Try block, so a failure to remove it does not stop
        ' the handler.
        Try
            gridGroupingControl1.TableDescriptor.VisibleColumns.Remove("Cortesias")
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Builds the per-product sales report, grouped in the grid by PC and fully expanded. The
    ''' combos checkbox is unticked and the client selection is reset first, so the form matches
    ''' this report.
    ''' </summary>
    Private Sub Button2_Click_2(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Sqlstr As String = ""
        Dim dt As DataTable
        Dim campoCerrada As String = ""
        If ConfigToptech.configuration.gMODO_ACCESS = 1 Then
            campoCerrada = "iif(DetalleCuenta.cerrada=" & VariableGeneral.armarBolean(1) & ",'Cerradas','Abiertas') "
        Else
            campoCerrada = "case when (DetalleCuenta.cerrada=" & VariableGeneral.armarBolean(1) & ") then 'Cerradas' else 'Abiertas' end"
        End If

        chbCombos.Checked = False
        cboCliente.SelectedValue = 0


        ' The stock expression from ctlPro.devolverStocksXXX appears in both the select list and
        ' the group by, because a non-aggregated expression must be grouped. Descuento is list
        ' price times quantity minus paid plus owed: unit price 10, quantity 3, paid 25, nothing
        ' owed gives 5.
        Sqlstr = " select 'Local' as Suc, Familias.Descripcion as Familia, TiposProductos.Descripcion as Categorias, " + _
         "Productos.Codigo as Codigo, Productos.Nombre as Producto,( " & ctlPro.devolverStocksXXX() & " ) as Stock, " + _
         " round(sum(DetalleCuenta.Cantidad),2) as Cantidad, avg(DetalleCuenta.PrecioUnit) as 'Precio Unit',  " + _
          " round(sum( DetalleCuenta.Pago),1) as Pagado, round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo ,  " + _
          "sum((DetalleCuenta.PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Pago + DetalleCuenta.Debe)) as Descuento , DetalleCuenta.PC " + _
          "    from ((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)  inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) LEFT JOIN Familias on Familias.FamiliaID=TiposProductos.FamiliaID " + _
          " where  DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(0) & " and    (DetalleCuenta.Hora between " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigToptech.configuration.CaracterFecha & " ) " + _
          "  group by  DetalleCuenta.PC ,  Familias.Descripcion,TiposProductos.Descripcion,Productos.Codigo,Productos.Nombre,( " & ctlPro.devolverStocksXXX() & " )  " + _
          "  "

        dt = ControlConsumoLib.BD.ConsultaVerParaReporte(Sqlstr, ReportesConsolidados)
        gridGroupingControl1.DataSource = dt
        ' Existing groupings are cleared before grouping by PC, so only the PC grouping applies.
        gridGroupingControl1.TableDescriptor.GroupedColumns.Clear()
        gridGroupingControl1.TableDescriptor.GroupedColumns.Add("PC", System.ComponentModel.ListSortDirection.Ascending)
        gridGroupingControl1.Table.ExpandAllRecords()

        Dim columnDesc As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        ' Filtering is enabled on every column after the grid is bound, because binding creates
        ' the column descriptors.
        For Each columnDesc In Me.gridGroupingControl1.TableDescriptor.Columns
            columnDesc.AllowFilter = True
        Next

    End Sub

    ''' <summary>
    ''' Switches the chart helper between chart view and no view, following the checkbox.
    ''' </summary>
    Private Sub CheckBoxAdv1_CheckedChanged(sender As Object, e As EventArgs) Handles checkBoxAdv1.CheckedChanged
        If checkBoxAdv1.Checked = True Then
            charthelp.ViewType = Syncfusion.Windows.Forms.ViewType.Chart
        Else
            charthelp.ViewType = Syncfusion.Windows.Forms.ViewType.None
        End If

    End Sub


End Class
