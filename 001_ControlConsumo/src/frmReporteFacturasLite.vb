' A Windows Forms report window that loads invoice data for a date range from ctlFac into a
' Syncfusion grouping grid, with column filters and a summed total row, and lets the user reprint
' an invoice or export data to a text file. Each loader clears the grid's DataSource, fetches a
' DataTable using the date pickers and check boxes, names the table after the form caption, binds
' it, and then attaches a summary row through GetTableDescriptor(Me.Text). dtFac is shared state:
' it is assigned only by the two tax-format loaders, and the text export writes it. The thread
' culture is es-BO with comma decimals, except while the export runs in en-US.
Imports ConfigRennelor
Imports ControlConsumoLib
Imports Syncfusion.Grouping
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports System.IO

Public Class frmReporteFacturasLite
    ''' <summary>
    ''' When True, Button2_Click passes True as the sixth argument of the tax-format query; the
    ''' right-click loader passes True regardless of this field.
    ''' </summary>
    Public _soloFactura2 As Boolean = False
    ''' <summary>
    ''' One controller instance serves every loader and the reprint handler. A reprint sets its
    ''' FacturaID and refills it, so its state afterwards reflects the reprinted invoice.
    ''' </summary>
    ReadOnly ctlFac As New ctlFacturas
    ''' <summary>
    ''' Passed to every query except the hourly one. In Button1_Click it also decides whether the
    ''' "Suc" column is shown.
    ''' </summary>
    Public ReportesConsolidados As Boolean = False
    Private Sub frmReporteCompraN_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' es-BO with "," as the decimal separator and "." as the group separator. The grid's
        ' {Sum:c1} totals therefore read like 1.234,6.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."

        dtpDesdeDate.Value = Today()
        ' The end of the range is not today's end. It is the following day at 23:59:59.059,
        ' because the added 59 milliseconds give .059 and not .999.
        dtpHastaDate.Value = Today.AddDays(1).AddHours(23).AddMinutes(59).AddSeconds(59).AddMilliseconds(59)

        Dim dt As New DataTable
        ' Data is fetched only when the global equals -303. Otherwise the new DataTable stays
        ' empty with no columns, and that is what gets bound.
        If gStyleBoliches1 = -303 Then
            dt = ctlFac.devolverReporteFacturaLite(dtpDesdeDate.Value, dtpHastaDate.Value, chbNombre.Checked, chbSNombre.Checked, chbAnulado.Checked, chbPagoCon.Checked, ReportesConsolidados)
        End If

        ' This pass covers only the column descriptors present before the new table is bound.
        Dim cols As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptorCollectionEnumerator
        cols = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        Dim col As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        While cols.MoveNext
            col = cols.Current
            col.AllowFilter = True
        End While

        ' The table name must match Me.Text so that GetTableDescriptor(Me.Text) below finds the
        ' bound table's descriptor.
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt

        ' Sums "Monto" as a double and formats it as currency with one decimal. With es-BO, a
        ' total of 1234.56 shows as 1.234,6 after the currency symbol.
        Dim sumColDesc As New GridSummaryColumnDescriptor("Monto", SummaryType.DoubleAggregate, "Monto", "{Sum:c1}")
        Dim sumRowDesc As New GridSummaryRowDescriptor("Monto", "Monto", sumColDesc)
        sumRowDesc.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        sumRowDesc.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sumRowDesc)
        ' Group captions show their summary cells and a "{RecordCount} Items" count, while
        ' per-group summary rows stay hidden.
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

        ' The height is set once at load, 120 pixels shorter than the form.
        GridGroupingControl2.Height = Me.Height - 120
    End Sub
    ''' <summary>
    ''' Reloads the Lite report with the current filters. Unlike Load, it also toggles the "Suc"
    ''' column and runs a second filter pass after binding.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        GridGroupingControl2.DataSource = Nothing
        Dim dt As New DataTable
        If gStyleBoliches1 = -303 Then
            dt = ctlFac.devolverReporteFacturaLite(dtpDesdeDate.Value, dtpHastaDate.Value, chbNombre.Checked, chbSNombre.Checked, chbAnulado.Checked, chbPagoCon.Checked, ReportesConsolidados)
        End If

        Dim cols As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptorCollectionEnumerator
        cols = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        Dim col As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        While cols.MoveNext
            col = cols.Current
            col.AllowFilter = True
        End While

        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        ' "Suc" is visible only for consolidated reports; otherwise it is removed from the visible
        ' columns.
        If ReportesConsolidados Then
            GridGroupingControl2.TableDescriptor.VisibleColumns.Add("Suc")
        Else
            GridGroupingControl2.TableDescriptor.VisibleColumns.Remove("Suc")

        End If

        Dim sumColDesc As New GridSummaryColumnDescriptor("Monto", SummaryType.DoubleAggregate, "Monto", "{Sum:c1}")
        Dim sumRowDesc As New GridSummaryRowDescriptor("Monto", "Monto", sumColDesc)
        sumRowDesc.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        sumRowDesc.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sumRowDesc)


        ' This second pass runs after binding, so columns generated from dt also allow filtering.
        Dim cols2 As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptorCollectionEnumerator
        cols2 = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        Dim col2 As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        While cols2.MoveNext
            col2 = cols2.Current
            col2.AllowFilter = True
        End While

    End Sub
    ''' <summary>
    ''' Applies only to summary field cells and group caption summary cells. It makes them static
    ''' display cells and picks a number or date format by column name.
    ''' </summary>
    Private Sub GridGroupingControl2_QueryCellStyleInfo(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        If e.TableCellIdentity.TableCellType = GridTableCellType.GroupCaptionSummaryCell OrElse e.TableCellIdentity.TableCellType = GridTableCellType.SummaryFieldCell Then
            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Monto" Then
                ' "##.##" drops a leading zero: 0.5 shows as ",5" under es-BO, and 12.3 shows as
                ' "12,3".
                e.Style.Format = "##.##"
            End If
            ' These are the money columns of the tax-format table, whose total row sums
            ' Importe_Total_Venta.
            If e.TableCellIdentity.Column.MappingName = "Importe_Total_Venta" Or e.TableCellIdentity.Column.MappingName = "Importe_Ice" Or e.TableCellIdentity.Column.MappingName = "Ventas_Gravadas" Or e.TableCellIdentity.Column.MappingName = "Subtotal" Or e.TableCellIdentity.Column.MappingName = "Descuentos" Or e.TableCellIdentity.Column.MappingName = "Importe_Base" Or e.TableCellIdentity.Column.MappingName = "Importe_Excento" Or e.TableCellIdentity.Column.MappingName = "Imp_Sujeto" Or e.TableCellIdentity.Column.MappingName = "Debito_Fiscal" Then
                e.Style.Format = "#0.#0"
            End If
            If e.TableCellIdentity.Column.MappingName = "Fecha" Then
                e.Style.Format = "dd/MM/yyyy"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the current date range into a new frmReporteLibros and shows it modelessly; this form
    ''' keeps its own state.
    ''' </summary>
    Private Sub butExcelContables_Click(sender As System.Object, e As System.EventArgs)
        Dim f As New frmReporteLibros
        f.dtpDesdeDate.Value = dtpDesdeDate.Value
        f.dtpHastaDate.Value = dtpHastaDate.Value
        f.Show()
    End Sub

    ''' <summary>
    ''' Filled only by the tax-format loaders. butExportarTxt_Click writes whatever it holds at that
    ''' moment.
    ''' </summary>
    Dim dtFac As DataTable
    ''' <summary>
    ''' Loads the tax-format report, numbers its rows, binds it and sums Importe_Total_Venta.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GridGroupingControl2.DataSource = Nothing
        Dim soloFactura2 As Boolean = False
        If _soloFactura2 Then soloFactura2 = True
        dtFac = ctlFac.devolverReporteFacturaFormatoImpuestos2022(dtpDesdeDate.Value, dtpHastaDate.Value, chbNombre.Checked, chbSNombre.Checked, chbAnulado.Checked, soloFactura2, ReportesConsolidados)
        Dim kont As Integer = 0
        ' Overwrites "Num" with the 1-based row position, so three rows get 1, 2, 3 in the order
        ' the query returned them. The table must contain a "Num" column.
        For kont = 0 To dtFac.Rows.Count - 1
            dtFac.Rows(kont).Item("Num") = kont + 1
        Next
        Dim cols As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptorCollectionEnumerator
        cols = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        Dim col As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        While cols.MoveNext
            col = cols.Current
            col.AllowFilter = True
        End While

        dtFac.TableName = Me.Text
        GridGroupingControl2.DataSource = dtFac


        ' The summary keeps the name "Monto" but aggregates Importe_Total_Venta, the money column
        ' this table has.
        Dim sumColDesc As New GridSummaryColumnDescriptor("Monto", SummaryType.DoubleAggregate, "Importe_Total_Venta", "{Sum:c1}")
        Dim sumRowDesc As New GridSummaryRowDescriptor("Monto", "Importe_Total_Venta", sumColDesc)
        sumRowDesc.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
        sumRowDesc.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sumRowDesc)


        Dim cols2 As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptorCollectionEnumerator
        cols2 = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        Dim col2 As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        While cols2.MoveNext
            col2 = cols2.Current
            col2.AllowFilter = True
        End While

    End Sub
    ''' <summary>
    ''' Acts only on a right click, and only when devolverFacturaBucle returns a positive count. It
    ''' then repeats Button2_Click with the sixth query argument forced to True.
    ''' </summary>
    Private Sub butImprimirCuenta_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Right Then
            Dim ctlConf As New ctlConfiguraciones
            Dim contRe2 As Integer = ctlConf.devolverFacturaBucle()
            If contRe2 > 0 Then
            Else
                Exit Sub
            End If

            GridGroupingControl2.DataSource = Nothing
            dtFac = ctlFac.devolverReporteFacturaFormatoImpuestos2022(dtpDesdeDate.Value, dtpHastaDate.Value, chbNombre.Checked, chbSNombre.Checked, chbAnulado.Checked, True, ReportesConsolidados)
            Dim kont As Integer = 0
            For kont = 0 To dtFac.Rows.Count - 1
                dtFac.Rows(kont).Item("Num") = kont + 1
            Next
            Dim cols As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptorCollectionEnumerator
            cols = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
            Dim col As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
            While cols.MoveNext
                col = cols.Current
                col.AllowFilter = True
            End While

            dtFac.TableName = Me.Text
            GridGroupingControl2.DataSource = dtFac


            Dim sumColDesc As New GridSummaryColumnDescriptor("Monto", SummaryType.DoubleAggregate, "Importe_Total_Venta", "{Sum:c1}")
            Dim sumRowDesc As New GridSummaryRowDescriptor("Monto", "Importe_Total_Venta", sumColDesc)
            sumRowDesc.Appearance.AnyCell.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Right
            sumRowDesc.Appearance.AnyCell.BackColor = System.Drawing.Color.Cornsilk
            GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sumRowDesc)


            Dim cols2 As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptorCollectionEnumerator
            cols2 = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
            Dim col2 As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
            While cols2.MoveNext
                col2 = cols2.Current
                col2.AllowFilter = True
            End While
        End If

    End Sub

    ''' <summary>
    ''' Writes each row as "|"-separated fields in column order, with a newline per row. The text is
    ''' built in memory and written only at the end, so an exception during building leaves no file.
    ''' Any exception shows a message and returns False.
    ''' </summary>
    Public Function ExportToCSV(ByVal dtable As DataTable, ByVal fileName As String) As Boolean
        Dim result As Boolean = True
        Try
            Dim sb As New System.Text.StringBuilder()
            Dim RowSeparator As String = "|"
            Dim Group As String = """"
            Dim New_Line As String = System.Environment.NewLine

            For Each row As DataRow In dtable.Rows()
                For Each column As DataColumn In dtable.Columns
                    If column.ColumnName = "Fecha_Factura" Then
                        ' The value is read late-bound through .day, .month and .year, so it must
                        ' be a Date. Day and month are padded to two digits and the year is not:
                        ' day 5, month 3 gives "05/03/" followed by the year.
                        Dim strFecha As String = (System.Convert.ToInt32(row(column).day).ToString("00") & "/" & Convert.ToInt32(row(column).month).ToString("00") & "/") & row(column).year

                        sb.Append(wrapValue(strFecha, Group, RowSeparator) + RowSeparator)
                    ElseIf column.ColumnName = "Importe_Total_Venta" Or column.ColumnName = "Importe_Ice" Or column.ColumnName = "Importe_Excento" Or column.ColumnName = "Ventas_Gravadas" Or column.ColumnName = "Subtotal" Or column.ColumnName = "Debito_Fiscal" Or column.ColumnName = "Importe_Base" Or column.ColumnName = "Descuentos" Then
                        ' CDbl throws on DBNull, which ends the whole export with False.
                        Dim tot As Double = CDbl(row(column))
                        ' Under the en-US culture set by butExportarTxt_Click, 1234.5 becomes
                        ' "1234.50" with no group separator.
                        Dim strMoneda As String = tot.ToString("######0.#0")

                        sb.Append(wrapValue(strMoneda, Group, RowSeparator) + RowSeparator)
                    ElseIf column.ColumnName = "Codigo_Control" Then
                        ' Codigo_Control is written raw, with neither quoting nor a trailing "|".
                        sb.Append(row(column).ToString())
                    Else
                        sb.Append(wrapValue(row(column).ToString(), Group, RowSeparator) + RowSeparator)

                    End If
                Next
                sb.Append(New_Line)
            Next

            ' This StreamWriter constructor overwrites an existing file and writes UTF-8.
            Using sw As New StreamWriter(fileName)
                sw.Write(sb.ToString())
            End Using

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
            result = False
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Quotes a value only when it contains the separator, doubling any quote characters inside it.
    ''' So a|b"c becomes "a|b""c", and a value without "|" is returned unchanged even if it contains
    ''' quotes.
    ''' </summary>
    Public Function wrapValue(ByVal value As String, ByVal group As String, ByVal separator As String) As String
        If value.Contains(separator) Then
            If value.Contains(group) Then
                'Duplicate the value group for any existing group character instances
                value = value.Replace(group, group & group)
            End If
            value = group & value & group
        End If
        Return value
    End Function

    Private Sub butExportarTxt_Click(sender As Object, e As EventArgs)

        ' Switches to en-US with "." decimals and no grouping, so the numbers ExportToCSV formats
        ' use a dot.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ""
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ""

        SaveFileDialog1.Filter = "Texto|*.txt"
        SaveFileDialog1.ShowDialog()
        ' "Listo" appears whenever a file name is present, whatever ExportToCSV returns.
        If SaveFileDialog1.FileName.ToString.Length > 0 Then
            ExportToCSV(dtFac, SaveFileDialog1.FileName)
            MsgBox("Listo")
        End If
        ' Restores the same es-BO settings that Load applies.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
    End Sub

    ''' <summary>
    ''' Resolves the double-clicked grid record and, after a Yes answer, reprints that invoice from
    ''' its stored data plus grid values. No prompt appears when gStyleBoliches1 is 172. Any
    ''' exception is shown as a message.
    ''' </summary>
    Private Sub GridGroupingControl2_TableControlCellDoubleClick(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableControlCellClickEventArgs) Handles GridGroupingControl2.TableControlCellDoubleClick

        Try
            'Expose inner most current element
            Dim InnerMostCurElement As Element = Me.GridGroupingControl2.Table.GetInnerMostCurrentElement()
            If (InnerMostCurElement IsNot Nothing) Then
                ' IIf evaluates both arms. The cast yields Nothing when the parent table is not a
                ' GridTable.
                Dim ParentTableForInner As GridTable = CType(IIf(TypeOf (InnerMostCurElement.ParentTable) Is GridTable, InnerMostCurElement.ParentTable, Nothing), GridTable)
                Dim tableControl As GridTableControl = Me.GridGroupingControl2.GetTableControl(ParentTableForInner.TableDescriptor.Name)
                Dim currentCell As Syncfusion.Windows.Forms.Grid.GridCurrentCell = tableControl.CurrentCell
                Dim styleInfo As GridTableCellStyleInfo = ParentTableForInner.GetTableCellStyle(currentCell.RowIndex, currentCell.ColIndex)
                Dim ParentRecordForInner As GridRecord = CType(IIf(TypeOf (InnerMostCurElement) Is GridRecord, InnerMostCurElement, Nothing), GridRecord)

                ' A click on a record row rather than the record itself is resolved to that row's
                ' parent record.
                If ParentRecordForInner Is Nothing AndAlso TypeOf (InnerMostCurElement) Is GridRecordRow Then
                    ParentRecordForInner = CType(IIf(TypeOf (InnerMostCurElement.ParentRecord) Is GridRecord, InnerMostCurElement.ParentRecord, Nothing), GridRecord)
                End If

                If ParentRecordForInner IsNot Nothing Then
                    If gStyleBoliches1 = 172 Then

                    Else
                        Dim resp As MsgBoxResult = MsgBox("Desea reimprimir la factura?", MsgBoxStyle.YesNo, " Reimprimir ")
                        If resp = MsgBoxResult.Yes Then

                            ' The FacturaID comes from the grid row, and an ID of 0 stops the
                            ' reprint before anything is loaded.
                            ctlFac.SetFacturaID(ParentRecordForInner.GetValue("FacturaID"))
                            If ctlFac.GetFacturaID = 0 Then Exit Sub
                            ctlFac.LlenarClase(False)
                            Dim cdf As New ctlCodigosFacturas
                            ' The code record is looked up by the invoice's CodigoID and supplies
                            ' the NIT, authorization and end date for the printout.
                            cdf.SetCodigoID(ctlFac.GetCodigoID)
                            Dim cdfc As clsCodigosFacturas = cdf.LlenarClase()
                            If gSoloFacturacionGrande Or gFormatoFacturaGrande Then
                            Else
                                Dim ctlImp As New ctlImpresoras
                                ' Printing happens only when neither large-format global is set
                                ' and gTipoFacturacion is 1. Otherwise Yes does nothing further.
                                If gTipoFacturacion = 1 Then
                                    ' The number, name, NIT, amount, code, issue date and VisitaID
                                    ' are read from the clicked grid row. The reprint therefore
                                    ' relies on the bound table having these columns.
                                    printFacturaNewFormat(ParentRecordForInner.GetValue("NroFactura"), cdfc._NIT, ParentRecordForInner.GetValue("Nombre"), ParentRecordForInner.GetValue("NIT"), cdfc._autorizacion, 0, NZ(ParentRecordForInner.GetValue("VisitaID"), 0), ctlFac.getAgruparPagoID(), "Bs.", ParentRecordForInner.GetValue("Monto"), 0, ParentRecordForInner.GetValue("Codigo"), cdfc._FechaHasta, ParentRecordForInner.GetValue("FechaEmision"), True, ctlImp.DevolverImprimirFacturaFisico, Nothing, False, -1, False, "", 0, 0, "", False, 0, "", 1, 0)
                                End If
                            End If

                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the per-hour report for the date range, without the consolidated flag and without a
    ''' summary row. Filtering is enabled before and after binding.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs)
        GridGroupingControl2.DataSource = Nothing
        Dim dt As DataTable = ctlFac.devolverReporteFacturaPorHoras(dtpDesdeDate.Value, dtpHastaDate.Value)

        Dim cols As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptorCollectionEnumerator
        cols = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        Dim col As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        While cols.MoveNext
            col = cols.Current
            col.AllowFilter = True
        End While

        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt


        Dim cols2 As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptorCollectionEnumerator
        cols2 = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        Dim col2 As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        While cols2.MoveNext
            col2 = cols2.Current
            col2.AllowFilter = True
        End While
    End Sub
End Class
