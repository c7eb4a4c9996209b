''' <summary>
''' Lists product usage for a date range in a Syncfusion grouping grid and can print it. On load it
''' sets the range to the current shift window, which is bounded by the closing hour. It then fills
''' the shift and product-type combos and binds the rows returned by devolverProductosUsos. Button1
''' repeats that query for whatever range, type and checkbox state the user chose, and grid events
''' then apply cell formats and custom summaries as the grid renders. butUltimasSemanas replaces the
''' grid content with a twelve-week weekday pivot built as SQL text, and Imprimir prints whatever
''' the grid currently holds under a drawn header.
''' </summary>
Public Class frmReporteProductosUsos
    Inherits frmAHeredarReporte
    ''' <summary>
    ''' Read only by the weekly report, which passes it to ConsultaVerParaReporte; the other queries
    ''' on this form ignore it.
    ''' </summary>
    Public ReportesConsolidados As Boolean = False
    Private last_obs As String
    Private mesero As String
    Private quantityFieldDescriptor As Syncfusion.Grouping.FieldDescriptor

    Private Sub cboTurnos_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTurnos.SelectedValueChanged
        ' While the combo is being bound, SelectedValue can be the DataRowView itself rather than
        ' an ID, so the handler leaves before comparing that row with 0.
        If TypeOf cboTurnos.SelectedValue Is DataRowView Then Exit Sub
        ' Only a positive ID is treated as a real shift; zero or negative falls back to the
        ' current shift window, computed the same way as in Load.
        If cboTurnos.SelectedValue > 0 Then
            Dim obj As New ControlConsumoLib.clsTurnos
            obj.TurnoID = cboTurnos.SelectedValue
            ' This branch sets no picker itself; it passes their current values to
            ' returnFechasXturno together with the chosen shift ID.
            obj.returnFechasXturno(Me.dtpDesdeDate.Value, Me.dtpDesdeDate.Value, Me.dtpHastaDate.Value, Me.dtpHastaDate.Value)
        Else
            ' If the closing hour were 6, then at 10:00 the range becomes today 06:00 to tomorrow
            ' 06:00, and at 03:00 it becomes yesterday 06:00 to today 06:00, so the window always
            ' contains the current time.
            If Now.Hour >= ControlConsumoLib.VariableGeneral._horaCierreTurno Then
                Me.dtpDesdeDate.Value = Today.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                Me.dtpHastaDate.Value = Today.AddDays(1).AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
            Else
                Me.dtpDesdeDate.Value = Today.AddDays(-1).AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                Me.dtpHastaDate.Value = Today.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
            End If
        End If
    End Sub

    Private Sub frmReporteGastos2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Mode 0 shows the weekly button; any other mode hides it and also hides the
        ' between-adjustments button.
        If ConfigToptech.configuration.gMODO_ACCESS = 0 Then
            Me.butUltimasSemanas.Visible = True
        Else
            Me.butUltimasSemanas.Visible = False
            Me.butReporteEntreAjustes.Visible = False
        End If

        ' The GM_Pizza style hides the between-adjustments button whatever the mode.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.GM_Pizza Then Me.butReporteEntreAjustes.Visible = False
        ' The range is set before the combos are filled and before the first query, so the initial
        ' grid shows the shift window that contains now.
        If Now.Hour < ControlConsumoLib.VariableGeneral._horaCierreTurno Then
            Me.dtpDesdeDate.Value = Today.AddDays(-1).AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
            Me.dtpHastaDate.Value = Today.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
        Else
            Me.dtpDesdeDate.Value = Today.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
            Me.dtpHastaDate.Value = Today.AddDays(1).AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
        End If
        Dim objTurnos As New ControlConsumoLib.clsTurnos
        RellenarComboBox(Me.cboTurnos, objTurnos.DevolverTurnos, True, "")
        Dim objTipos As New ControlConsumoLib.ctlProductos
        RellenarComboBox(Me.cboTipos, objTipos.devolverTipoProductosPorDescripcion(), True, "Todos")

        Dim obj100 As New ControlConsumoLib.ctlProductos
        ' The type filter is whatever cboTipos holds right after filling, and the checkbox state
        ' is passed as the last argument.
        Dim table As DataTable = obj100.devolverProductosUsos(Me.dtpDesdeDate.Value, Me.dtpHastaDate.Value, cboTipos.SelectedValue, CheckBox1.Checked)

        table.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = table
        Dim d As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        ' Column descriptors exist only once a DataSource is set, so filtering is switched on
        ' after binding, for every column of the bound table.
        Dim enum100 As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptorCollectionEnumerator = Me.GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        While (enum100.MoveNext)
            d = enum100.Current
            d.AllowFilter = True
        End While
        ' Group caption rows show summary cells taken from the summary row named "Sum", per-group
        ' summary rows are hidden, and each caption shows its record count.
        AddHandler GridGroupingControl2.QueryCustomSummary, AddressOf gridGroupingControl1_QueryCustomSummary
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' With 1st 06:00 to 4th 06:00 the difference is 3, so the second column (index 1) is
        ' widened to 130 to fit the date-and-time format chosen in QueryCellStyleInfo; ranges of 2
        ' days or less keep the current width.
        Dim dif As Integer = DateDiff(DateInterval.Day, dtpDesdeDate.Value, dtpHastaDate.Value)
        If dif > 2 Then
            GridGroupingControl2.Table.TableDescriptor.Columns(1).Width = 130
        Else

        End If
        Dim objPU As New ControlConsumoLib.ctlProductos
        Dim table As DataTable = objPU.devolverProductosUsos(Me.dtpDesdeDate.Value, Me.dtpHastaDate.Value, cboTipos.SelectedValue, CheckBox1.Checked)
        ' The grid is unbound before the new table is assigned, and the filter flags are set again
        ' afterward on the columns of the new table.
        Me.GridGroupingControl2.DataSource = Nothing
        table.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = table
        Dim d As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        Dim enum100 As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptorCollectionEnumerator = Me.GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        While (enum100.MoveNext)
            d = enum100.Current
            d.AllowFilter = True
        End While
        AddHandler GridGroupingControl2.QueryCustomSummary, AddressOf gridGroupingControl1_QueryCustomSummary
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub

    Private Sub GridGroupingControl2_QueryCellStyleInfo(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        ' Only data cells are restyled; header, caption and summary cells keep the grid's styles.
        If e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.RecordFieldCell OrElse e.TableCellIdentity.TableCellType = Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType.AlternateRecordFieldCell Then
            ' Static cells display values without offering an editor.
            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Costo" Or e.TableCellIdentity.Column.MappingName = "Precio" Then
                ' Shows up to five decimals without padding: 3 shows as "3", 2.5 as "2.5" and
                ' 0.123456 as "0.12346".
                e.Style.Format = "#0.#####"
            End If

            ' The Fecha format follows the range currently in the pickers, not the range that
            ' produced the rows, so moving a picker without re-querying changes the format at the
            ' next repaint.
            Dim dif As Integer = DateDiff(DateInterval.Day, dtpDesdeDate.Value, dtpHastaDate.Value)
            If dif > 2 Then
                If e.TableCellIdentity.Column.MappingName = "Fecha" Then e.Style.Format = "dd/MM/yyyy HH:mm"
            Else
                If e.TableCellIdentity.Column.MappingName = "Fecha" Then e.Style.Format = "HH:mm"
            End If

        End If

    End Sub
    Private Sub gridGroupingControl1_QueryCustomSummary(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridQueryCustomSummaryEventArgs)

        ' Summary columns named PagadoBs, PagadoDolares or QuantityMedian get their own summary
        ' factory; any other name is left with the grid's built-in summary method.
        Select Case e.SummaryColumn.Name
            Case "PagadoBs"
                e.SummaryDescriptor.CreateSummaryMethod = New Syncfusion.Grouping.CreateSummaryDelegate(AddressOf PagadoBs.CreateSummaryMethod)
            Case "PagadoDolares"
                e.SummaryDescriptor.CreateSummaryMethod = New Syncfusion.Grouping.CreateSummaryDelegate(AddressOf PagadoDolares.CreateSummaryMethod)
            Case "QuantityMedian"
                e.SummaryDescriptor.CreateSummaryMethod = New Syncfusion.Grouping.CreateSummaryDelegate(AddressOf StatisticsSummary.CreateSummaryMethod)

        End Select

    End Sub

    Public Overrides Sub Imprimir()
        ' The print document is built from the table control, so it prints the grid as currently
        ' laid out.
        Dim pd As Syncfusion.GridHelperClasses.GridPrintDocumentAdv = New Syncfusion.GridHelperClasses.GridPrintDocumentAdv(Me.GridGroupingControl2.TableControl)
        Me.GridGroupingControl2.DataSource = Me.GridGroupingControl2.DataSource
        ' Margins are left 5, right 55, top 5 and bottom 5, in hundredths of an inch.
        pd.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(5, 55, 5, 5)
        pd.HeaderHeight = 70
        pd.DefaultPageSettings.Landscape = False
        ' The header band is 70 high and is filled by pd_DrawGridPrintHeader1 on each printed
        ' page.
        AddHandler pd.DrawGridPrintHeader, AddressOf Me.pd_DrawGridPrintHeader1
        Dim pdlg As PrintDialog = New PrintDialog()
        pdlg.Document = pd
        ' Cancelling the dialog prints nothing.
        If (pdlg.ShowDialog() = DialogResult.OK) Then pd.Print()

    End Sub

    Private Sub pd_DrawGridPrintHeader1(ByVal sender As Object, ByVal e As Syncfusion.GridHelperClasses.GridPrintHeaderFooterTemplateArgs)
        Dim rect As Rectangle = e.DrawRectangle
        Dim cellSize As System.Drawing.SizeF = New System.Drawing.SizeF((rect.Width \ 3), (rect.Height * 0.8F))
        Dim X As PointF = New PointF(((e.DrawRectangle.Width - cellSize.Width) - 20), (rect.Y + 5))
        Dim textColor As Color = Color.FromArgb(44, 71, 120)
        Dim textBrush As Brush = New SolidBrush(textColor)
        Dim fSize As Font = New Font("Helvetica", 20, FontStyle.Bold)
        Dim drawFormat As StringFormat = New StringFormat()
        drawFormat.Alignment = StringAlignment.Near
        drawFormat.LineAlignment = StringAlignment.Near
        ' The title is the form caption followed by the start date only, drawn 20 units in from
        ' the header's top-left corner in bold 20-point type in RGB(44,71,120).
        e.Graphics.DrawString(Me.Text & "  " & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(Me.dtpDesdeDate.Value), fSize, textBrush, New RectangleF((rect.Location.X + 20), (rect.Location.Y + 20), e.DrawRectangle.Width, e.DrawRectangle.Height), drawFormat)
        Dim linePen As Pen = New System.Drawing.Pen(Color.DarkBlue, 0.8F)
        ' Two pairs of lines three units apart frame the header band at its top and bottom edges.
        e.Graphics.DrawLine(linePen, New Point(rect.Left, (rect.Top + 2)), New Point(rect.Right, (rect.Top + 2)))
        e.Graphics.DrawLine(linePen, New Point(rect.Left, (rect.Top + 5)), New Point(rect.Right, (rect.Top + 5)))
        e.Graphics.DrawLine(linePen, New Point(rect.Left, (rect.Bottom - 8)), New Point(rect.Right, (rect.Bottom - 8)))
        e.Graphics.DrawLine(linePen, New Point(rect.Left, (rect.Bottom - 5)), New Point(rect.Right, (rect.Bottom - 5)))
        ' The font, string format and pen are released once drawing ends.
        fSize.Dispose()
        drawFormat.Dispose()
        linePen.Dispose()
    End Sub
    Private Sub dtpDesdeDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDesdeDate.ValueChanged

    End Sub
    Private Sub dtpHastaDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpHastaDate.ValueChanged
    End Sub
    Private Sub butUltimasSemanas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butUltimasSemanas.Click
        ' DayOfWeek counts Sunday as 0 and Monday as 1, so on a Wednesday (3) this subtracts 2
        ' days and lands on that week's Monday.
        Dim lunes = DateTime.Today.AddDays(-(DateTime.Today.DayOfWeek - 1))
        ' On Sunday the formula gives +1 (the next Monday); subtracting 7 moves it to the Monday
        ' six days earlier.
        If DateTime.Today.DayOfWeek = DayOfWeek.Sunday Then lunes = lunes.AddDays(-7)

        Dim numeroDeSemanas = 12

        ' The range starts 84 days before this week's Monday and ends at that Monday, so the
        ' current week is not included.
        Dim desde = lunes.AddDays(numeroDeSemanas * 7 * -1)
        Dim hasta = lunes


        Me.dtpDesdeDate.Value = desde
        Me.dtpHastaDate.Value = hasta

        Dim desdeFor As Date = desde
        Dim campo1 As String = ""
        Dim select1 As String = ""
        ' The loop runs a fixed 12 times, matching numeroDeSemanas. Each pass adds four subquery
        ' columns for the week from desdeFor to desdeFor plus 7 days, and select1 collects the
        ' same aliases for the outer SELECT. After the last pass desdeFor equals hasta.
        For x As Integer = 1 To 12
            campo1 = campo1 & "(select sum(Cantidad) from DetallesAjustes inner join Ajustes on Ajustes.AjusteID =DetallesAjustes.AjusteID " &
                          " where ProductoID = Productos.ID and Ajustes.Fecha  " &
                          " BETWEEN " & ControlConsumoLib.VariableGeneral.ArmarFecha(desdeFor) & " and " & ControlConsumoLib.VariableGeneral.ArmarFecha(desdeFor.AddDays(7)) & " )" &
                          " as Ajustado" & x & ","

            campo1 = campo1 & "(select sum(Cantidad*Costo) from DetallesAjustes inner join Ajustes on Ajustes.AjusteID =DetallesAjustes.AjusteID " &
                          " where ProductoID = Productos.ID and Ajustes.Fecha  " &
                          " BETWEEN " & ControlConsumoLib.VariableGeneral.ArmarFecha(desdeFor) & " and " & ControlConsumoLib.VariableGeneral.ArmarFecha(desdeFor.AddDays(7)) & " )" &
                          " as AjustadoCosto" & x & ","

            campo1 = campo1 & "(select sum(Cantidad) from ProductosUsos " &
                          " where ProductosUsos.ProductoID  = Productos.ID and ProductosUsos.Fecha" &
                          " BETWEEN " & ControlConsumoLib.VariableGeneral.ArmarFecha(desdeFor) & " and " & ControlConsumoLib.VariableGeneral.ArmarFecha(desdeFor.AddDays(7)) & " )" &
                          " as Usos" & x & ","

            ' UsosCosto multiplies the week's usage by the product's current Costo, whereas
            ' AjustadoCosto sums Cantidad*Costo over the adjustment rows themselves.
            campo1 = campo1 & "(select sum(Cantidad) from ProductosUsos " &
                          " where ProductosUsos.ProductoID  = Productos.ID and ProductosUsos.Fecha" &
                          " BETWEEN " & ControlConsumoLib.VariableGeneral.ArmarFecha(desdeFor) & " and " & ControlConsumoLib.VariableGeneral.ArmarFecha(desdeFor.AddDays(7)) & " )" &
                          "*Productos.Costo as UsosCosto" & x & ","

            select1 = select1 & "Ajustado" & x & ","
            select1 = select1 & "AjustadoCosto" & x & ","
            select1 = select1 & "Usos" & x & ","
            select1 = select1 & "UsosCosto" & x & ","

            desdeFor = desdeFor.AddDays(7)
        Next

        ' Each pass ends both lists with a comma, so the final one is cut off before the lists are
        ' spliced into the query.
        campo1 = campo1.Substring(0, campo1.Length - 1)
        select1 = select1.Substring(0, select1.Length - 1)

        ' The CTE yields one row per product and usage date, holding the weekday number, the day's
        ' total and the weekly subquery columns. It keeps only products that have no production
        ' category and are neither combos nor prepared items, and it excludes the three named
        ' products. PIVOT sums Acumulado per weekday number, and each Prom column divides that sum
        ' by 12: 36 units on weekday 1 gives 3. Which weekday each number denotes follows the
        ' server's DATEFIRST setting.
        Dim consulta As String = " WITH VentasPorDia AS ( " & _
                            " SELECT " & _
                            "      DATEPART(dw, ProductosUsos.Fecha) as DiaDeLaSemana, " & _
                            " Productos.Nombre,Productos.Costo, sum(ProductosUsos.Cantidad) as Acumulado, " & campo1 & _
                            " FROM " & _
                            "           ProductosUsos INNER JOIN " & _
                            "                          Productos ON ProductosUsos.ProductoID = Productos.ID " & _
                            " WHERE  " & _
                            "        ProductosUsos.Fecha BETWEEN " & ControlConsumoLib.VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & ControlConsumoLib.VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & " and (CategoriaProduccionID=0 or CategoriaProduccionID is null)  and Productos.esCombo =" & ControlConsumoLib.VariableGeneral.armarBolean(False) & " and Productos.TienePreparacion  =" & ControlConsumoLib.VariableGeneral.armarBolean(False) & " and Productos.Nombre not in ('Caja Grande','Caja Junior','Sin Borde') " & _
                            " group by Productos.ID,ProductosUsos.Fecha, Productos.Nombre,Productos.Costo " & _
                            " ) " & _
                            " SELECT 'Local' as Suc, Nombre,Costo, [1] AS Lunes, [1]/" & numeroDeSemanas & " as LunesProm, " & _
                            "     [2] AS Martes,  [2]/" & numeroDeSemanas & " AS MartesProm, " & _
                            "     [3] AS Miercoles, [3]/" & numeroDeSemanas & " AS MiercolesProm, " & _
                            "     [4] AS Jueves,  [4]/" & numeroDeSemanas & " AS JuevesProm, " & _
                            "     [5] AS Viernes,  [5]/" & numeroDeSemanas & " AS ViernesProm, " & _
                            "     [6] AS Sabado,   [6]/" & numeroDeSemanas & " AS SabadoProm, " & _
                            "     [7] AS Domingo,   [7]/" & numeroDeSemanas & " AS DomingoProm, " & _
                            " " & select1 & _
                            " FROM   VentasPorDia  " & _
                            " PIVOT  ( " & _
                            "   SUM(Acumulado)   " & _
                            "   FOR DiaDeLaSemana IN ([1], [2], [3], [4], [5], [6], [7]) " & _
                            " ) AS PivotTable; "

        ' The text is run through ConsultaVerParaReporte with the consolidated-reports flag.
        Dim tableReporteP As DataTable = ControlConsumoLib.BD.ConsultaVerParaReporte(consulta, ReportesConsolidados)


        ' Only the filter flags are reapplied in this path; no summary handler or caption option
        ' is set here.
        Me.GridGroupingControl2.DataSource = Nothing
        tableReporteP.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = tableReporteP

        Dim d As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        Dim enum100 As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptorCollectionEnumerator = Me.GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        While (enum100.MoveNext)
            d = enum100.Current
            d.AllowFilter = True
        End While
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles butReporteEntreAjustes.Click
        ' The between-adjustments report opens as a separate non-modal window, so this form stays
        ' usable.
        Dim frm As New frmReporteProductoUsosEntreAjustes
        frm.Show()
    End Sub
End Class
