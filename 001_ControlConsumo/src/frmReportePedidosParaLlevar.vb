' Builds takeaway-order and product-sales reports on a Syncfusion grouping grid. The load event
' and each report button run a SQL query over visits, order lines, payments and takeaway records
' for the range set in the date and time pickers, bind the resulting DataTable to
' gridGroupingControl1, and then attach Sum summary rows. Payment-account columns are built at run
' time: the accounts that received payments in the range are queried first, and each one becomes a
' conditional sum, written with iif in Access mode and with case when otherwise. The radio buttons
' decide whether the range is tested against the order-line time or the pickup time. Menu items
' export the grid to Excel or PDF, print it, toggle an Office 2007 style filter and expand or
' collapse rows, while event handlers supply preview text, PDF headers and footers, and covered
' caption ranges.
Imports Syncfusion.Windows.Forms
Imports System.Drawing.Printing
Imports Syncfusion.Grouping
Imports Syncfusion.GridExcelConverter
Imports ControlConsumoLib


''' <summary>
''' Each report replaces the grid's DataSource with a fresh DataTable named after the form caption,
''' so every summary row lookup by Me.Text finds the table just bound.
''' </summary>
Public Class frmReportePedidosParaLlevar

    ''' <summary>
    ''' Handed to BD.ConsultaVerParaReporte by the product-sales report only; it stays False unless
    ''' the code that opens the form sets it first.
    ''' </summary>
    Public ReportesConsolidados As Boolean = False
#Region "toda la inicializacion"
    ''' <summary>
    ''' Created in Load and attached to or detached from the grid by the filter menu item, whose
    ''' Checked state records whether it is currently wired.
    ''' </summary>
    Dim filter As Syncfusion.GridHelperClasses.GridOffice2007Filter
    Dim _mesero As String = ""
    Dim _obs As String = ""
    Dim _montoIni As Double = 0
    Dim _montoFin As Double = 0


    ''' <summary>
    ''' Runs for every cell the grid draws, so the type test below narrows the work to covered
    ''' caption cells and leaves ordinary record cells untouched.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles gridGroupingControl1.QueryCellStyleInfo
        ' we know the QueryCellInfo fires for any cell, we just
        ' want to listen for ones in some certain cases
        If (e.TableCellIdentity.TableCellType = Grid.Grouping.GridTableCellType.CaptionCoveredCell) Or (e.TableCellIdentity.TableCellType = Grid.Grouping.GridTableCellType.CoveredCellInfo) Then
            ' Static makes the covered caption cell display-only, so a caption spanning several
            ' columns cannot be entered for editing.
            e.Style.CellType = "Static"

            If e.TableCellIdentity.Column.MappingName = "Pago" Or e.TableCellIdentity.Column.MappingName = "Debe" Or e.TableCellIdentity.Column.MappingName = "Total" Or e.TableCellIdentity.Column.MappingName = "TotalSinCupones" Then
                ' The custom format keeps at most one decimal and drops trailing zeros, so 12.34
                ' shows as 12.3 and 5 shows as 5; only the four money columns named here get it.
                e.Style.Format = "##.#"
            End If

            Dim asda As String = e.TableCellIdentity.Column.GetType.ToString
        End If
    End Sub

    ''' <summary>
    ''' Sets the default range from the shift-closing hour, loads the per-visit takeaway summary and
    ''' configures grid appearance, summaries and handlers; any exception in these steps is reported
    ''' in a message box rather than stopping the form from opening.
    ''' </summary>
    Private Sub frmReporteProductosInventarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        filter = New Syncfusion.GridHelperClasses.GridOffice2007Filter

        Me.BackColor = PropiedadesGenerales.ColorFondo

        Try
            ' A closing hour later than the current hour means the current shift began yesterday.
            ' Example: closing hour 4 at 02:00 gives a range from yesterday 04:00 to today 04:00,
            ' while at 15:00 the else branch gives today 04:00 to tomorrow 04:00.
            If VariableGeneral._horaCierreTurno > Now.Hour Then
                dtpDesdeDate.Value = Today.AddDays(-1).AddHours(VariableGeneral._horaCierreTurno)
                dtpHastaDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            Else
                ' Both time pickers get the same closing hour in either branch; the day difference
                ' between the start and end of the range comes only from the date pickers.
                dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpDesdeDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpHastaDate.Value = Today.AddDays(1).AddHours(VariableGeneral._horaCierreTurno)

            End If

            Dim turno As New ControlConsumoLib.clsTurnos
            Dim cliente As New ControlConsumoLib.ctlClientes
            Dim cliente_nt As New ctlClientes_NT
            Dim proveedor As New ControlConsumoLib.ctlProveedores

            ' Must run before the queries below, because they read rbPedido; in the local takeaway
            ' style the report starts on the pickup-time range instead of the order-time range.
            If (ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.modoLocalPedidosParaLlevar) Then
                rbRecoger.Checked = True
            End If
            ' Lists the distinct accounts that received payments in the range, ordered by name.
            ' The range bounds are built from the Desde and Hasta date and time pickers through
            ' the VariableGeneral helpers and wrapped in the configured date delimiter character,
            ' the same way in every query in this file.
            Dim dt As DataTable = BD.ConsultaVer("distinct Cuentas.CuentaID, Cuentas.Nombre", "Pagos INNER JOIN Cuentas ON Pagos.CuentaID = Cuentas.CuentaID", "Pagos.Fecha between " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) + ConfigRennelor.configuration.CaracterFecha, " Cuentas.Nombre")
            Dim strConsultaCuentas As String = ""
            ' Turns each account into one extra summed column. Example: account 3 named "Tarjeta
            ' Credito" adds ",sum(... Pagos.CuentaID=3 ...) as 'Tarjeta_Credito'", with spaces
            ' replaced by underscores so the alias stays a single word. No accounts in the range
            ' leaves the string empty and adds no columns.
            For i = 0 To dt.Rows.Count - 1

                ' Access has no case expression, so the same conditional sum is written with iif
                ' there; either form adds MontoBs only for non-deleted lines paid to that account
                ' and adds 0 otherwise.
                If (ConfigRennelor.configuration.gMODO_ACCESS = 1) Then
                    strConsultaCuentas = strConsultaCuentas & "," & "sum(iif(Pagos.CuentaID=" & dt.Rows(i)("CuentaID") & " and DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & "  ,Pagos.MontoBs,0)) as '" & (dt.Rows(i)("nombre").ToString.Replace(" ", "_")) & "'"
                Else
                    strConsultaCuentas = strConsultaCuentas & "," & "sum(case when(Pagos.CuentaID=" & dt.Rows(i)("CuentaID") & " and DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & ")  then Pagos.MontoBs else 0 end ) as '" & (dt.Rows(i)("nombre").ToString.Replace(" ", "_")) & "'"
                End If

            Next

            ' The leading comma in each account fragment lets it follow the Debe column directly,
            ' and the fragment string is placed right before "from", so the order of these pieces
            ' matters.
            Dim dtTemp As DataTable

            ' The order-time variant tests DetalleCuenta.Hora against the range, so orders placed
            ' in the range appear even when their pickup falls outside it.
            If rbPedido.Checked = True Then
                ' Produces one row per visit: HoraPedido is the earliest line time, Total sums
                ' every payment amount and Debe sums what the lines still owe. Visits qualify when
                ' they have a takeaway record or use table 1, and the left joins keep lines that
                ' have no product, payment or shipping type.
                dtTemp = BD.ConsultaVer("select  TipoEnvios.Nombre as TipoEnvio,Visitas.ID as VisitaID, ParaLlevar.Nombre, min(DetalleCuenta.Hora) as HoraPedido, ParaLLevar.HoraRecoger, Parallevar.Direccion, ParaLLevar.Telefono, sum(Pagos.MontoBs) as Total, sum(DetalleCuenta.Debe) as Debe " + strConsultaCuentas + "from ((((((Visitas inner join DetalleCuenta on Visitas.ID=DetalleCuenta.VisitaID) left join productos on DetalleCuenta.ProductoID=Productos.ID) left join ParaLlevar on ParaLLevar.ParaLlevarID=Visitas.ParaLlevarID) left join TipoEnvios on Visitas.TipoEnvioID=TipoEnvios.TipoEnvioID)  ) left join Pagos on Pagos.DetalleCuentaID = DetalleCuenta.id)  where (Visitas.ParaLlevarID is not null or Visitas.MesaId=" & 1 & ") and DetalleCuenta.Hora  between " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) + ConfigRennelor.configuration.CaracterFecha + " Group by TipoEnvios.Nombre ,Visitas.ID , ParaLlevar.Nombre,  ParaLLevar.HoraRecoger, Parallevar.Direccion, ParaLLevar.Telefono  ")
                ' The table name has to equal the form caption because GetTableDescriptor(Me.Text)
                ' below finds the descriptor by that name when it adds the summary rows.
                dtTemp.TableName = Me.Text
                gridGroupingControl1.DataSource = dtTemp

            Else

                ' The pickup-time variant tests ParaLlevar.HoraRecoger, so visits without a
                ' takeaway record have a null pickup time, fail the between test and drop out even
                ' when they use table 1.
                dtTemp = BD.ConsultaVer("select  TipoEnvios.Nombre as TipoEnvio,Visitas.ID as VisitaID, ParaLlevar.Nombre, min(DetalleCuenta.Hora) as HoraPedido, ParaLLevar.HoraRecoger, Parallevar.Direccion, ParaLLevar.Telefono, sum(Pagos.MontoBs) as Total, sum(DetalleCuenta.Debe) as Debe " + strConsultaCuentas + "from ((((((Visitas inner join DetalleCuenta on Visitas.ID=DetalleCuenta.VisitaID) left join productos on DetalleCuenta.ProductoID=Productos.ID) left join ParaLlevar on ParaLLevar.ParaLlevarID=Visitas.ParaLlevarID) left join TipoEnvios on Visitas.TipoEnvioID=TipoEnvios.TipoEnvioID)  ) left join Pagos on Pagos.DetalleCuentaID = DetalleCuenta.id)    where (Visitas.ParaLlevarID is not null or Visitas.MesaId=" & 1 & ") and ParaLlevar.HoraRecoger  between " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) + ConfigRennelor.configuration.CaracterFecha + " Group by TipoEnvios.Nombre ,Visitas.ID , ParaLlevar.Nombre,  ParaLLevar.HoraRecoger, Parallevar.Direccion, ParaLLevar.Telefono  ")
                dtTemp.TableName = Me.Text
                gridGroupingControl1.DataSource = dtTemp
            End If

            ' Rows and columns grow to fit their content, which the covered captions and long
            ' address fields rely on.
            gridGroupingControl1.Appearance.AnyCell.AutoSize = True

            ' Every bound column accepts filtering, so the Office 2007 filter can add its
            ' drop-down to each header once it is wired.
            For Each opt As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In gridGroupingControl1.TableDescriptor.Columns
                opt.AllowFilter = True
            Next
            ' Group captions share the record background, and a solid top border is the only thing
            ' that separates groups visually.
            gridGroupingControl1.Appearance.GroupCaptionCell.BackColor = gridGroupingControl1.Appearance.RecordFieldCell.BackColor
            gridGroupingControl1.Appearance.GroupCaptionCell.Borders.Top = New Syncfusion.Windows.Forms.Grid.GridBorder(Grid.GridBorderStyle.Solid)

            gridGroupingControl1.Appearance.GroupCaptionCell.CellType = "Static"
            ' Caption rows take the same height as record rows so grouped and ungrouped rows line
            ' up evenly.
            gridGroupingControl1.TableOptions.CaptionRowHeight = gridGroupingControl1.TableOptions.RecordRowHeight
            gridGroupingControl1.ChildGroupOptions.ShowAddNewRecordBeforeDetails = False

            ' Remove Border around last column
            gridGroupingControl1.TableOptions.GridLineBorder = New Syncfusion.Windows.Forms.Grid.GridBorder(Grid.GridBorderStyle.None, Color.FromArgb(208, 215, 229), Grid.GridBorderWeight.Medium)
            gridGroupingControl1.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = False
            ' Hides the caption above the whole table, so captions appear only on groups the user
            ' creates by dragging columns.
            gridGroupingControl1.TopLevelGroupOptions.ShowCaption = False

            For Each opt As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In gridGroupingControl1.TableDescriptor.Columns
                opt.AllowFilter = True
            Next


            ' DoubleAggregate sums Total as a double, and "{Sum:##.#0}" always shows two decimals,
            ' so 1234.5 is shown as 1234.50.
            Dim summaryColumnDescriptor As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor( _
             "Sum", _
             Syncfusion.Grouping.SummaryType.DoubleAggregate, _
             "Total", _
             "{Sum:##.#0}")


            ' Create summary row descriptor and add columns to it.
            Dim summaryRowDescriptor As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor( _
                "Sum", _
                "Total", _
                summaryColumnDescriptor)
            ' Right alignment puts the sums under right-aligned numbers, and the Cornsilk
            ' background sets summary rows apart from records.
            summaryRowDescriptor.Appearance.AnyCell.HorizontalAlignment = Grid.GridHorizontalAlignment.Right
            summaryRowDescriptor.Appearance.AnyCell.BackColor = Color.Cornsilk

            ' The summary row named "Sum" is the one that the CaptionSummaryRow setting below
            ' refers to, so renaming it would break the collapsed-group captions.
            gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor)


            ' A second summary row totals the owed amount with the same two-decimal format.
            Dim summaryColumnDescriptor1 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor( _
                "sum", _
                Syncfusion.Grouping.SummaryType.DoubleAggregate, _
                "Debe", _
                "{Sum:##.#0}")

            ' Create summary row descriptor and add columns to it.
            Dim summaryRowDescriptor1 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor( _
                "Debe", _
                "Debe", _
                summaryColumnDescriptor1)
            summaryRowDescriptor1.Appearance.AnyCell.HorizontalAlignment = Grid.GridHorizontalAlignment.Right
            summaryRowDescriptor1.Appearance.AnyCell.BackColor = Color.Cornsilk

            gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor1)

            ' With caption summary cells off, TableModel_QueryCoveredRange finds this flag false
            ' on each caption and covers no range.
            gridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False

            ' Show summary rows, when groups are expanded.
            gridGroupingControl1.ChildGroupOptions.ShowSummaries = True

            ' Show particular summary row in the group caption row when group is collapsed.
            gridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"

            ' Show caption text as "8 Items", in group caption row when group is collapsed.
            gridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"

            ' The covered-range query is raised by the table model, not the grouping control, so
            ' the handler is hooked through a cast to GridModel.
            AddHandler CType(gridGroupingControl1.TableModel, Syncfusion.Windows.Forms.Grid.GridModel).QueryCoveredRange, _
            New Syncfusion.Windows.Forms.Grid.GridQueryCoveredRangeEventHandler(AddressOf Me.TableModel_QueryCoveredRange)
            ' Two extra columns means a covered caption spans three columns, from the first
            ' summary column through two more.
            Me.captionCoverCols = 2
            ' Set selction options.
            CType(gridGroupingControl1.TableModel, Syncfusion.Windows.Forms.Grid.GridModel).Options.AllowSelection = Grid.GridSelectionFlags.None
            CType(gridGroupingControl1.TableModel, Syncfusion.Windows.Forms.Grid.GridModel).Options.ListBoxSelectionMode = SelectionMode.None
            ' Groups are expanded before records, so nested records are visible at once when the
            ' report opens.
            gridGroupingControl1.Table.ExpandAllGroups()
            gridGroupingControl1.Table.ExpandAllRecords()


            ' The group-by check is hooked after binding, so it applies when the user drags a
            ' column into the group area.
            AddHandler gridGroupingControl1.TableControlQueryAllowGroupByColumn, AddressOf Me.gridGroupingControl1_TableControlQueryAllowGroupByColumn

            ' The chart helper is set to refresh in real time and draw as a dotted line.
            Me.charthelp.RealTimeUpdate = True
            Me.charthelp.ViewType = ViewType.DotLine

            Dim opcionales As New ArrayList
            opcionales.Add("Cantidad")

            ' In Access mode the product-sales button is hidden, so its report can run only
            ' against the other database mode.
            If ConfigRennelor.configuration.gMODO_ACCESS = 1 Then
                Button3.Visible = False
            End If

        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Shared grouping-chart helper whose update mode and view type are set again after every
    ''' report load.
    ''' </summary>
    Private ReadOnly charthelp As New Syncfusion.GridHelperClasses.GroupingChartHelper

#End Region


    ''' <summary>
    ''' Captures the grid as an image and saves it in the format picked in the dialog. The form
    ''' grows by one pixel and is refreshed first so the grid repaints before
    ''' PropiedadesGenerales.CaptureControl reads it, and the height is restored after saving.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Height += 1
        Me.Refresh()
        Me.Activate()
        Dim bmp As Bitmap = PropiedadesGenerales.CaptureControl(gridGroupingControl1)
        Dim pb As PictureBox = New PictureBox
        pb.Image = bmp
        ' FileName starts empty, so the suggested name is empty and the extension check below
        ' matches no case, which leaves the dialog on its default filter.
        Dim FileName As String = ""
        ' guarda la la imagen
        Dim dlg As SaveFileDialog = New SaveFileDialog

        dlg.Filter = "Bitmap (*.bmp)|*.bmp" & _
            "|JPEG image (*.jpg)|*.jpg" & _
            "|Gif image (*.gif)|*.gif" & _
            "|Tif image (*.tif;*.tiff)|*.tif;*.tiff" & _
            "|PNG image (*.png)|*.png" & _
            "|Windows metafile (*.wmf)|*.wmf"
        dlg.OverwritePrompt = True
        dlg.FileName = System.IO.Path.GetFileNameWithoutExtension(FileName)
        Dim ext As String = LCase(System.IO.Path.GetExtension(FileName))
        Select Case ext
            Case ".bmp"
                dlg.FilterIndex = 1
            Case ".jpg"
                dlg.FilterIndex = 2
            Case ".gif"
                dlg.FilterIndex = 3
            Case ".tif", ".tiff"
                dlg.FilterIndex = 4
            Case ".png"
                dlg.FilterIndex = 5
            Case ".wmf"
                dlg.FilterIndex = 6
        End Select
        ' Cancelling leaves the method here, before any file is written.
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The old file is deleted before saving, because OverwritePrompt has already asked the
        ' user to confirm the replacement.
        If IO.File.Exists(dlg.FileName) Then
            Kill(dlg.FileName)
        End If
        FileName = dlg.FileName
        ' The image format comes from the filter index, not from the typed extension, so picking
        ' PNG and typing a .jpg name still writes PNG data.
        Select Case dlg.FilterIndex
            Case 1
                pb.Image.Save(FileName, System.Drawing.Imaging.ImageFormat.Bmp)
            Case 2
                pb.Image.Save(FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
            Case 3
                pb.Image.Save(FileName, System.Drawing.Imaging.ImageFormat.Gif)
            Case 4
                pb.Image.Save(FileName, System.Drawing.Imaging.ImageFormat.Tiff)
            Case 5
                pb.Image.Save(FileName, System.Drawing.Imaging.ImageFormat.Png)
            Case 6
                pb.Image.Save(FileName, System.Drawing.Imaging.ImageFormat.Wmf)
        End Select
        Me.Height -= 1
        Me.Refresh()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Exports the grid as currently grouped and expanded to an .XLS file, then optionally opens
    ''' it. Borders, header and caption colours, plus-minus markers and preview rows are carried
    ''' into the workbook.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miExportaExcel.Click

        Dim sfd As New SaveFileDialog()
        sfd.Filter = "Files(*.XLS)|*.XLS"
        sfd.AddExtension = True
        sfd.DefaultExt = ".XLS"
        ' The export runs only when the dialog returns OK; a cancel leaves no file and shows no
        ' question.
        If sfd.ShowDialog() = DialogResult.OK AndAlso sfd.CheckPathExists = True Then
            Dim gridCnvr As New Syncfusion.GroupingGridExcelConverter.GroupingGridExcelConverterControl()

            gridCnvr.ExportBorders = True

            gridCnvr.HeaderBackColor = Color.DodgerBlue
            gridCnvr.CaptionBackColor = Color.LightSkyBlue
            ' Preview rows get their text from converter_QueryExportPreviewRowInfo, which is
            ' hooked just below; without that handler they would export with no custom text.
            gridCnvr.ExportPreviewRows = True


            gridCnvr.ExportGroupPlusMinus = True
            gridCnvr.ExportRecordPlusMinus = True

            AddHandler gridCnvr.QueryExportPreviewRowInfo, AddressOf Me.converter_QueryExportPreviewRowInfo

            ' Passing Nothing lets the converter use its default options.
            Dim options As Syncfusion.GridExcelConverter.ConverterOptions = Nothing
            gridCnvr.GroupingGridToExcel(gridGroupingControl1, sfd.FileName, options)
            ' The converter is disposed before asking to open the file, so nothing still holds the
            ' workbook when it is launched.
            gridCnvr.Dispose()
            If System.Windows.Forms.MessageBox.Show("Desea abrir el archivo de excel?", "Exportando a Excel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                ' Starting a process on the file name opens the workbook with whichever program is
                ' associated with .XLS files.
                Dim proceso As New Process()
                proceso.StartInfo.FileName = sfd.FileName
                proceso.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the exported preview rows: a group preview names the parent group and its category,
    ''' and a record preview shows the first table field's name and that record's value for it.
    ''' Other elements are left unhandled, so the converter exports them as usual.
    ''' </summary>
    Private Sub converter_QueryExportPreviewRowInfo(ByVal sender As Object, ByVal e As Syncfusion.GroupingGridExcelConverter.GroupingGridExportPreviewRowQueryInfoEventArgs)

        If e.Element.Kind = DisplayElementKind.GroupPreview Then
            Dim element As Element = e.Element
            e.Style.CellValue = "Preview notes for Group (" & element.ParentGroup.Name & ": " & element.ParentGroup.Category.ToString() + _
                ")"
            e.Style.BackColor = Color.MistyRose
            e.Handled = True
        End If

        ' Checked separately from the group case, though an element has one kind, so at most one
        ' of the two branches runs for it.
        If e.Element.Kind = DisplayElementKind.RecordPreview Then
            Dim element As Element = e.Element

            e.Style.CellValue = "Preview notes for Record (" _
                                        & element.ParentTableDescriptor.Fields(0).Name _
                                        & ": " & element.ParentRecord.GetValue(element.ParentTableDescriptor.Fields(0).Name) _
                                        & ")"
            e.Style.BackColor = Color.MistyRose
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Expands records only, so groups that were collapsed stay collapsed.
    ''' </summary>
    Private Sub menuItemExpandAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItemExpandAll.Click

        gridGroupingControl1.Table.ExpandAllRecords()

    End Sub
    ''' <summary>
    ''' Records are collapsed before groups so nested detail is folded away first.
    ''' </summary>
    Private Sub menuItemCollapseAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItemCollapseAll.Click
        gridGroupingControl1.Table.CollapseAllRecords()
        gridGroupingControl1.Table.CollapseAllGroups()
    End Sub

    Private Sub menuItemExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItemExit.Click
        Close()

    End Sub

    ''' <summary>
    ''' Prints the grid's table control through a print dialog; nothing is sent to the printer
    ''' unless the dialog returns OK.
    ''' </summary>
    Private Sub menuItemPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItemPrint.Click

        Dim gridPrintDoc As New Grid.GridPrintDocument(gridGroupingControl1.TableControl)
        Dim pd As New PrintDialog()
        pd.Document = gridPrintDoc
        ' Landscape is set before the dialog opens so the user sees it and can still change it.
        gridPrintDoc.DefaultPageSettings.Landscape = True
        If pd.ShowDialog() = DialogResult.OK Then

            gridPrintDoc.Print()

        End If

    End Sub

    ''' <summary>
    ''' Shows an on-screen preview of the same landscape grid print without printing.
    ''' </summary>
    Private Sub menuItemPrintPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItemPrintPreview.Click
        Dim gridPrintDoc As New Grid.GridPrintDocument(gridGroupingControl1.TableControl, True)
        Dim ppd As New PrintPreviewDialog()
        ppd.Document = gridPrintDoc
        gridPrintDoc.DefaultPageSettings.Landscape = True
        ppd.ShowDialog()

    End Sub

    ''' <summary>
    ''' Exports the grid's table control to a PDF with a custom header and footer, then opens the
    ''' file.
    ''' </summary>
    Private Sub MenuItem3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim pdfConvertor As New Syncfusion.GridHelperClasses.GridPDFConverter()

        pdfConvertor.ShowHeader = True
        pdfConvertor.ShowFooter = True
        pdfConvertor.Margins.Left = 1
        pdfConvertor.Margins.Right = 1
        pdfConvertor.Margins.Top = 1
        pdfConvertor.Margins.Bottom = 1
        AddHandler pdfConvertor.DrawPDFHeader, AddressOf pdfConvertor_DrawPDFHeader
        AddHandler pdfConvertor.DrawPDFFooter, AddressOf pdfConvertor_DrawPDFFooter
        ' Setting All after the four single margins overrides them, so every margin ends up at 25.
        pdfConvertor.Margins.All = 25

        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Filter = "PDF Files|*.pdf"
        saveFileDialog1.Title = "Save a PDF File"

        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim outPath As String = saveFileDialog1.FileName
            pdfConvertor.ExportToPdf(outPath, gridGroupingControl1.TableControl)
            ' Opens the new PDF with the program associated with .pdf files.
            System.Diagnostics.Process.Start(outPath)
        End If
    End Sub

    ''' <summary>
    ''' Draws each PDF page's footer: a small gray notice line near the bottom on the left and a
    ''' "Page n of m" counter on the right.
    ''' </summary>
    Private Sub pdfConvertor_DrawPDFFooter(ByVal sender As Object, ByVal e As Syncfusion.GridHelperClasses.PDFHeaderFooterEventArgs)
        Dim footerTemplate As Syncfusion.Pdf.PdfPageTemplateElement = e.HeaderFooterTemplate
        ' Set font
        Dim font As Syncfusion.Pdf.Graphics.PdfFont = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 8)
        ' Initialize brush
        Dim brush As Syncfusion.Pdf.Graphics.PdfBrush = New Syncfusion.Pdf.Graphics.PdfSolidBrush(Color.Gray)

        ' Initialize pen
        Dim pen As Syncfusion.Pdf.Graphics.PdfPen = New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 3)

        'Draw Page number
        ' Set font
        font = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 6, Syncfusion.Pdf.Graphics.PdfFontStyle.Bold)
        ' Initialize string format
        Dim format As Syncfusion.Pdf.Graphics.PdfStringFormat = New Syncfusion.Pdf.Graphics.PdfStringFormat()
        ' Set string alignment
        format.Alignment = Syncfusion.Pdf.Graphics.PdfTextAlignment.Left
        ' Set line alignment
        format.LineAlignment = Syncfusion.Pdf.Graphics.PdfVerticalAlignment.Middle

        ' The text box starts 40 units above the template bottom, and middle vertical alignment
        ' centres the line inside that box.
        footerTemplate.Graphics.DrawString("@Copyright RenneLor 2013", font, brush, New RectangleF(0, footerTemplate.Height - 40, footerTemplate.Width, footerTemplate.Height), format)
        format = New Syncfusion.Pdf.Graphics.PdfStringFormat()
        format.Alignment = Syncfusion.Pdf.Graphics.PdfTextAlignment.Right
        format.LineAlignment = Syncfusion.Pdf.Graphics.PdfVerticalAlignment.Bottom
        'Create dynamic text field
        Dim pageNum As Syncfusion.Pdf.PdfPageNumberField = New Syncfusion.Pdf.PdfPageNumberField(font, brush)
        ' The page number and page count fields are filled in per page at render time, so the same
        ' template gives "Page 2 of 5" on the second of five pages.
        Dim pageCount As Syncfusion.Pdf.PdfPageCountField = New Syncfusion.Pdf.PdfPageCountField(font, brush)
        ' Create string 
        Dim compositeField As Syncfusion.Pdf.PdfCompositeField = New Syncfusion.Pdf.PdfCompositeField(font, brush, "Page {0} of {1}", New Syncfusion.Pdf.PdfAutomaticField() {pageNum, pageCount})
        ' The bounds cover the whole footer template, so the draw point below places the text
        ' within the footer area.
        compositeField.Bounds = footerTemplate.Bounds
        ' Draw the composite field in footer
        compositeField.Draw(footerTemplate.Graphics, New PointF(470, footerTemplate.Height - 10))
    End Sub

    ''' <summary>
    ''' Draws each PDF page's header: a logo at the top right, a centred bold title, a small gray
    ''' caption at the bottom left, and blue rules along the top and bottom edges.
    ''' </summary>
    Private Sub pdfConvertor_DrawPDFHeader(ByVal sender As Object, ByVal e As Syncfusion.GridHelperClasses.PDFHeaderFooterEventArgs)
        Dim HeaderTemplate As Syncfusion.Pdf.PdfPageTemplateElement = e.HeaderFooterTemplate
        ' Set font
        Dim font As Syncfusion.Pdf.Graphics.PdfFont = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 24)

        ' Find text height
        Dim textHeight As Double = font.Height * 2
        ' Draw the string
        Dim headerColor As System.Drawing.Color = System.Drawing.Color.FromArgb(44, 71, 120)

        '------------- Aqui el logo -----------------------
        Dim logoSize As SizeF = New SizeF(60, 35)
        ' The logo's right edge sits 20 units in from the header's right edge: with a header 500
        ' wide, x is 500 − 60 − 20 = 420, and y is 5.
        Dim locationLogo As PointF = New PointF(HeaderTemplate.Width - logoSize.Width - 20, 5)
        ' The logo comes from the project's embedded resources, so no file has to exist at run
        ' time.
        Dim image As Syncfusion.Pdf.Graphics.PdfImage = New Syncfusion.Pdf.Graphics.PdfBitmap(My.Resources.Welravio)
        HeaderTemplate.Graphics.DrawImage(image, locationLogo, logoSize)
        '------------- Aqui el logo -----------------------


        Dim brush As Syncfusion.Pdf.Graphics.PdfBrush = New Syncfusion.Pdf.Graphics.PdfSolidBrush(headerColor)
        Dim pen As Syncfusion.Pdf.Graphics.PdfPen = New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 3)

        'Draw Header text
        font = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 16, Syncfusion.Pdf.Graphics.PdfFontStyle.Bold)
        ' Initialize string format
        Dim format As Syncfusion.Pdf.Graphics.PdfStringFormat = New Syncfusion.Pdf.Graphics.PdfStringFormat()
        ' Set string alignment
        format.Alignment = Syncfusion.Pdf.Graphics.PdfTextAlignment.Center
        ' Set line alignment
        format.LineAlignment = Syncfusion.Pdf.Graphics.PdfVerticalAlignment.Middle
        ' The title is centred both ways within the full header rectangle.
        HeaderTemplate.Graphics.DrawString("Rennelor SRL", font, brush, New RectangleF(0, 0, HeaderTemplate.Width, HeaderTemplate.Height), format)

        ' Gray brush and a small 6-point bold font for the caption, which stays secondary to the
        ' title.
        brush = New Syncfusion.Pdf.Graphics.PdfSolidBrush(Color.Gray)

        font = New Syncfusion.Pdf.Graphics.PdfStandardFont(Syncfusion.Pdf.Graphics.PdfFontFamily.Helvetica, 6, Syncfusion.Pdf.Graphics.PdfFontStyle.Bold)
        ' Initialize string format
        format = New Syncfusion.Pdf.Graphics.PdfStringFormat()
        ' Set string alignment
        format.Alignment = Syncfusion.Pdf.Graphics.PdfTextAlignment.Left
        ' Set line alignment
        format.LineAlignment = Syncfusion.Pdf.Graphics.PdfVerticalAlignment.Bottom
        ' Draw the string
        HeaderTemplate.Graphics.DrawString("Reporte de Cobros", font, brush, New RectangleF(0, 0, HeaderTemplate.Width, HeaderTemplate.Height - 8), format)
        pen = New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 0.7F)
        ' A thin top rule at y 0 and a 2-unit rule at y 3 form a double line across the top of the
        ' header.
        HeaderTemplate.Graphics.DrawLine(pen, 0, 0, HeaderTemplate.Width, 0)
        pen = New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 2)
        HeaderTemplate.Graphics.DrawLine(pen, 0, 3, HeaderTemplate.Width + 3, 3)

        pen = New Syncfusion.Pdf.Graphics.PdfPen(Color.DarkBlue, 2)
        ' Two 2-unit rules, 3 units apart, close the header at its bottom edge.
        HeaderTemplate.Graphics.DrawLine(pen, 0, HeaderTemplate.Height - 3, HeaderTemplate.Width, HeaderTemplate.Height - 3)
        HeaderTemplate.Graphics.DrawLine(pen, 0, HeaderTemplate.Height, HeaderTemplate.Width, HeaderTemplate.Height)

    End Sub

#Region "Helper Functions"

    ''' <summary>
    ''' Checks bitmapName and then the same name with one to nine "..\" prefixes in turn. Each hit
    ''' overwrites the earlier one, so the path found with the most prefixes wins: a file present
    ''' both beside the program and two levels up returns "..\..\" plus the name. It returns an
    ''' empty string when nothing is found.
    ''' </summary>
    Private Function FindImageFile(ByVal bitmapName As String) As String
        Dim foundFile As String = ""
        Dim i As Integer = 0
        While i < 10
            If IO.File.Exists(bitmapName) Then
                foundFile = bitmapName
            End If
            bitmapName = "..\" & bitmapName
            i += 1
        End While
        Return foundFile
    End Function

    ''' <summary>
    ''' Toggles the Office 2007 filter: a checked item unwires it and clears the check, and an
    ''' unchecked item wires it and sets the check, so the check always reflects the wiring.
    ''' </summary>
    Private Sub miFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFiltro.Click
        If Me.miFiltro.Checked Then
            Me.miFiltro.Checked = False
            filter.UnWireGrid(gridGroupingControl1)
        Else
            Me.miFiltro.Checked = True
            filter.WireGrid(gridGroupingControl1)
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Loads the line-level takeaway report: one row per ordered line, with product, quantity,
    ''' comments and that line's payment total and owed amount, plus one column per payment account.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Clearing the DataSource first detaches the previous table before the new query result is
        ' bound.
        gridGroupingControl1.DataSource = Nothing
        Dim dt As DataTable = BD.ConsultaVer("distinct Cuentas.CuentaID, Cuentas.Nombre", "Pagos INNER JOIN Cuentas ON Pagos.CuentaID = Cuentas.CuentaID", "Pagos.Fecha between " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) + ConfigRennelor.configuration.CaracterFecha, " Cuentas.Nombre")
        Dim strConsultaCuentas As String = ""
        ' Same per-account column builder as in Load, so the account columns follow the accounts
        ' paid in the current range.
        For i = 0 To dt.Rows.Count - 1

            If (ConfigRennelor.configuration.gMODO_ACCESS = 1) Then
                strConsultaCuentas = strConsultaCuentas & "," & "sum(iif(Pagos.CuentaID=" & dt.Rows(i)("CuentaID") & " and DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & "  ,Pagos.MontoBs,0)) as '" & (dt.Rows(i)("nombre").ToString.Replace(" ", "_")) & "'"
            Else
                strConsultaCuentas = strConsultaCuentas & "," & "sum(case when(Pagos.CuentaID=" & dt.Rows(i)("CuentaID") & " and DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & ")  then Pagos.MontoBs else 0 end ) as '" & (dt.Rows(i)("nombre").ToString.Replace(" ", "_")) & "'"
            End If

        Next
        Dim dtTemp As DataTable

        If rbPedido.Checked = True Then

            ' Grouped by the line's own fields, so each row is one non-deleted line filtered on
            ' its order time. Total sums only the payments linked to that line, and distinct
            ' removes rows that would repeat on every selected column.
            dtTemp = BD.ConsultaVer("select distinct TipoEnvios.Nombre as TipoEnvio,Visitas.ID as VisitaID, ParaLlevar.Nombre, DetalleCuenta.Hora as HoraPedido, ParaLLevar.HoraRecoger, Parallevar.Direccion, ParaLLevar.Telefono,detallecuenta.Cantidad, Productos.Nombre as Pedido, DetalleCuenta.Comentarios, sum(Pagos.MontoBs) as Total, DetalleCuenta.Debe " + strConsultaCuentas + "from ((((((Visitas inner join DetalleCuenta on Visitas.ID=DetalleCuenta.VisitaID) left join productos on DetalleCuenta.ProductoID=Productos.ID) left join ParaLlevar on ParaLLevar.ParaLlevarID=Visitas.ParaLlevarID) left join TipoEnvios on Visitas.TipoEnvioID=TipoEnvios.TipoEnvioID) ) left join Pagos on Pagos.DetalleCuentaID = DetalleCuenta.id)  left join Cuentas on Pagos.CuentaID = Cuentas.CuentaID where (Visitas.ParaLlevarID is not null or Visitas.MesaId=" & 1 & ") " _
                                        + " and DetalleCuenta.Borrada= " + VariableGeneral.armarBolean(False) + " and DetalleCuenta.Hora  between " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) + ConfigRennelor.configuration.CaracterFecha _
                                         + " group by TipoEnvios.Nombre ,Visitas.ID  , ParaLlevar.Nombre,detallecuenta.Cantidad, Productos.Nombre , DetalleCuenta.Hora  , ParaLLevar.HoraRecoger, Parallevar.Direccion, ParaLLevar.Telefono,   DetalleCuenta.Debe, DetalleCuenta.Comentarios")

            dtTemp.TableName = Me.Text
            gridGroupingControl1.DataSource = dtTemp
        Else

            ' Same line-level query, but filtered on pickup time, so only visits with a takeaway
            ' record can fall inside the range.
            dtTemp = BD.ConsultaVer("select distinct TipoEnvios.Nombre as TipoEnvio,Visitas.ID as VisitaID, ParaLlevar.Nombre,  DetalleCuenta.Hora as HoraPedido, ParaLLevar.HoraRecoger, Parallevar.Direccion, ParaLLevar.Telefono, detallecuenta.Cantidad, Productos.Nombre as Pedido, DetalleCuenta.Comentarios,  sum(Pagos.MontoBs) as Total, DetalleCuenta.Debe " + strConsultaCuentas + "from ((((((Visitas inner join DetalleCuenta on Visitas.ID=DetalleCuenta.VisitaID) left join productos on DetalleCuenta.ProductoID=Productos.ID) left join ParaLlevar on ParaLLevar.ParaLlevarID=Visitas.ParaLlevarID) left join TipoEnvios on Visitas.TipoEnvioID=TipoEnvios.TipoEnvioID) ) left join Pagos on Pagos.DetalleCuentaID = DetalleCuenta.id)  left join Cuentas on Pagos.CuentaID = Cuentas.CuentaID where (Visitas.ParaLlevarID is not null or Visitas.MesaId=" & 1 & ") " _
                                       + " and DetalleCuenta.Borrada= " + VariableGeneral.armarBolean(False) + " and ParaLlevar.HoraRecoger  between " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) + ConfigRennelor.configuration.CaracterFecha _
                                        + " group by TipoEnvios.Nombre ,Visitas.ID  , ParaLlevar.Nombre,detallecuenta.Cantidad, Productos.Nombre , DetalleCuenta.Hora  , ParaLLevar.HoraRecoger, Parallevar.Direccion, ParaLLevar.Telefono,   DetalleCuenta.Debe, DetalleCuenta.Comentarios")

            dtTemp.TableName = Me.Text
            gridGroupingControl1.DataSource = dtTemp

        End If
        
        
        ' Filtering is re-enabled on every column, since the rebind creates new column
        ' descriptors.
        For Each opt As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In gridGroupingControl1.TableDescriptor.Columns
            opt.AllowFilter = True
        Next
        CType(gridGroupingControl1.TableModel, Syncfusion.Windows.Forms.Grid.GridModel).Options.AllowSelection = Grid.GridSelectionFlags.None
        CType(gridGroupingControl1.TableModel, Syncfusion.Windows.Forms.Grid.GridModel).Options.ListBoxSelectionMode = SelectionMode.None

        gridGroupingControl1.Table.ExpandAllGroups()
        gridGroupingControl1.Table.ExpandAllRecords()

        ' Same Total and Debe summaries as in Load, found through the table name set from Me.Text
        ' above.
        Dim summaryColumnDescriptor As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor( _
             "Sum", _
             Syncfusion.Grouping.SummaryType.DoubleAggregate, _
             "Total", _
             "{Sum:##.#0}")


        ' Create summary row descriptor and add columns to it.
        Dim summaryRowDescriptor As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor( _
            "Sum", _
            "Total", _
            summaryColumnDescriptor)
        summaryRowDescriptor.Appearance.AnyCell.HorizontalAlignment = Grid.GridHorizontalAlignment.Right
        summaryRowDescriptor.Appearance.AnyCell.BackColor = Color.Cornsilk

        gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor)


        Dim summaryColumnDescriptor1 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor( _
            "sum", _
            Syncfusion.Grouping.SummaryType.DoubleAggregate, _
            "Debe", _
            "{Sum:##.#0}")

        ' Create summary row descriptor and add columns to it.
        Dim summaryRowDescriptor1 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor( _
            "Debe", _
            "Debe", _
            summaryColumnDescriptor1)
        summaryRowDescriptor1.Appearance.AnyCell.HorizontalAlignment = Grid.GridHorizontalAlignment.Right
        summaryRowDescriptor1.Appearance.AnyCell.BackColor = Color.Cornsilk

        gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor1)

        ' The child-group options are set again after each rebind, so the captions on collapsed
        ' groups show the record count and the "Sum" row.
        gridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False

        ' Show summary rows, when groups are expanded.
        gridGroupingControl1.ChildGroupOptions.ShowSummaries = True

        ' Show particular summary row in the group caption row when group is collapsed.
        gridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"

        ' Show caption text as "8 Items", in group caption row when group is collapsed.
        gridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"

        AddHandler gridGroupingControl1.TableControlQueryAllowGroupByColumn, AddressOf Me.gridGroupingControl1_TableControlQueryAllowGroupByColumn

        Me.charthelp.RealTimeUpdate = True
        Me.charthelp.ViewType = ViewType.DotLine


    End Sub

    ''' <summary>
    ''' Stops a column from being dragged into the grouping area for the unbound reason once a
    ''' column named "Producto" is already grouped, and warns the user; every other reason is left
    ''' as the grid decides.
    ''' </summary>
    Private Sub gridGroupingControl1_TableControlQueryAllowGroupByColumn(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridQueryAllowGroupByColumnEventArgs)

        If e.Reason = Grid.Grouping.GridQueryAllowDragColumnReason.Unbound Then
            If gridGroupingControl1.TableDescriptor.GroupedColumns.Contains("Producto") Then
                System.Windows.Forms.MessageBox.Show("Please remove the unbounded column after then you can group some others", "Alert")
                e.AllowGroupByColumn = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Number of columns, past the first summary column, that a covered group caption spans; Load
    ''' sets it to 2.
    ''' </summary>
    Private captionCoverCols As Integer
    ''' <summary>
    ''' Supplies covered ranges for group caption rows so caption summary values can span several
    ''' columns. Row indexes past the display elements, and every element kind other than Caption,
    ''' get no range.
    ''' </summary>
    Private Sub TableModel_QueryCoveredRange(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.GridQueryCoveredRangeEventArgs)
        Dim table As Syncfusion.Windows.Forms.Grid.Grouping.GridTable = Me.gridGroupingControl1.Table

        If e.RowIndex < table.DisplayElements.Count Then
            Dim element As Syncfusion.Grouping.Element = table.DisplayElements(e.RowIndex)
            Select Case element.Kind

                Case DisplayElementKind.Caption
                    Dim options As Syncfusion.Windows.Forms.Grid.Grouping.IGridGroupOptionsSource = TryCast(element.ParentGroup, Syncfusion.Windows.Forms.Grid.Grouping.IGridGroupOptionsSource)

                    ' Only Covering the cell if ShowCaptionSummaryCells is set.
                    ' Covering the range, starting from first summary column to last summary column.
                    If options IsNot Nothing AndAlso options.GroupOptions.ShowCaptionSummaryCells Then
                        ' Summary columns start after one indent column per group level and one
                        ' for the plus-minus button. Example: level 1 with plus-minus gives column
                        ' 2 and covers columns 2 to 4 with captionCoverCols = 2; without
                        ' plus-minus it starts at 1 and covers 1 to 3.
                        Dim firstSummaryColumn As Integer = element.GroupLevel + 1

                        If Not options.GroupOptions.ShowCaptionPlusMinus Then
                            firstSummaryColumn -= 1
                        End If

                        ' Every cell inside the span reports the same range, so the grid draws the
                        ' caption cells as one merged cell.
                        If e.ColIndex >= firstSummaryColumn AndAlso e.ColIndex <= firstSummaryColumn + Me.captionCoverCols Then
                            e.Range = Syncfusion.Windows.Forms.Grid.GridRangeInfo.Cells(e.RowIndex, firstSummaryColumn, e.RowIndex, firstSummaryColumn + Me.captionCoverCols)
                            e.Handled = True
                        End If
                    End If

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Loads the per-visit summary with delivery fees and a total that excludes one coupon account,
    ''' and adds summary rows for Total, Debe, MontoDelivery and TotalSinCupones.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        gridGroupingControl1.DataSource = Nothing

        Dim dt As DataTable = BD.ConsultaVer("distinct Cuentas.CuentaID, Cuentas.Nombre", "Pagos INNER JOIN Cuentas ON Pagos.CuentaID = Cuentas.CuentaID", "Pagos.Fecha between " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) + ConfigRennelor.configuration.CaracterFecha, " Cuentas.Nombre")
        Dim _tipoEnvios As New ControlConsumoLib.ctlTipoEnvios
        ' Looks up the account used for coupon payments from the shipping-type name passed here;
        ' its ID decides which account column is also subtracted to give TotalSinCupones.
        Dim idCuentaCupones As Integer = _tipoEnvios.devolverCuentaCupones("Pedidos Ya")
        Dim strCuentasDescuento As String = ""
        Dim strConsultaCuentas As String = ""

        For i = 0 To dt.Rows.Count - 1
            If (ConfigRennelor.configuration.gMODO_ACCESS = 1) Then
                strConsultaCuentas = strConsultaCuentas & "," & "sum(iif(Pagos.CuentaID=" & dt.Rows(i)("CuentaID") & " and DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & "  ,Pagos.MontoBs,0)) as '" & (dt.Rows(i)("nombre").ToString.Replace(" ", "_")) & "'"
            Else
                strConsultaCuentas = strConsultaCuentas & "," & "sum(case when(Pagos.CuentaID=" & dt.Rows(i)("CuentaID") & " and DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & ")  then Pagos.MontoBs else 0 end ) as '" & (dt.Rows(i)("nombre").ToString.Replace(" ", "_")) & "'"
            End If


            ' When the coupon account was paid in the range, its conditional sum is stored with a
            ' leading minus. Example: Total 150 with 20 paid by coupon gives TotalSinCupones 130.
            ' If no listed account matches, the string stays empty and TotalSinCupones equals
            ' Total.
            If idCuentaCupones = dt.Rows(i)("CuentaID") Then

                If (ConfigRennelor.configuration.gMODO_ACCESS = 1) Then
                    strCuentasDescuento = "-" & "sum(iif(Pagos.CuentaID=" & dt.Rows(i)("CuentaID") & " and DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & "  ,Pagos.MontoBs,0)) "
                Else
                    strCuentasDescuento = "-" & "sum(case when(Pagos.CuentaID=" & dt.Rows(i)("CuentaID") & " and DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & ")  then Pagos.MontoBs else 0 end ) "
                End If
            End If

        Next

        Dim dtTemp As DataTable

        If rbPedido.Checked = True Then
            ' Adds MontoDelivery to both the select and the group by, so each visit carries its
            ' own delivery fee; non-deleted lines are counted on order time here.
            dtTemp = BD.ConsultaVer("select  TipoEnvios.Nombre as TipoEnvio,Visitas.ID as VisitaID, ParaLlevar.Nombre, min(DetalleCuenta.Hora) as HoraPedido, ParaLLevar.HoraRecoger, parallevar.MontoDelivery, Parallevar.Direccion, ParaLLevar.Telefono, sum(Pagos.MontoBs) as Total,sum(Pagos.MontoBs)" + strCuentasDescuento + " as TotalSinCupones, sum(DetalleCuenta.Debe) as Debe " + strConsultaCuentas + "  from ((((((Visitas inner join DetalleCuenta on Visitas.ID=DetalleCuenta.VisitaID) left join productos on DetalleCuenta.ProductoID=Productos.ID) left join ParaLlevar on ParaLLevar.ParaLlevarID=Visitas.ParaLlevarID) left join TipoEnvios on Visitas.TipoEnvioID=TipoEnvios.TipoEnvioID)  ) left join Pagos on Pagos.DetalleCuentaID = DetalleCuenta.id)  where (Visitas.ParaLlevarID is not null or Visitas.MesaId=" & 1 & ") " _
                                        + " and DetalleCuenta.Borrada= " + VariableGeneral.armarBolean(False) + " and DetalleCuenta.Hora  between " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) + ConfigRennelor.configuration.CaracterFecha _
                                         + " Group by TipoEnvios.Nombre ,Visitas.ID , ParaLlevar.Nombre,  ParaLLevar.HoraRecoger, Parallevar.Direccion, ParaLLevar.Telefono , parallevar.MontoDelivery   ")

            dtTemp.TableName = Me.Text
            gridGroupingControl1.DataSource = dtTemp
        Else
            ' The pickup-time variant of the same per-visit query, filtered on
            ' ParaLlevar.HoraRecoger.
            dtTemp = BD.ConsultaVer("select  TipoEnvios.Nombre as TipoEnvio,Visitas.ID as VisitaID, ParaLlevar.Nombre, min(DetalleCuenta.Hora) as HoraPedido, ParaLLevar.HoraRecoger, parallevar.MontoDelivery, Parallevar.Direccion, ParaLLevar.Telefono, sum(Pagos.MontoBs) as Total,sum(Pagos.MontoBs)" + strCuentasDescuento + " as TotalSinCupones, sum(DetalleCuenta.Debe) as Debe " + strConsultaCuentas + "  from ((((((Visitas inner join DetalleCuenta on Visitas.ID=DetalleCuenta.VisitaID) left join productos on DetalleCuenta.ProductoID=Productos.ID) left join ParaLlevar on ParaLLevar.ParaLlevarID=Visitas.ParaLlevarID) left join TipoEnvios on Visitas.TipoEnvioID=TipoEnvios.TipoEnvioID)  ) left join Pagos on Pagos.DetalleCuentaID = DetalleCuenta.id)    where (Visitas.ParaLlevarID is not null or Visitas.MesaId=" & 1 & ") " _
                                        + " and DetalleCuenta.Borrada= " + VariableGeneral.armarBolean(False) + " and ParaLlevar.HoraRecoger  between " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) + ConfigRennelor.configuration.CaracterFecha _
                                              + " Group by TipoEnvios.Nombre ,Visitas.ID , ParaLlevar.Nombre,  ParaLLevar.HoraRecoger, Parallevar.Direccion, ParaLLevar.Telefono , parallevar.MontoDelivery  ")

            dtTemp.TableName = Me.Text
            gridGroupingControl1.DataSource = dtTemp
        End If

        
        For Each opt As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In gridGroupingControl1.TableDescriptor.Columns
            opt.AllowFilter = True
        Next
        CType(gridGroupingControl1.TableModel, Syncfusion.Windows.Forms.Grid.GridModel).Options.AllowSelection = Grid.GridSelectionFlags.None
        CType(gridGroupingControl1.TableModel, Syncfusion.Windows.Forms.Grid.GridModel).Options.ListBoxSelectionMode = SelectionMode.None

        gridGroupingControl1.Table.ExpandAllGroups()
        gridGroupingControl1.Table.ExpandAllRecords()


        Dim summaryColumnDescriptor As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor( _
         "Sum", _
         Syncfusion.Grouping.SummaryType.DoubleAggregate, _
         "Total", _
         "{Sum:##.#0}")


        ' Create summary row descriptor and add columns to it.
        Dim summaryRowDescriptor As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor( _
            "Sum", _
            "Total", _
            summaryColumnDescriptor)
        summaryRowDescriptor.Appearance.AnyCell.HorizontalAlignment = Grid.GridHorizontalAlignment.Right
        summaryRowDescriptor.Appearance.AnyCell.BackColor = Color.Cornsilk

        gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor)


        Dim summaryColumnDescriptor1 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor( _
            "sum", _
            Syncfusion.Grouping.SummaryType.DoubleAggregate, _
            "Debe", _
            "{Sum:##.#0}")

        ' Create summary row descriptor and add columns to it.
        Dim summaryRowDescriptor1 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor( _
            "Debe", _
            "Debe", _
            summaryColumnDescriptor1)
        summaryRowDescriptor1.Appearance.AnyCell.HorizontalAlignment = Grid.GridHorizontalAlignment.Right
        summaryRowDescriptor1.Appearance.AnyCell.BackColor = Color.Cornsilk

        gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor1)

        ' The delivery-fee summary row sums MontoDelivery over the visible records with two
        ' decimals.
        Dim summaryColumnDescriptor2 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor( _
                  "sum", _
                  Syncfusion.Grouping.SummaryType.DoubleAggregate, _
                  "MontoDelivery", _
                  "{Sum:##.#0}")


        ' Create summary row descriptor and add columns to it.
        Dim summaryRowDescriptor2 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor( _
                            "MontoDelivery", _
                            "MontoDelivery", _
                            summaryColumnDescriptor2)

        summaryRowDescriptor2.Appearance.AnyCell.HorizontalAlignment = Grid.GridHorizontalAlignment.Right
        summaryRowDescriptor2.Appearance.AnyCell.BackColor = Color.Cornsilk

        gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor2)

        ' The coupon-free total gets its own summary row, so the grand total with and without
        ' coupons can be compared.
        Dim summaryColumnDescriptor3 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor( _
                            "sum", _
                            Syncfusion.Grouping.SummaryType.DoubleAggregate, _
                            "TotalSinCupones", _
                            "{Sum:##.#0}")

        ' Create summary row descriptor and add columns to it.
        Dim summaryRowDescriptor3 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor( _
                    "TotalSinCupones", _
                    "TotalSinCupones", _
                    summaryColumnDescriptor3)
        summaryRowDescriptor3.Appearance.AnyCell.HorizontalAlignment = Grid.GridHorizontalAlignment.Right
        summaryRowDescriptor3.Appearance.AnyCell.BackColor = Color.Cornsilk

        gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor3)

        gridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False

        ' Show summary rows, when groups are expanded.
        gridGroupingControl1.ChildGroupOptions.ShowSummaries = True

        ' Show particular summary row in the group caption row when group is collapsed.
        gridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"

        ' Show caption text as "8 Items", in group caption row when group is collapsed.
        gridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"

        AddHandler gridGroupingControl1.TableControlQueryAllowGroupByColumn, AddressOf Me.gridGroupingControl1_TableControlQueryAllowGroupByColumn

        Me.charthelp.RealTimeUpdate = True
        Me.charthelp.ViewType = ViewType.DotLine


        Dim opcionales As New ArrayList
        opcionales.Add("Cantidad")
    End Sub

   
    ''' <summary>
    ''' Opens the restomenu report as a separate non-modal window; each click creates a new
    ''' instance.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRestomenu.Click
        Dim formRest As New frmReporteRestomenu
        formRest.Show()
    End Sub
    ''' <summary>
    ''' Loads the product-sales report, grouped by family, category, product, shipping channel,
    ''' month and year; it runs only in the order-time mode.
    ''' </summary>
    Private Sub Button3_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        gridGroupingControl1.DataSource = Nothing


        Dim dtTemp As DataTable
        Dim sql_consul As String
        If rbPedido.Checked = True Then
            ' Hours 8 to 15 count in turno8a16 and all other hours in turno16a01, so a line at
            ' 14:30 adds its quantity to the first and one at 02:10 to the second. Descuento is
            ' list value minus what was paid and owed: price 10, quantity 3, paid 25 and owing 0
            ' gives 5.
            sql_consul = "select 'Local' as Suc,  " _
                             + " MONTH(DetalleCuenta.Hora) as Mes,  " _
                             + " YEAR(DetalleCuenta.Hora) as Anho " _
                             + ", TipoEnvios.Nombre as CanalVentas, " _
                             + " Familias.Descripcion as Familia, TiposProductos.Descripcion as Categorias, Productos.Nombre as Producto, " _
                             + " sum(iif( DATEPART(HOUR, DetalleCuenta.Hora )  >= 8 and  DATEPART(HOUR, DetalleCuenta.Hora )  < 16, DetalleCuenta.Cantidad, 0)) as turno8a16,  " _
                             + " sum(iif( DATEPART(HOUR, DetalleCuenta.Hora )  >= 16 or DATEPART(HOUR, DetalleCuenta.Hora )  < 8, DetalleCuenta.Cantidad, 0)) as turno16a01,  " _
                             + " round(sum(DetalleCuenta.Cantidad),2) as Cantidad,  " _
                             + " avg(DetalleCuenta.PrecioUnit) as 'Precio Unit',  " _
                             + " round(sum( DetalleCuenta.Pago),1) as Pago, " _
                             + " round(sum( DetalleCuenta.Debe),1) as Debe, round(sum( DetalleCuenta.Costo),1) as Costo ,   " _
                             + " sum((DetalleCuenta.PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Pago + DetalleCuenta.Debe)) as Descuento " _
                             + " from (((( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID)  " _
                             + " inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)  " _
                             + " inner join TiposProductos on TiposProductos.TipoProductoID=Productos.TipoProductoID) " _
                             + " left join Familias on Familias.FamiliaID=TiposProductos.FamiliaID)  " _
                             + " left join TipoEnvios on TipoEnvios.TipoEnvioID=Visitas.TipoEnvioID  " _
                             + " where  DetalleCuenta.Borrada=" + VariableGeneral.armarBolean(False) + " and (DetalleCuenta.Hora  between " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) + ConfigRennelor.configuration.CaracterFecha + ")  " _
                             + " group by Familias.Descripcion,TiposProductos.Descripcion,Productos.Nombre ,  " _
                             + " MONTH(DetalleCuenta.Hora) ,  " _
                             + " YEAR(DetalleCuenta.Hora) ,TipoEnvios.Nombre  " _
                             + " order by  Familias.Descripcion, TiposProductos.Descripcion, Productos.Nombre, TipoEnvios.Nombre ,  " _
                             + " YEAR(DetalleCuenta.Hora), MONTH(DetalleCuenta.Hora)      "
            ' Runs through ConsultaVerParaReporte with the ReportesConsolidados flag, unlike the
            ' other reports, which use ConsultaVer.
            dtTemp = BD.ConsultaVerParaReporte(sql_consul, ReportesConsolidados)
            dtTemp.TableName = Me.Text
            gridGroupingControl1.DataSource = dtTemp
        Else
            ' In pickup-time mode the method stops here with the grid already cleared, so nothing
            ' is shown.
            Exit Sub
        End If


        For Each opt As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In gridGroupingControl1.TableDescriptor.Columns
            opt.AllowFilter = True
        Next
        CType(gridGroupingControl1.TableModel, Syncfusion.Windows.Forms.Grid.GridModel).Options.AllowSelection = Grid.GridSelectionFlags.None
        CType(gridGroupingControl1.TableModel, Syncfusion.Windows.Forms.Grid.GridModel).Options.ListBoxSelectionMode = SelectionMode.None

        gridGroupingControl1.Table.ExpandAllGroups()
        gridGroupingControl1.Table.ExpandAllRecords()


        ' This report sums Pago rather than Total, because its query returns a Pago column and no
        ' Total.
        Dim summaryColumnDescriptor As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor( _
             "Sum", _
             Syncfusion.Grouping.SummaryType.DoubleAggregate, _
             "Pago", _
             "{Sum:##.#0}")


        ' Create summary row descriptor and add columns to it.
        Dim summaryRowDescriptor As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor( _
            "Sum", _
            "Pago", _
            summaryColumnDescriptor)
        summaryRowDescriptor.Appearance.AnyCell.HorizontalAlignment = Grid.GridHorizontalAlignment.Right
        summaryRowDescriptor.Appearance.AnyCell.BackColor = Color.Cornsilk

        gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor)


        Dim summaryColumnDescriptor1 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor( _
            "sum", _
            Syncfusion.Grouping.SummaryType.DoubleAggregate, _
            "Debe", _
            "{Sum:##.#0}")

        ' Create summary row descriptor and add columns to it.
        Dim summaryRowDescriptor1 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor( _
            "Debe", _
            "Debe", _
            summaryColumnDescriptor1)
        summaryRowDescriptor1.Appearance.AnyCell.HorizontalAlignment = Grid.GridHorizontalAlignment.Right
        summaryRowDescriptor1.Appearance.AnyCell.BackColor = Color.Cornsilk

        gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor1)

        gridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False

        ' Show summary rows, when groups are expanded.
        gridGroupingControl1.ChildGroupOptions.ShowSummaries = True

        ' Show particular summary row in the group caption row when group is collapsed.
        gridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"

        ' Show caption text as "8 Items", in group caption row when group is collapsed.
        gridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"

        AddHandler gridGroupingControl1.TableControlQueryAllowGroupByColumn, AddressOf Me.gridGroupingControl1_TableControlQueryAllowGroupByColumn

        Me.charthelp.RealTimeUpdate = True
        Me.charthelp.ViewType = ViewType.DotLine

    End Sub

    ''' <summary>
    ''' Loads the line-level takeaway report with combo contents: in Access mode one quantity column
    ''' per combo component, otherwise one column listing the component names for each line.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        gridGroupingControl1.DataSource = Nothing
        Dim sqlConcat = ""

        ' Access mode first finds the component products used in the range and pivots each into a
        ' summed column; the other mode lets the database list names per line.
        If (ConfigRennelor.configuration.gMODO_ACCESS = 1) Then
            Dim mitabla As DataTable
            If rbPedido.Checked = True Then

                'Para Pedidos Hecho
                mitabla = BD.ConsultaVer("distinct Productos.Id, TipoProductoID, Productos.nombre", "(DetalleCuenta inner join  ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID ) inner join Productos   on Productos.ID =  ProductosCombos.ProductoID ", "DetalleCuenta.Hora between " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) + ConfigRennelor.configuration.CaracterFecha, "TipoProductoID ,  Productos.nombre")
            Else

                ' The pickup-time variant reaches the takeaway record through the visit to test
                ' ParaLlevar.HoraRecoger.
                mitabla = BD.ConsultaVer("distinct Productos.Id, TipoProductoID, Productos.nombre", "(((DetalleCuenta inner join  ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID ) inner join Productos   on Productos.ID =  ProductosCombos.ProductoID) left join Visitas on Visitas.ID=DetalleCuenta.VisitaID) left join ParaLlevar on ParaLLevar.ParaLlevarID=Visitas.ParaLlevarID ", "ParaLlevar.HoraRecoger between " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) + ConfigRennelor.configuration.CaracterFecha, "TipoProductoID ,  Productos.nombre")

            End If

            Dim i As Integer
            For i = 0 To mitabla.Rows.Count - 1
                ' Each component becomes a column summing its combo quantity on non-deleted lines.
                ' Example: component 12 "Papas Fritas" adds 'Papas_Fritas' with the
                ' ProductosCombos.Cant total for product 12.
                sqlConcat = sqlConcat & "," & "sum(iif(prod1.id=" & mitabla.Rows(i)("Id") & " and DetalleCuenta.Borrada=" & VariableGeneral.armarBolean(False) & "  ,ProductosCombos.Cant,0)) as '" & (mitabla.Rows(i)("nombre").ToString.Replace(" ", "_")) & "'"

            Next
        Else

            ' A correlated subquery joins component names per line through
            ' VariableGeneral.setconcatStr and returns them as one ProductosCombo value for each
            ' line.
            sqlConcat = ", (select " + VariableGeneral.setconcatStr("P1.Nombre") + " from ProductosCombos inner join Productos as P1 on P1.Id=ProductosCombos.ProductoID where  ProductosCombos.DetalleCuentaID=  DetalleCuenta.ID)  " + " as ProductosCombo "


        End If

        Dim dtTemp As DataTable
        If rbPedido.Checked = True Then
            ' The ProductosCombos and prod1 joins repeat a line once per component; outside Access
            ' mode none of their columns are selected, so distinct folds those repeats back into
            ' one row per line.
            dtTemp = BD.ConsultaVer("select distinct  TipoEnvios.Nombre as TipoEnvio,Visitas.ID as VisitaID, ParaLlevar.Nombre, DetalleCuenta.Hora as HoraPedido, ParaLLevar.HoraRecoger, Parallevar.Direccion, ParaLLevar.Telefono,detallecuenta.Cantidad, Productos.Nombre as Pedido, DetalleCuenta.Comentarios  " + sqlConcat + "from ((((((((Visitas inner join DetalleCuenta on Visitas.ID=DetalleCuenta.VisitaID) left join productos on DetalleCuenta.ProductoID=Productos.ID) left join ParaLlevar on ParaLLevar.ParaLlevarID=Visitas.ParaLlevarID) left join TipoEnvios on Visitas.TipoEnvioID=TipoEnvios.TipoEnvioID) ) left join Pagos on Pagos.DetalleCuentaID = DetalleCuenta.id)  left join Cuentas on Pagos.CuentaID = Cuentas.CuentaID) left join ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID) left join Productos as prod1 on prod1.ID =  ProductosCombos.ProductoID" _
                                       + " where (Visitas.ParaLlevarID is not null or Visitas.MesaId=" & 1 & ")    and DetalleCuenta.Borrada= " + VariableGeneral.armarBolean(False) + "  and DetalleCuenta.Hora  between " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) + ConfigRennelor.configuration.CaracterFecha + "  ")
            dtTemp.TableName = Me.Text
            gridGroupingControl1.DataSource = dtTemp
        Else

            ' Same combo-content query, filtered on pickup time, so only lines belonging to
            ' takeaway visits can fall inside the range.
            dtTemp = BD.ConsultaVer("select distinct TipoEnvios.Nombre as TipoEnvio,Visitas.ID as VisitaID, ParaLlevar.Nombre,  DetalleCuenta.Hora as HoraPedido, ParaLLevar.HoraRecoger, Parallevar.Direccion, ParaLLevar.Telefono, detallecuenta.Cantidad, Productos.Nombre as Pedido, DetalleCuenta.Comentarios   " + sqlConcat + "from ((((((((Visitas inner join DetalleCuenta on Visitas.ID=DetalleCuenta.VisitaID) left join productos on DetalleCuenta.ProductoID=Productos.ID) left join ParaLlevar on ParaLLevar.ParaLlevarID=Visitas.ParaLlevarID) left join TipoEnvios on Visitas.TipoEnvioID=TipoEnvios.TipoEnvioID) ) left join Pagos on Pagos.DetalleCuentaID = DetalleCuenta.id)  left join Cuentas on Pagos.CuentaID = Cuentas.CuentaID) left join ProductosCombos on ProductosCombos.DetalleCuentaID =DetalleCuenta.ID) left join Productos as prod1 on prod1.ID =  ProductosCombos.ProductoID" _
                                        + " where (Visitas.ParaLlevarID is not null or Visitas.MesaId=" & 1 & ")   and DetalleCuenta.Borrada= " + VariableGeneral.armarBolean(False) + "  and ParaLlevar.HoraRecoger  between " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) + " " + VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) + ConfigRennelor.configuration.CaracterFecha + "  ")

            dtTemp.TableName = Me.Text
            gridGroupingControl1.DataSource = dtTemp
        End If

        For Each opt As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In gridGroupingControl1.TableDescriptor.Columns
            opt.AllowFilter = True
        Next
        CType(gridGroupingControl1.TableModel, Syncfusion.Windows.Forms.Grid.GridModel).Options.AllowSelection = Grid.GridSelectionFlags.None
        CType(gridGroupingControl1.TableModel, Syncfusion.Windows.Forms.Grid.GridModel).Options.ListBoxSelectionMode = SelectionMode.None

        gridGroupingControl1.Table.ExpandAllGroups()
        gridGroupingControl1.Table.ExpandAllRecords()


        Dim summaryColumnDescriptor As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor( _
             "Sum", _
             Syncfusion.Grouping.SummaryType.DoubleAggregate, _
             "Total", _
             "{Sum:##.#0}")


        ' Create summary row descriptor and add columns to it.
        Dim summaryRowDescriptor As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor( _
            "Sum", _
            "Total", _
            summaryColumnDescriptor)
        summaryRowDescriptor.Appearance.AnyCell.HorizontalAlignment = Grid.GridHorizontalAlignment.Right
        summaryRowDescriptor.Appearance.AnyCell.BackColor = Color.Cornsilk

        gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor)


        Dim summaryColumnDescriptor1 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryColumnDescriptor( _
            "sum", _
            Syncfusion.Grouping.SummaryType.DoubleAggregate, _
            "Debe", _
            "{Sum:##.#0}")

        ' Create summary row descriptor and add columns to it.
        Dim summaryRowDescriptor1 As Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor = New Syncfusion.Windows.Forms.Grid.Grouping.GridSummaryRowDescriptor( _
            "Debe", _
            "Debe", _
            summaryColumnDescriptor1)
        summaryRowDescriptor1.Appearance.AnyCell.HorizontalAlignment = Grid.GridHorizontalAlignment.Right
        summaryRowDescriptor1.Appearance.AnyCell.BackColor = Color.Cornsilk

        gridGroupingControl1.GetTableDescriptor(Me.Text).SummaryRows.Add(summaryRowDescriptor1)

        gridGroupingControl1.ChildGroupOptions.ShowCaptionSummaryCells = False

        ' Show summary rows, when groups are expanded.
        gridGroupingControl1.ChildGroupOptions.ShowSummaries = True

        ' Show particular summary row in the group caption row when group is collapsed.
        gridGroupingControl1.ChildGroupOptions.CaptionSummaryRow = "Sum"

        ' Show caption text as "8 Items", in group caption row when group is collapsed.
        gridGroupingControl1.ChildGroupOptions.CaptionText = "{RecordCount} Items"

        AddHandler gridGroupingControl1.TableControlQueryAllowGroupByColumn, AddressOf Me.gridGroupingControl1_TableControlQueryAllowGroupByColumn

        Me.charthelp.RealTimeUpdate = True
        Me.charthelp.ViewType = ViewType.DotLine

    End Sub
End Class
