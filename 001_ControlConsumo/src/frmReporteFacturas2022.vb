' Shows invoice reports in a Syncfusion grouping grid for a chosen date range, and lets the user
' reprint, validate, export and follow up the listed invoices. Each loader (startup, reload, the
' tax-format buttons, the hourly button) follows the same steps: clear the grid, ask ctlFac for a
' DataTable, name the table after the form caption, bind it, then add a Monto summary row. Grid
' handlers find the clicked record with one shared lookup pattern, and they store it in rec1. The
' tax-format loaders also keep their table in dtFac, which the pipe-separated text export later
' writes out. The thread culture stays es-BO except during that export.
Imports Syncfusion.Grouping
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports System.Drawing
Imports System.IO
Imports System.Threading
Imports System.Globalization
Imports ControlConsumoLib
Imports ConfigRennelor
Public Class frmReporteFacturas2022
    ''' <summary>
    ''' When True, the reload and tax-format queries ask for consolidated data, and the "Suc" column
    ''' is shown; otherwise that column is hidden.
    ''' </summary>
    Public ReportesConsolidados As Boolean = False
    ''' <summary>
    ''' Passed on to the contingency, order, and debit/credit note forms this screen opens.
    ''' </summary>
    Public _PersonalID As Integer
    ''' <summary>
    ''' Hides the generate and accounting buttons at load, and is forwarded as the soloFactura2 flag
    ''' of the standard tax-format query.
    ''' </summary>
    Public _soloFactura2 As Boolean = False
    ''' <summary>
    ''' Shared invoice controller: it provides every report query, and it is repositioned with
    ''' SetFacturaID before each reprint.
    ''' </summary>
    Private ReadOnly ctlFac As New ctlFacturas
    ''' <summary>
    ''' Set only by the tax-format loaders; the text export writes this table, not whatever the grid
    ''' currently shows.
    ''' </summary>
    Dim dtFac As DataTable
    ''' <summary>
    ''' Reset to 0 on every cell click and set from the clicked record; it also feeds the form
    ''' caption.
    ''' </summary>
    Dim NroFactura As Integer = 0
    ''' <summary>
    ''' Last record chosen by a click or menu action.
    ''' </summary>
    Dim rec1 As GridRecord

#Region "Inicio"
    ''' <summary>
    ''' Runs on form load. It sets up the culture, the default range and which buttons are visible,
    ''' then binds the first report with the same query choice that reload uses.
    ''' </summary>
    Private Sub frmReporteCompraN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Para que el ToString() de las fechas salgan en formato dd/mm/yyyy
        PropiedadesGenerales.setIcon(Me.Icon)
        ' Grid currency summaries and date text use this culture, so 1234.56 in the "{Sum:c1}"
        ' summary shows as 1.234,6 with the culture's currency symbol.
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("es-BO")
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
        ' The arguments name the Facturas table, an assignment of zero to montoGiftCard, and a
        ' condition on montoGiftCard being null; this runs on every load, before any report query.
        BD.ConsultaModificar("Facturas", "montoGiftCard=0", "montoGiftCard is null")
        dtpDesdeDate.Value = Today
        ' The end of the range is the following day at 23:59:59 plus 59 milliseconds. The default
        ' range therefore covers today and tomorrow.
        dtpHastaDate.Value = Today.AddDays(1).AddHours(23).AddMinutes(59).AddSeconds(59).AddMilliseconds(59)

        ' The hourly report button appears only for this access mode or this style code.
        If configuration.gMODO_ACCESS = 1 Or configuration.gStyleBoliches1 = 110 Then
            butPorHoras.Visible = True
        End If
        If configuration.gStyleBoliches1 = 27 Or configuration.gStyleBoliches1 = 24 Or configuration.gStyleBoliches1 = 243 Then
            butExcelContables.Visible = True
        End If
        ' This runs after the style checks, so the restriction wins even when a style code had
        ' shown the accounting button.
        If _soloFactura2 Then
            butGenerar.Visible = False
            butExcelContables.Visible = False
        End If

        ' The height is set once from the form height at load; it is not recalculated when the
        ' form is resized.
        GridGroupingControl2.Height = Me.Height - 120
        ' Debit/credit note actions appear only in this billing mode, and only when the electronic
        ' configuration reports that it has them.
        If configuration.gTipoFacturacion = 2 Then
            Dim conf As New clsFactElecConfig
            If conf.devolverSiTieneNotaDebitoCredito Then
                butVernotaDebitoCredito.Visible = True
                HacerNotaDebitoCreditoToolStripMenuItem.Visible = True
            End If
        Else
            ' In other billing modes the SIAT filter is hidden, but tbNoEnSiat.Checked is still
            ' passed to devolverReporteFactura.
            rbTodas.Visible = False
            tbNoEnSiat.Visible = False

        End If

        Me.Menu = mainMenu1
        miFiltro.Checked = True
        ' Attaches the filter bar to the grid; miFiltro is checked to match it.
        _filter.WireGrid(GridGroupingControl2)

        ' Filtering is enabled both before and after binding, so that it covers the current column
        ' set and the one built from the new DataTable.
        For Each sdf As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            sdf.AllowFilter = True
        Next
        miFiltro.Checked = True
        Dim dt As DataTable
        ' This style code takes the Odonto query, which receives ReportesConsolidados. Every other
        ' style takes the standard query, which at load is given False for consolidation and the
        ' SIAT checkbox state.
        If configuration.gStyleBoliches1 = -303 Then
            dt = ctlFac.devolverReporteFacturaOdonto(dtpDesdeDate.Value, dtpHastaDate.Value, chbNombre.Checked, chbSNombre.Checked, chbAnulado.Checked, chbPagoCon.Checked, ReportesConsolidados)
        Else
            dt = ctlFac.devolverReporteFactura(dtpDesdeDate.Value, dtpHastaDate.Value, chbNombre.Checked, chbSNombre.Checked, chbAnulado.Checked, chbPagoCon.Checked, False, tbNoEnSiat.Checked)
        End If
        ' Large-format billing hides the accounting export, whatever the style code chose above.
        If configuration.gSoloFacturacionGrande Or configuration.gFormatoFacturaGrande Then
            butExcelContables.Visible = False
        End If

        For Each sdf As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            sdf.AllowFilter = True
        Next

        ' The table name must equal Me.Text, because the summary row below is added to the
        ' descriptor found by GetTableDescriptor(Me.Text).
        dt.TableName = Me.Text

        GridGroupingControl2.DataSource = dt

        ' Sums the Monto column as doubles and formats the total as currency with one decimal.
        Dim gridSummary As New GridSummaryColumnDescriptor("Monto", SummaryType.SumDoubleResult, "Monto", "{Sum:c1}")
        Dim Gridrow As New GridSummaryRowDescriptor("Monto", "Monto", gridSummary)
        Gridrow.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        Gridrow.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows().Add(Gridrow)
        ' Groups show caption summary cells without separate summary rows; a group of 12 records
        ' reads "12 Items".
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

    End Sub
#End Region

#Region "Reportes"

    ''' <summary>
    ''' The generate button only delegates to reload.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGenerar.Click
        reload()
    End Sub
    ''' <summary>
    ''' Rebuilds the main report from the current dates and checkboxes. Unlike the load path, it
    ''' passes ReportesConsolidados to both queries, and it shows or hides the "Suc" column
    ''' accordingly.
    ''' </summary>
    Public Sub reload()
        ' The text export button is hidden because this report does not fill dtFac.
        butExportarTxt.Visible = False
        ' The grid is unbound first, so the column loop below works on the previous descriptor
        ' before the new table replaces it.
        GridGroupingControl2.DataSource = Nothing

        Dim dt As DataTable
        If configuration.gStyleBoliches1 = -303 Then
            dt = ctlFac.devolverReporteFacturaOdonto(dtpDesdeDate.Value, dtpHastaDate.Value, chbNombre.Checked, chbSNombre.Checked, chbAnulado.Checked, chbPagoCon.Checked, ReportesConsolidados)
        Else
            dt = ctlFac.devolverReporteFactura(dtpDesdeDate.Value, dtpHastaDate.Value, chbNombre.Checked, chbSNombre.Checked, chbAnulado.Checked, chbPagoCon.Checked, ReportesConsolidados, tbNoEnSiat.Checked)
        End If
        For Each sdf As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            sdf.AllowFilter = True
        Next

        ' Me.Text may have changed since load, because a cell click rewrites it. Naming the table
        ' and looking up the descriptor from the same caption keeps the two in step.
        dt.TableName = Me.Text

        GridGroupingControl2.DataSource = dt

        ' "Suc" is toggled after binding, so it acts on the columns produced by the new table.
        If ReportesConsolidados Then
            GridGroupingControl2.TableDescriptor.VisibleColumns.Add("Suc")
        Else
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Suc")
        End If

        ' A summary row is added on every reload.
        Dim gridSummary As New GridSummaryColumnDescriptor("Monto", SummaryType.SumDoubleResult, "Monto", "{Sum:c1}")
        Dim Gridrow As New GridSummaryRowDescriptor("Monto", "Monto", gridSummary)
        Gridrow.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        Gridrow.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows().Add(Gridrow)
        For Each sdf As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            sdf.AllowFilter = True
        Next

        miFiltro.Checked = True
    End Sub
    ''' <summary>
    ''' Opens the accounting books report non-modally, with the same date range preset.
    ''' </summary>
    Private Sub butExcelContables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExcelContables.Click

        Dim aa As New frmReporteLibros
        aa.dtpDesdeDate.Value = dtpDesdeDate.Value
        aa.dtpHastaDate.Value = dtpHastaDate.Value
        aa.Show()
    End Sub
    ''' <summary>
    ''' Loads the tax-format invoice list into dtFac, numbers its rows, and shows it with a total of
    ''' Importe_Total_Venta.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFactImpuestos.Click
        butExportarTxt.Visible = False
        GridGroupingControl2.DataSource = Nothing
        Dim soloFactura2 As Boolean = False
        ' The local flag copies _soloFactura2, so the restricted form asks for the restricted set.
        If _soloFactura2 Then soloFactura2 = True
        dtFac = ctlFac.devolverReporteFacturaFormatoImpuestos2022(dtpDesdeDate.Value, dtpHastaDate.Value, chbNombre.Checked, chbSNombre.Checked, chbAnulado.Checked, soloFactura2, ReportesConsolidados)
        ' Num is rewritten in the order the table was returned: three rows become 1, 2 and 3,
        ' whatever numbering the query produced.
        For i = 0 To dtFac.Rows.Count - 1
            dtFac.Rows(i).Item("Num") = i + 1
        Next
        For Each sdf As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            sdf.AllowFilter = True
        Next

        ' The descriptor lookup below depends on this name matching Me.Text.
        dtFac.TableName = Me.Text

        GridGroupingControl2.DataSource = dtFac

        'Los totalizadores
        Dim gridSummary As New GridSummaryColumnDescriptor("Monto", SummaryType.SumDoubleResult, "Importe_Total_Venta", "{Sum:c1}")
        ' The summary row is still named "Monto", but it sums Importe_Total_Venta.
        Dim Gridrow As New GridSummaryRowDescriptor("Monto", "Importe_Total_Venta", gridSummary)
        Gridrow.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        Gridrow.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows().Add(Gridrow)
        'Los totalizadores


        For Each sdf As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            sdf.AllowFilter = True
        Next
        ' "Suc" is toggled after binding, as in reload.
        If ReportesConsolidados Then
            GridGroupingControl2.TableDescriptor.VisibleColumns.Add("Suc")
        Else
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Suc")
        End If

    End Sub
    ''' <summary>
    ''' A right-click on the tax-format button loads the same report with the soloFactura2 argument
    ''' forced to True. This happens only when devolverFacturaBucle is positive.
    ''' </summary>
    Private Sub butImprimirCuenta_MouseDown(sender As Object, e As MouseEventArgs) Handles butFactImpuestos.MouseDown
        If e.Button = MouseButtons.Right Then
            Dim rsp As New ctlConfiguraciones
            ' A zero or negative value leaves the grid untouched.
            If rsp.devolverFacturaBucle > 0 Then

            Else
                Exit Sub
            End If
            GridGroupingControl2.DataSource = Nothing
            ' Unlike the left-click path, this does not hide the export button and does not toggle
            ' the "Suc" column.
            dtFac = ctlFac.devolverReporteFacturaFormatoImpuestos2022(dtpDesdeDate.Value, dtpHastaDate.Value, chbNombre.Checked, chbSNombre.Checked, chbAnulado.Checked, True, ReportesConsolidados)
            ' Renumbers Num from 1 in table order, as in the left-click path.
            For i = 0 To dtFac.Rows.Count - 1
                dtFac.Rows(i).Item("Num") = i + 1
            Next
            For Each sdf As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
                sdf.AllowFilter = True
            Next

            dtFac.TableName = Me.Text

            GridGroupingControl2.DataSource = dtFac

            'Los totalizadores
            Dim gridSummary As New GridSummaryColumnDescriptor("Monto", SummaryType.SumDoubleResult, "Importe_Total_Venta", "{Sum:c1}")
            Dim Gridrow As New GridSummaryRowDescriptor("Monto", "Importe_Total_Venta", gridSummary)
            Gridrow.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
            Gridrow.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk
            Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows().Add(Gridrow)
            'Los totalizadores


            For Each sdf As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
                sdf.AllowFilter = True
            Next
        End If
    End Sub
    ''' <summary>
    ''' Writes dtable to fileName as pipe-separated text with no header row, and returns False after
    ''' showing the error if anything throws. Rows keep the table's own order; grid sorting and
    ''' filtering have no effect.
    ''' </summary>
    Public Function ExportToCSV(dtable As System.Data.DataTable, fileName As String) As Boolean
        ExportToCSV = True
        Try
            'Below code is to Convert a DataTable to CSV
            Dim sb As New System.Text.StringBuilder()
            ' Every field is followed by "|", so a row ends with a separator before the newline,
            ' unless its last column is Codigo_Control.
            Dim separatorStr As String = "|"
            Dim groupStr As String = """"
            Dim rowSeparatorStr As String = System.Environment.NewLine
            For Each dr As DataRow In dtable.Rows
                For Each dc As DataColumn In dtable.Columns
                    ' Dates are written as two-digit day, two-digit month, then year. Day 5 and
                    ' month 3 give "05/03/" followed by the year; the fields are read late-bound.
                    If dc.ColumnName = "Fecha_Factura" Then
                        Dim zz As String = Convert.ToInt32(dr.Item(dc).day).ToString("00") & "/" & Convert.ToInt32(dr.Item(dc).month).ToString("00") & "/" & dr.Item(dc).year
                        sb.Append(wrapValue(zz, groupStr, separatorStr) & separatorStr)
                    ElseIf dc.ColumnName = "Importe_Total_Venta" Or dc.ColumnName = "Importe_Ice" Or dc.ColumnName = "Importe_Excento" Or dc.ColumnName = "Ventas_Gravadas" Or dc.ColumnName = "Subtotal" Or dc.ColumnName = "Debito_Fiscal" Or dc.ColumnName = "Importe_Base" Or dc.ColumnName = "Descuentos" Then
                        Dim uu As Double = dr.Item(dc)
                        Dim ccd As String = uu.ToString("######0.#0")
                        sb.Append(wrapValue(ccd, groupStr, separatorStr) & separatorStr)
                    ElseIf dc.ColumnName = "Codigo_Control" Then
                        sb.Append(dr.Item(dc).ToString)
                    Else
                        sb.Append(wrapValue(dr.Item(dc).ToString, groupStr, separatorStr) & separatorStr)
                    End If

                Next
                sb.Append(rowSeparatorStr)
            Next
            'End of Convert a DataTable to CSV


            'below code is to Write CSV File
            Using swOut As New System.IO.StreamWriter(fileName)
                swOut.Write(sb.ToString())
            End Using
            'end of Write CSV File
        Catch ex As Exception
            ' The message box shows the stack trace; the False result tells the caller that the
            ' file may be incomplete or missing.
            MsgBox(ex.Message + vbCrLf + ex.StackTrace)
            ExportToCSV = False
        End Try
    End Function

    ''' <summary>
    ''' Quotes a field only when it contains the separator, doubling any quote characters first.
    ''' With "|" and a double quote, a|b becomes "a|b" and x"|y becomes "x""|y"; a value without "|"
    ''' is returned unchanged, even if it contains quotes.
    ''' </summary>
    Public Function wrapValue(ByVal value As String, ByVal group As String, ByVal separator As String) As String
        If value.Contains(separator) Then
            If value.Contains(group) Then
                value = value.Replace(group, group & group)
            End If
            value = group & value & group
        End If

        Return value
    End Function
    Private Sub butExportarTxt_Click(sender As Object, e As EventArgs) Handles butExportarTxt.Click
        ' en-US with empty group separators is used so that numbers written during the export use
        ' "." and have no thousands grouping.
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ""
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ""

        SaveFileDialog1.Filter = "Texto|*.txt"
        SaveFileDialog1.ShowDialog()
        ' The export runs only when the dialog holds a file name, and it always writes dtFac.
        If SaveFileDialog1.FileName.ToString.Length > 0 Then
            ExportToCSV(dtFac, SaveFileDialog1.FileName)
            MsgBox("Listo")
        End If
        ' Puts back the same es-BO settings that the load handler applied, so that the grid and
        ' the summaries return to comma decimals.
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("es-BO")
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
    End Sub
    ''' <summary>
    ''' On double-click, depending on billing mode, this either offers to reprint the invoice or
    ''' opens the QR consultation page for an invoice that has no code record.
    ''' </summary>
    Private Sub GridGroupingControl2_TableControlCellDoubleClick(sender As Object, e As GridTableControlCellClickEventArgs) Handles GridGroupingControl2.TableControlCellDoubleClick
        Try
            Dim currentElement As Element = GridGroupingControl2.Table.GetInnerMostCurrentElement()
            'You must use InnerMostCurrentElement to obtain the most nested nested child table.

            If (currentElement IsNot Nothing) Then

                ' A null here makes the next line throw; the outer Catch reports it.
                Dim table As GridTable = CType(IIf(TypeOf (currentElement.ParentTable) Is GridTable, currentElement.ParentTable, Nothing), GridTable)
                'You need a table so that you can apply the related setting.
                Dim tblControl As GridTableControl = GridGroupingControl2.GetTableControl(table.TableDescriptor.Name)
                'GetTableControl gets you the related table control by passing table name
                Dim currentCell = tblControl.CurrentCell
                Dim cellStyleInfo As GridTableCellStyleInfo = table.GetTableCellStyle(currentCell.RowIndex, currentCell.ColIndex)
                'See section "Get the current Table Cell" on how GetTableCellStyle works.
                Dim rec As GridRecord = CType(IIf(TypeOf (currentElement) Is GridRecord, currentElement, Nothing), GridRecord) 'Here we pass the currentElement into a "Record" object:
                ' A click can land on a record row instead of the record itself; in that case its
                ' parent record is used.
                If rec Is Nothing AndAlso TypeOf (currentElement) Is GridRecordRow Then
                    rec = CType(IIf(TypeOf (currentElement.ParentRecord) Is GridRecord, currentElement.ParentRecord, Nothing), GridRecord)
                End If
                If (rec IsNot Nothing) Then
                    'Ok! Here we finally got a pointer to the CurrentCell and its related Record.


                    If configuration.gStyleBoliches1 = 172 Then
                        If configuration.gTipoFacturacion = 1 Then
                            Exit Sub
                        End If
                    End If


                    ' First billing mode: ask first, then load the invoice and its authorization
                    ' codes. Printing happens only outside large-format billing.
                    If configuration.gTipoFacturacion = 1 Then
                        Dim uu As MsgBoxResult = MsgBox("Desea reimprimir la factura?", MsgBoxStyle.YesNo, " Reimprimir ")
                        If uu = MsgBoxResult.Yes Then
                            ctlFac.SetFacturaID(rec.GetValue("FacturaID"))
                            ' A FacturaID that resolves to 0 stops here, before any lookup.
                            If ctlFac.GetFacturaID = 0 Then Exit Sub
                            ctlFac.LlenarClase()
                            Dim ctlCod As New ctlCodigosFacturas
                            ctlCod.SetCodigoID(ctlFac.GetCodigoID)
                            Dim cod As clsCodigosFacturas = ctlCod.LlenarClase
                            If configuration.gSoloFacturacionGrande Or configuration.gFormatoFacturaGrande Then
                            Else
                                Dim ctlImp As New ctlImpresoras
                                ImprimiendoComandas.printFacturaNewFormat(rec.GetValue("NroFactura"), cod._NIT, rec.GetValue("Nombre"), rec.GetValue("NIT"), cod._autorizacion, 0, NZ(rec.GetValue("VisitaID"), 0), ctlFac.getAgruparPagoID, "Bs.", rec.GetValue("Monto"), 0, rec.GetValue("Codigo_Control"), cod._FechaHasta, rec.GetValue("FechaEmision"), True, ctlImp.DevolverImprimirFacturaFisico)

                            End If
                        End If

                    Else
                        Dim ctlCod As ctlCodigosFacturas
                        Dim cod As clsCodigosFacturas
                        ' A failure to set the ID is swallowed, so LlenarClase runs on whatever
                        ' invoice ctlFac held before.
                        Try
                            ctlFac.SetFacturaID(rec.GetValue("FacturaID"))
                        Catch ex As Exception

                        End Try
                        ctlFac.LlenarClase()
                        ctlCod = New ctlCodigosFacturas
                        ctlCod.SetCodigoID(ctlFac.GetCodigoID)
                        cod = ctlCod.LlenarClase
                        ' An invoice with a code record is reprinted in small format; one without
                        ' it is treated as electronic and opened by QR.
                        If ctlCod.GetCodigoID > 0 Then
                            If configuration.gSoloFacturacionGrande Or configuration.gFormatoFacturaGrande Then

                            Else
                                Dim uu As MsgBoxResult = MsgBox("Desea reimprimir la factura?", MsgBoxStyle.YesNo, " Reimprimir ")
                                If uu = MsgBoxResult.Yes Then
                                    Dim ctlImp As New ctlImpresoras
                                    ImprimiendoComandas.printFacturaNewFormat(rec.GetValue("NroFactura"), cod._NIT, rec.GetValue("Nombre"), rec.GetValue("NIT"), cod._autorizacion, 0, NZ(rec.GetValue("VisitaID"), 0), ctlFac.getAgruparPagoID, "Bs.", rec.GetValue("Monto"), 0, rec.GetValue("Codigo_Control"), cod._FechaHasta, rec.GetValue("FechaEmision"), True, ctlImp.DevolverImprimirFacturaFisico)

                                End If
                            End If
                        Else
                            Dim CodigoAmbiente As Integer = 0
                            ' Reads the environment code and the NIT for the active configuration;
                            ' if no row is found, Rows(0) throws and the outer Catch shows the
                            ' message.
                            Dim dataTable As DataTable = BD.ConsultaVer("CodigoAmbiente,Nit", "FactElectConfiguracion", "ConfiguracionID=" & VariableGeneral.gConfiguracionID)
                            CodigoAmbiente = dataTable.Rows(0).Item(0)
                            Dim Nit As String = dataTable.Rows(0).Item(1)
                            Dim qr As String = ""
                            Dim tipoQr As String = "1"
                            ' The QR type is "1", or "2" under large-format billing.
                            If configuration.gFormatoFacturaGrande Then
                                tipoQr = "2"
                            End If
                            Dim CodigoControl As String = rec.GetValue("Codigo_Control")
                            ' A Codigo_Control of "0" is replaced by the Codigo stored for the
                            ' same emission date and invoice number.
                            If CodigoControl = "0" Then
                                Dim dataTable3 As DataTable = BD.ConsultaVer("Codigo", "Facturas", "FechaEmision=" & ArmarFecha(CDate(rec.GetValue("Fecha_Factura"))) & " and NroFactura= " & CInt(NZ(rec.GetValue("NroFactura"), 0)))
                                CodigoControl = dataTable3.Rows(0).Item(0)

                            End If
                            ' Environment code 1 selects one host; any other value selects the
                            ' second host. Both take the same query string of nit, cuf, numero and
                            ' t.
                            If CodigoAmbiente = 1 Then
                                qr = "https://siat.impuestos.gob.bo/consulta/QR?nit=" & Nit & "&cuf=" & CodigoControl & "&numero=" & rec.GetValue("NroFactura") & "&t=" & tipoQr
                            Else
                                qr = "https://pilotosiat.impuestos.gob.bo/consulta/QR?nit=" & Nit & "&cuf=" & CodigoControl & "&numero=" & rec.GetValue("NroFactura") & "&t=" & tipoQr
                            End If
                            ' Opens the built address with the system's default handler.
                            Process.Start(qr)
                        End If


                    End If


                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Shows invoice totals by hour for the range. No summary row is added, and dtFac is left
    ''' unchanged.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPorHoras.Click
        butExportarTxt.Visible = False
        GridGroupingControl2.DataSource = Nothing
        Dim dt As DataTable
        dt = ctlFac.devolverReporteFacturaPorHoras(dtpDesdeDate.Value, dtpHastaDate.Value)

        For Each sdf As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            sdf.AllowFilter = True
        Next

        dt.TableName = Me.Text

        GridGroupingControl2.DataSource = dt
        For Each sdf As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            sdf.AllowFilter = True
        Next

    End Sub
    ''' <summary>
    ''' Same flow as the standard tax-format button, but it queries
    ''' devolverReporteFacturaFormatoImpuestos2022fsv and does not toggle "Suc".
    ''' </summary>
    Private Sub formatoViejo()
        butExportarTxt.Visible = False
        GridGroupingControl2.DataSource = Nothing
        Dim soloFactura2 As Boolean = False
        If _soloFactura2 Then soloFactura2 = True
        dtFac = ctlFac.devolverReporteFacturaFormatoImpuestos2022fsv(dtpDesdeDate.Value, dtpHastaDate.Value, chbNombre.Checked, chbSNombre.Checked, chbAnulado.Checked, soloFactura2, ReportesConsolidados)
        ' Num is renumbered from 1 in table order.
        For i = 0 To dtFac.Rows.Count - 1
            dtFac.Rows(i).Item("Num") = i + 1
        Next
        For Each sdf As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            sdf.AllowFilter = True
        Next

        dtFac.TableName = Me.Text

        GridGroupingControl2.DataSource = dtFac

        'Los totalizadores
        Dim gridSummary As New GridSummaryColumnDescriptor("Monto", SummaryType.SumDoubleResult, "Importe_Total_Venta", "{Sum:c1}")
        Dim Gridrow As New GridSummaryRowDescriptor("Monto", "Importe_Total_Venta", gridSummary)
        Gridrow.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        Gridrow.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk
        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows().Add(Gridrow)
        'Los totalizadores


        For Each sdf As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            sdf.AllowFilter = True
        Next

    End Sub
#End Region

#Region "acciones"
    ''' <summary>
    ''' A single click remembers the clicked record and its NroFactura, and puts the number in the
    ''' form caption.
    ''' </summary>
    Private Sub GridGroupingControl2_TableControlCellClick(sender As Object, e As GridTableControlCellClickEventArgs) Handles GridGroupingControl2.TableControlCellClick
        Try
            ' Reset first, so that a click that resolves no record leaves 0.
            NroFactura = 0
            Dim currentElement As Element = GridGroupingControl2.Table.GetInnerMostCurrentElement()
            'You must use InnerMostCurrentElement to obtain the most nested nested child table.

            If (currentElement IsNot Nothing) Then

                Dim table As GridTable = CType(IIf(TypeOf (currentElement.ParentTable) Is GridTable, currentElement.ParentTable, Nothing), GridTable)
                'You need a table so that you can apply the related setting.
                Dim tblControl As GridTableControl = GridGroupingControl2.GetTableControl(table.TableDescriptor.Name)
                'GetTableControl gets you the related table control by passing table name
                Dim currentCell = tblControl.CurrentCell
                Dim cellStyleInfo As GridTableCellStyleInfo = table.GetTableCellStyle(currentCell.RowIndex, currentCell.ColIndex)
                'See section "Get the current Table Cell" on how GetTableCellStyle works.
                Dim rec As GridRecord = CType(IIf(TypeOf (currentElement) Is GridRecord, currentElement, Nothing), GridRecord) 'Here we pass the currentElement into a "Record" object:
                If rec Is Nothing AndAlso TypeOf (currentElement) Is GridRecordRow Then
                    rec = CType(IIf(TypeOf (currentElement.ParentRecord) Is GridRecord, currentElement.ParentRecord, Nothing), GridRecord)
                End If
                If (rec IsNot Nothing) Then
                    rec1 = rec
                    NroFactura = rec.GetValue("NroFactura")
                    ' Changing the caption also changes the table name and descriptor key used by
                    ' the next load, since both read Me.Text.
                    Me.Text = "Reportes Facturas " & NroFactura


                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Yes: validates each filtered invoice in the grid online and saves the returned state. No:
    ''' checks the date range through the contingency checker. Either way the report is reloaded,
    ''' unless no CUFD was obtained.
    ''' </summary>
    Private Sub butCheck_Click(sender As Object, e As EventArgs) Handles butCheck.Click
        Dim ww As MsgBoxResult = MsgBox("YES. Solo las visualizadas en este informe" & vbCrLf & "NO. Desea revisar el rango de fecha", MsgBoxStyle.YesNo, " Check ")
        If ww = MsgBoxResult.Yes Then
            Dim cnfg As New clsFactElecConfig
            cnfg.devolverDatosSiTokenActivo1()
            Dim c As New clsFactElecObtencionCodigos(cnfg.CodigoAmbiente)
            Dim cuis As String = ""
            Dim cufd As String = ""
            Dim control As String = ""
            ' cuis and cufd start empty, so both codes are always requested here.
            If cuis.Length = 0 Then
                c.ObtenerCUIS(cuis, cnfg.CodigoPuntoVenta)
            End If
            If cufd.Length = 0 Then
                c.ObtenerCUFD(cufd, control, Now)
            End If
            ' Without a current CUFD nothing is validated, and reload is skipped.
            If cufd.Length = 0 Then
                MsgBox("No se pudo obtener CUFD vigente")
                Exit Sub
            End If
            ' This local ctlFac shadows the form's field, so states are written through a separate
            ' controller.
            Dim ctlFac As New ctlFacturas
            ' FilteredRecords limits the check to the records that pass the grid's current filter.
            Dim nroFacturas As Integer = GridGroupingControl2.Table.FilteredRecords.Count
            If nroFacturas > 0 Then
                Dim recordList As RecordsInTableCollectionEnumerator = GridGroupingControl2.Table.FilteredRecords.GetEnumerator()
                While recordList.MoveNext
                    Dim Record As Record = recordList.Current
                    Dim uu As String = Record.GetValue("Codigo_Control").ToString
                    Dim ll As Integer = CInt(Record.GetValue("DocumentoSector").ToString)

                    Dim cmpr As New clsFactElecSectorCompraVenta(cnfg.CodigoAmbiente, ll, cnfg.CodigoModalidad)
                    Dim CuisID As Integer = 1
                    Dim msgAfter As String = ""

                    Dim Estado As Integer = 0
                    Dim tipoFactura As Integer = 1
                    ' The document sector picks the invoice type: sector 8 gives 2, sector 24
                    ' gives 3, and any other sector gives 1.
                    If ll = 8 Then
                        tipoFactura = 2
                    ElseIf ll = 24 Then
                        tipoFactura = 3
                    End If
                    ' Only invoices whose validation returns True get the Estado value it filled
                    ' in; failures leave their state unchanged.
                    If cmpr.ValidacionFactura1(CuisID, cufd, cuis, tipoFactura, ll, uu, Estado, msgAfter) Then
                        Dim zz As String = Record.GetValue("FacturaID").ToString
                        ctlFac.SetFacturaID(zz)
                        ctlFac.setEstado(Estado)
                    End If
                End While

            End If
        Else
            Dim cnt As New clsFactElecContingencias
            cnt.VerificarFacturas(dtpDesdeDate.Value, dtpHastaDate.Value)
        End If
        reload()
        MsgBox("Done")
    End Sub
    ''' <summary>
    ''' Closes the contingency linked to the selected record through
    ''' frmEntFactElectConfiguracion.EventoFueraLinea, and reports the outcome.
    ''' </summary>
    Private Sub butTerminar_Click(sender As Object, e As EventArgs) Handles butAsociar.Click
        Try
            Dim currentElement As Element = GridGroupingControl2.Table.GetInnerMostCurrentElement()
            'You must use InnerMostCurrentElement to obtain the most nested nested child table.

            If (currentElement IsNot Nothing) Then

                Dim table As GridTable = CType(IIf(TypeOf (currentElement.ParentTable) Is GridTable, currentElement.ParentTable, Nothing), GridTable)
                'You need a table so that you can apply the related setting.
                Dim tblControl As GridTableControl = GridGroupingControl2.GetTableControl(table.TableDescriptor.Name)
                'GetTableControl gets you the related table control by passing table name
                Dim currentCell = tblControl.CurrentCell
                Dim cellStyleInfo As GridTableCellStyleInfo = table.GetTableCellStyle(currentCell.RowIndex, currentCell.ColIndex)
                'See section "Get the current Table Cell" on how GetTableCellStyle works.
                Dim rec As GridRecord = CType(IIf(TypeOf (currentElement) Is GridRecord, currentElement, Nothing), GridRecord) 'Here we pass the currentElement into a "Record" object:
                If rec Is Nothing AndAlso TypeOf (currentElement) Is GridRecordRow Then
                    rec = CType(IIf(TypeOf (currentElement.ParentRecord) Is GridRecord, currentElement.ParentRecord, Nothing), GridRecord)
                End If
                If (rec IsNot Nothing) Then
                    rec1 = rec
                    ' A record with no ContingenciaID, or with 0, only shows a message.
                    Dim uu As Integer = NZ(rec.GetValue("ContingenciaID"), 0)
                    If uu > 0 Then
                        Dim codigoError As String = ""
                        Dim resultado As Boolean = True
                        Dim termino As New frmEntFactElectConfiguracion
                        termino._PersonalID = _PersonalID
                        If termino.EventoFueraLinea(codigoError, _PersonalID, uu) Then

                        Else
                            resultado = False
                        End If
                        ' A True return still counts as failure when codigoError is non-empty.
                        If resultado Then
                            If codigoError.Length > 0 Then
                                MsgBox("No se pudo terminar la Contingencias. " & vbCrLf & vbCrLf & codigoError)
                            Else
                                ' Only this style code writes the completion to the log.
                                If configuration.gStyleBoliches1 = 186 Then
                                    Dim logg As New clsLogg
                                    logg.Insertar("Factura Electronica", "Se termino la contingencia nro: " & uu.ToString, _PersonalID)
                                End If
                                MsgBox("Contingencia Concluida")
                            End If
                        Else
                            ' On failure with an empty codigoError, no message is shown.
                            If codigoError.Length > 0 Then
                                If codigoError = "Validacion Pendiente" Then
                                    MsgBox((codigoError))
                                Else
                                    MsgBox("No se pudo terminar la Contingencias. " & vbCrLf & vbCrLf & codigoError)
                                End If
                            End If
                        End If
                    Else
                        MsgBox("No tiene Contingencia")
                    End If


                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Cancelling every edit start keeps the grid read-only.
    ''' </summary>
    Private Sub GridGroupingControl2_TableControlCurrentCellStartEditing(sender As Object, e As GridTableControlCancelEventArgs) Handles GridGroupingControl2.TableControlCurrentCellStartEditing
        e.Inner.Cancel = True
    End Sub
    ''' <summary>
    ''' Reprints every record in the grid, using each record's billing mode and format, after the
    ''' user confirms. Each invoice is followed by a 5-second pause.
    ''' </summary>
    Private Sub ReimprimirPeriodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReimprimirPeriodoToolStripMenuItem.Click
        Dim ww As MsgBoxResult = MsgBox("Desea reimprimir todo el periodo seleccionado?", MsgBoxStyle.YesNo, " Reimprimir ")
        If ww = MsgBoxResult.Yes Then

        Else
            Exit Sub
        End If
        Dim ctlImp As New ctlImpresoras
        Dim impresora As String = ctlImp.DevolverImprimirFacturaFisico
        Dim ImprimirDosCopias As Boolean = False
        ' The FacturaPDF printer is offered only outside large-format billing.
        If configuration.gSoloFacturacionGrande Or configuration.gFormatoFacturaGrande Then
        Else
            ww = MsgBox("Desea reimprimir todo en la impresora 'FacturaPDF'?", MsgBoxStyle.YesNo, " Reimprimir ")
            If ww = MsgBoxResult.Yes Then
                impresora = "FacturaPDF"
            End If
        End If


        ' Records covers all grouped records, not only the filtered ones that butCheck uses.
        Dim recordList As RecordsInTableCollectionEnumerator = GridGroupingControl2.Table.Records.GetEnumerator()

        While recordList.MoveNext
            Dim Record As Record = recordList.Current
            If configuration.gTipoFacturacion = 1 Then
                ctlFac.SetFacturaID(Record.GetValue("FacturaID"))
                ' A missing FacturaID stops the whole run, so later records are not printed.
                If ctlFac.GetFacturaID = 0 Then
                    MsgBox("no tiene facturaID")
                    Exit Sub
                End If
                ctlFac.LlenarClase()
                Dim ctlCod As New ctlCodigosFacturas
                ctlCod.SetCodigoID(ctlFac.GetCodigoID)
                Dim cod As clsCodigosFacturas = ctlCod.LlenarClase
                If configuration.gSoloFacturacionGrande Or configuration.gFormatoFacturaGrande Then
                Else
                    ImprimiendoComandas.printFacturaNewFormat(Record.GetValue("NroFactura"), cod._NIT, Record.GetValue("Nombre"), Record.GetValue("NIT"), cod._autorizacion, 0, NZ(Record.GetValue("VisitaID"), 0), ctlFac.getAgruparPagoID, "Bs.", Record.GetValue("Monto"), 0, Record.GetValue("Codigo_Control"), cod._FechaHasta, Record.GetValue("FechaEmision"), True, impresora, , , , ImprimirDosCopias)
                End If
            Else
                Dim DocumentoSector As Integer
                Dim ctlCod As ctlCodigosFacturas
                Dim cod As clsCodigosFacturas
                ' A failed SetFacturaID is swallowed, as in the double-click path.
                Try
                    ctlFac.SetFacturaID(Record.GetValue("FacturaID"))
                Catch ex As Exception

                End Try
                ctlFac.LlenarClase()
                DocumentoSector = ctlFac.getDocumentoSector
                ctlCod = New ctlCodigosFacturas
                ctlCod.SetCodigoID(ctlFac.GetCodigoID)
                cod = ctlCod.LlenarClase
                ' A code record means a reprint with authorization data; without one, the invoice
                ' goes through the electronic printers.
                If ctlCod.GetCodigoID > 0 Then
                    If configuration.gSoloFacturacionGrande Or configuration.gFormatoFacturaGrande Then
                        Dim clfg As New clsFacturaGrande
                        Dim txtPOS As String = ""
                        clfg.imprimirFSV(NZ(Record.GetValue("VisitaID"), 0), NZ(Record.GetValue("AgruparPagoID"), 0), Record.GetValue("NroFactura"), cod._NIT, Record.GetValue("Nombre"), Record.GetValue("NIT"), cod._autorizacion, Record.GetValue("Monto"), Record.GetValue("Codigo_Control"), cod._FechaHasta, Record.GetValue("FechaEmision"), txtPOS, VariableGeneral.gConfiguracionID)

                    Else
                        ImprimiendoComandas.printFacturaNewFormat(Record.GetValue("NroFactura"), cod._NIT, Record.GetValue("Nombre"), Record.GetValue("NIT"), cod._autorizacion, 0, NZ(Record.GetValue("VisitaID"), 0), ctlFac.getAgruparPagoID, "Bs.", Record.GetValue("Monto"), 0, Record.GetValue("Codigo_Control"), cod._FechaHasta, Record.GetValue("FechaEmision"), True, impresora, , , , ImprimirDosCopias, , , , , , , , DocumentoSector)
                    End If
                Else
                    Dim Empresa As String = ""
                    Dim conf As New clsFactElecConfig
                    ' The company NIT is filled only when the active-token configuration loads;
                    ' otherwise Empresa stays empty.
                    If conf.devolverDatosSiTokenActivo1 Then
                        Empresa = conf.NIT
                    End If
                    If configuration.gSoloFacturacionGrande Or configuration.gFormatoFacturaGrande Then
                        Dim clfg As New clsFacturaGrande
                        Dim CodigoQR As String = ""
                        Dim importefactura As Double = 0
                        Dim direccion As String = ""
                        ' The client's address is looked up only for invoices tied to a visit; the
                        ' other outputs are discarded.
                        If NZ(Record.GetValue("VisitaID"), 0) > 0 Then
                            Dim ctlCli As New ctlClientes
                            Dim FacturaLey As String = ""
                            Dim FacturaNit As String = ""
                            Dim FacturaNombre As String = ""
                            Dim Autorizacion As String = ""
                            Dim FacturaDocumentoSector As String = ""
                            Dim Sucursal As Integer = 0
                            ctlCli.ObtenerDatosClientesFactura(Now, "", FacturaNit, direccion, NZ(Record.GetValue("VisitaID"), 0), FacturaLey, Autorizacion, Sucursal)
                        End If

                        Dim textoLey As String = ""
                        Dim ctleLey As New ctlFactElectLeyes
                        ctleLey.DevolverLey(Record.GetValue("leyID"), textoLey)
                        ' CodigoQR is passed empty and importefactura as 0.
                        clfg.imprimirElectronica(NZ(Record.GetValue("VisitaID"), 0), NZ(Record.GetValue("AgruparPagoID"), 0), Record.GetValue("NroFactura"), Empresa, Record.GetValue("Nombre"), Record.GetValue("NIT"), "", Record.GetValue("Monto"), Record.GetValue("Codigo_Control"), Record.GetValue("FechaEmision"), CodigoQR, importefactura, direccion, textoLey, False, DocumentoSector)

                    Else
                        ImprimiendoComandas.printFacturaNewFormat(Record.GetValue("NroFactura"), Empresa, Record.GetValue("Nombre"), Record.GetValue("NIT"), "", 0, NZ(Record.GetValue("VisitaID"), 0), ctlFac.getAgruparPagoID, "Bs.", Record.GetValue("Monto"), 0, Record.GetValue("Codigo_Control"), cod._FechaHasta, Record.GetValue("FechaEmision"), True, impresora, , , , ImprimirDosCopias, , , , , , conf.CodigoPuntoVenta, , DocumentoSector)
                    End If
                End If
            End If

            ' The pause blocks the UI thread; 20 records keep the form frozen for 100 seconds.
            Threading.Thread.Sleep(5000)
        End While
        MsgBox("Listo")
    End Sub
    ''' <summary>
    ''' Header and caption cells become static text. The money columns among them, including group
    ''' caption sums, use two decimals, so 1234.5 shows as 1234.50; record cells are not touched
    ''' here.
    ''' </summary>
    Private Sub gridGroupingControl2_QueryCellStyleInfo(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo

        If e.TableCellIdentity.TableCellType = GridTableCellType.HeaderCell OrElse e.TableCellIdentity.TableCellType = GridTableCellType.CaptionCell Then
            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Monto" Or e.TableCellIdentity.Column.MappingName = "Importe_Total_Venta" Or e.TableCellIdentity.Column.MappingName = "Importe_Ice" Or e.TableCellIdentity.Column.MappingName = "Subtotal" Or e.TableCellIdentity.Column.MappingName = "Debito_Fiscal" Or e.TableCellIdentity.Column.MappingName = "Descuentos" Or e.TableCellIdentity.Column.MappingName = "GIFTCARD" Or e.TableCellIdentity.Column.MappingName = "Importe_Base" Then
                e.Style.Format = "#0.00"
            End If

        End If
    End Sub
    ''' <summary>
    ''' Opens the order behind the selected invoice in a modal form, when it has a VisitaID.
    ''' </summary>
    Private Sub VerCuentaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerCuentaToolStripMenuItem.Click
        Try
            Dim currentElement As Element = GridGroupingControl2.Table.GetInnerMostCurrentElement()
            'You must use InnerMostCurrentElement to obtain the most nested nested child table.

            If (currentElement IsNot Nothing) Then

                Dim table As GridTable = CType(IIf(TypeOf (currentElement.ParentTable) Is GridTable, currentElement.ParentTable, Nothing), GridTable)
                'You need a table so that you can apply the related setting.
                Dim tblControl As GridTableControl = GridGroupingControl2.GetTableControl(table.TableDescriptor.Name)
                'GetTableControl gets you the related table control by passing table name
                Dim currentCell = tblControl.CurrentCell
                Dim cellStyleInfo As GridTableCellStyleInfo = table.GetTableCellStyle(currentCell.RowIndex, currentCell.ColIndex)
                'See section "Get the current Table Cell" on how GetTableCellStyle works.
                Dim rec As GridRecord = CType(IIf(TypeOf (currentElement) Is GridRecord, currentElement, Nothing), GridRecord) 'Here we pass the currentElement into a "Record" object:
                If rec Is Nothing AndAlso TypeOf (currentElement) Is GridRecordRow Then
                    rec = CType(IIf(TypeOf (currentElement.ParentRecord) Is GridRecord, currentElement.ParentRecord, Nothing), GridRecord)
                End If
                If (rec IsNot Nothing) Then
                    rec1 = rec
                    Dim VisitaID As Integer = NZ(rec.GetValue("VisitaID"), 0)
                    If VisitaID > 0 Then
                        ' Only gSoloFacturacionGrande picks the independent order form;
                        ' gFormatoFacturaGrande alone does not.
                        If configuration.gSoloFacturacionGrande Then
                            Dim frm As New frmOrdenesPedidoIndependiente
                            frm.ini_(True, VisitaID, _PersonalID, _PersonalID, 1, False, , False)
                            frm.ShowDialog()
                        Else
                            Dim frm As New frmOrdenesPedido
                            frm.ini_(True, VisitaID, _PersonalID, _PersonalID, 1, False, , False)
                            frm.ShowDialog()
                        End If
                    Else
                        MsgBox("No tiene visitaId")
                    End If

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the debit/credit note form for the selected invoice. Sector 8 invoices and rows
    ''' without a FacturaID are refused.
    ''' </summary>
    Private Sub HacerNotaDebitoCreditoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HacerNotaDebitoCreditoToolStripMenuItem.Click
        Try
            Dim currentElement As Element = GridGroupingControl2.Table.GetInnerMostCurrentElement()
            'You must use InnerMostCurrentElement to obtain the most nested nested child table.

            If (currentElement IsNot Nothing) Then

                Dim table As GridTable = CType(IIf(TypeOf (currentElement.ParentTable) Is GridTable, currentElement.ParentTable, Nothing), GridTable)
                'You need a table so that you can apply the related setting.
                Dim tblControl As GridTableControl = GridGroupingControl2.GetTableControl(table.TableDescriptor.Name)
                'GetTableControl gets you the related table control by passing table name
                Dim currentCell = tblControl.CurrentCell
                Dim cellStyleInfo As GridTableCellStyleInfo = table.GetTableCellStyle(currentCell.RowIndex, currentCell.ColIndex)
                'See section "Get the current Table Cell" on how GetTableCellStyle works.
                Dim rec As GridRecord = CType(IIf(TypeOf (currentElement) Is GridRecord, currentElement, Nothing), GridRecord) 'Here we pass the currentElement into a "Record" object:
                If rec Is Nothing AndAlso TypeOf (currentElement) Is GridRecordRow Then
                    rec = CType(IIf(TypeOf (currentElement.ParentRecord) Is GridRecord, currentElement.ParentRecord, Nothing), GridRecord)
                End If
                If (rec IsNot Nothing) Then
                    rec1 = rec
                    Dim FacturaID As Integer = NZ(rec.GetValue("FacturaID"), 0)
                    Dim DocumentoSector As Integer = NZ(rec.GetValue("DocumentoSector"), 0)
                    ' The check runs before the FacturaID test, so a sector 8 row is refused even
                    ' when it has an ID.
                    If DocumentoSector = 8 Then
                        MsgBox("No puede emitir nota debito credito para Tasa Cero")
                        Exit Sub
                    End If
                    If FacturaID > 0 Then
                        Dim frm As New frmNotaDebitoCredito
                        frm.ini(FacturaID, NZ(rec.GetValue("VisitaID"), 0), NZ(rec.GetValue("AgruparPagoID"), 0), _PersonalID)
                        frm.ShowDialog()

                    Else
                        MsgBox("No tiene FacturaID")

                    End If

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the debit/credit note report non-modally; the button is shown only when the load
    ''' handler found note support.
    ''' </summary>
    Private Sub butVernotaDebitoCredito_Click(sender As Object, e As EventArgs) Handles butVernotaDebitoCredito.Click
        Dim frm As New frmReporteNotasDebitoCredito
        frm.Show()
    End Sub


#End Region
End Class
