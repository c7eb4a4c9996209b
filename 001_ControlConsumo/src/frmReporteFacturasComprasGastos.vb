' Shows purchase and expense invoices for a date range in a grouping grid, and writes a
' pipe-separated text listing of them. Load and Button1 fetch devolverReporteFactura for the two
' pickers' range, name the table after the form caption, bind it and add a summed summary row.
' Button2 instead fetches the tax-format listing into dtFac, numbers its rows and shows the export
' button. The export handler writes dtFac through ExportToCSV, so it only has data after Button2
' has run. The export switches the thread culture to a point decimal while writing and then
' restores the comma-decimal settings that Load sets.
Imports ControlConsumoLib
Imports System.io
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Grid.Grouping

Public Class frmReporteFacturasComprasGastos
    Inherits frmAHeredarReporte
    Private ReadOnly ctlFac As New CtlGastos_Facturas
    ''' <summary>
    ''' Last tax-format listing, filled only by Button2_Click_2 and read by the export handler;
    ''' Nothing until then.
    ''' </summary>
    Dim dtFac As DataTable


    Private Sub frmReporteCompraN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Comma decimal and point grouping make grid values display as 1.234,5, and these settings
        ' are what the export handler restores.
        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
        dtpDesdeDate.Value = Today
        ' Today is midnight, so the end is the following day at 23:59 plus 59 milliseconds, giving
        ' a default range that covers two calendar days.
        dtpHastaDate.Value = Today.AddDays(1).AddHours(23).AddMinutes(59).AddMilliseconds(59)
        Dim dt As DataTable
        dt = ctlFac.devolverReporteFactura(dtpDesdeDate.Value, dtpHastaDate.Value)
        ' Runs before the new DataSource is assigned, so it sets AllowFilter on whatever columns
        ' the descriptor holds at that moment.
        Dim enumerator As GridColumnDescriptorCollectionEnumerator = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        'Recorremos las columnas del table descriptor para mantener el filtro windows en diferentes sorteos de datos
        Do While enumerator.MoveNext
            Dim column As GridColumnDescriptor = enumerator.Current
            column.AllowFilter = True
        Loop

        ' The table name must equal Me.Text, because GetTableDescriptor(Me.Text) below looks up
        ' the descriptor by this name to attach the summary row.
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt
        'resumen
        Dim sm As New GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Monto_Facturado", "{Sum:c1}")
        Dim sr As New GridSummaryRowDescriptor("Monto", "Monto", sm)
        sr.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        sr.Appearance.AnyCell.BackColor = Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sr)

        ' Group captions show the record count, for example "12 Items", while per-group summary
        ' rows stay hidden.
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Unbinding first lets the grid rebuild its descriptor from the new table rather than the
        ' old one.
        GridGroupingControl2.DataSource = Nothing
        Dim dt As DataTable
        dt = ctlFac.devolverReporteFactura(dtpDesdeDate.Value, dtpHastaDate.Value)

        Dim enumerator As GridColumnDescriptorCollectionEnumerator = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator

        Do While enumerator.MoveNext
            Dim column As GridColumnDescriptor = enumerator.Current
            column.AllowFilter = True
        Loop

        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt

        'resumen
        Dim sm As New GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Monto_Facturado", "{Sum:c1}")
        Dim sr As New GridSummaryRowDescriptor("Monto", "Monto", sm)
        sr.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        sr.Appearance.AnyCell.BackColor = Color.Cornsilk
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sr)

        ' Second pass after binding, so the columns of the newly bound table also get filtering.
        Dim enumerator2 As GridColumnDescriptorCollectionEnumerator = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator

        Do While enumerator2.MoveNext
            Dim column As GridColumnDescriptor = enumerator2.Current
            column.AllowFilter = True
        Loop


    End Sub

    Private Sub GridGroupingControl2_QueryCellStyleInfo(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        ' Raised for every cell as it is drawn; only record cells, plain and alternate rows, are
        ' restyled, so captions and summary rows keep their own format.
        If e.TableCellIdentity.TableCellType = GridTableCellType.RecordFieldCell Or e.TableCellIdentity.TableCellType = GridTableCellType.AlternateRecordFieldCell Then
            ' Static cells display values without an editor, so the report stays read-only.
            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Monto" Then
                ' With "##.##" no zero is forced, so 0.5 shows as ",5" under the comma culture.
                e.Style.Format = "##.##"
            End If
            If e.TableCellIdentity.Column.MappingName = "Importe_Total_Venta" Or e.TableCellIdentity.Column.MappingName = "Importe_Ice" _
                Or e.TableCellIdentity.Column.MappingName = "Ventas_Gravadas" Or e.TableCellIdentity.Column.MappingName = "Subtotal" _
                Or e.TableCellIdentity.Column.MappingName = "Descuentos" Or e.TableCellIdentity.Column.MappingName = "Importe_Base" _
                Or e.TableCellIdentity.Column.MappingName = "Importe_Excento" Or e.TableCellIdentity.Column.MappingName = "Imp_Sujeto" _
                Or e.TableCellIdentity.Column.MappingName = "Debito_Fiscal" Then

                ' The trailing 0 forces two decimals, so 1.5 shows as "1,50" and 0 as "0,00".
                e.Style.Format = "#0.#0"
            End If
            If e.TableCellIdentity.Column.MappingName = "Fecha" Then
                e.Style.Format = "dd/MM/yyyy"
            End If
        End If

    End Sub

    Private Sub butExcelContables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The new form gets the same date range, copied before Show so it starts with these
        ' values.
        Dim frRep As New frmReporteLibros
        frRep.dtpDesdeDate.Value = dtpDesdeDate.Value
        frRep.dtpHastaDate.Value = dtpHastaDate.Value
        frRep.Show()
    End Sub

    ''' <summary>
    ''' Quotes a field only when it contains the separator, doubling any quote inside it: a|"b"
    ''' becomes "a|""b""". Values without the separator come back unchanged, even if they contain
    ''' quotes.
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

    Private Sub Button2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        butExportarTxt.Visible = True
        GridGroupingControl2.DataSource = Nothing
        Dim c As Integer
        dtFac = ctlFac.devolverReporteFacturaFormatoImpuestos1(dtpDesdeDate.Value, dtpHastaDate.Value)

        ' Overwrites the Num column with 1 to N in row order, so the table must have a writable
        ' Num column.
        For c = 0 To dtFac.Rows.Count - 1
            dtFac.Rows(c)("Num") = c + 1
        Next

        Dim enumerator As GridColumnDescriptorCollectionEnumerator = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator

        Do While enumerator.MoveNext
            Dim column As GridColumnDescriptor = enumerator.Current
            column.AllowFilter = True
        Loop

        dtFac.TableName = Me.Text
        GridGroupingControl2.DataSource = dtFac

        'resumen
        Dim sm As New GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Importe_Compra", "{Sum:c1}")
        Dim sr As New GridSummaryRowDescriptor("Importe_Compra", "Importe_Compra", sm)

        sr.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        sr.Appearance.AnyCell.BackColor = Color.Cornsilk

        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sr)

        Dim enumerator2 As GridColumnDescriptorCollectionEnumerator = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator

        Do While enumerator2.MoveNext
            Dim column As GridColumnDescriptor = enumerator2.Current
            column.AllowFilter = True
        Loop
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExportarTxt.Click
        ' Invariant-style numbers are needed in the file: with "." as decimal and no grouping,
        ' 1234.5 is written as 1234.50, not 1.234,50.
        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ""
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ""

        SaveFileDialog1.Filter = "Texto|*.txt"
        SaveFileDialog1.ShowDialog()

        ' A blank FileName skips the export; the result of ExportToCSV is not checked because it
        ' shows its own error message.
        If SaveFileDialog1.FileName.ToString.Length > 0 Then
            ExportToCSV(dtFac, SaveFileDialog1.FileName)
            MsgBox("Listo")
        End If

        ' Restores exactly the culture settings made in Load, so the grid formats with a comma
        ' again.
        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."

    End Sub

    ''' <summary>
    ''' Builds the whole file in memory, one line per row, with "|" after every field except
    ''' CodigoControl. Any exception shows the message and stack trace and returns False; success
    ''' returns True.
    ''' </summary>
    Public Function ExportToCSV(ByVal dtable As DataTable, ByVal fileName As String) As Boolean
        Try
            Dim write As New System.Text.StringBuilder()
            Dim sSeperator As String = "|"
            Dim sqlt As String = """" '-> " (para los varchar)
            ' variable to hold the end of line
            Dim sEndLine As String = System.Environment.NewLine
            ' foreach row in the datatable
            For Each dr As DataRow In dtable.Rows
                'foreach column in each row.
                For Each col As DataColumn In dtable.Columns
                    ' formating as set in sSeperator
                    Dim value As String

                    If col.ColumnName = "Fecha_Factura" Then
                        ' Day and month are padded to two digits and the year is appended as is,
                        ' so day 5 of month 3 becomes "05/03/" followed by the year. Day, Month
                        ' and Year are read through late binding on the cell value.
                        value = (Convert.ToInt32(dr(col).day)).ToString("00") & "/" & (Convert.ToInt32(dr(col).month)).ToString("00") & "/" & dr(col).year
                        write.Append(wrapValue(value, sqlt, sSeperator) & sSeperator)
                    ElseIf col.ColumnName = "Importe_Compra" Or col.ColumnName = "Importe_No_Sujeto" _
                        Or col.ColumnName = "SubTotal" Or col.ColumnName = "Descuento" Or col.ColumnName = "Credito_Fiscal" Or col.ColumnName = "Importe_Base" Then
                        ' A DBNull or non-numeric cell fails this conversion, which ends the
                        ' export through the Catch block.
                        Dim dblValue As Double = dr(col)
                        ' At least one integer digit and two decimals are written, for example 0.5
                        ' as "0.50", using the point set by the calling handler.
                        Dim strValueFormated As String = dblValue.ToString("######0.#0")

                        write.Append(wrapValue(strValueFormated, sqlt, sSeperator) & sSeperator)
                    ElseIf col.ColumnName = "CodigoControl" Then
                        ' Written raw, with no quoting and no trailing separator, unlike every
                        ' other column.
                        write.Append(dr(col).ToString())

                    Else
                        write.Append(wrapValue(dr(col).ToString(), sqlt, sSeperator) & sSeperator)

                    End If

                Next
                ' Each row ends with the platform newline.
                write.Append(sEndLine)
            Next
            ' dispose of the stream object.
            Using sw As StreamWriter = New StreamWriter(fileName)
                sw.Write(write.ToString())
            End Using
            ' return true if success
        Catch ex As Exception
            ' show error message if operation goes wrong.
            MsgBox(ex.Message + vbCrLf + ex.StackTrace)
            ' abort the operation
            Return False
        End Try
        Return True
    End Function
End Class
