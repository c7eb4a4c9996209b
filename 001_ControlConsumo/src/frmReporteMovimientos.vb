' Shows a date-filtered list of movements in a Syncfusion grouping grid, with a summed
' "MontoFacturado" row and count captions on groups. Load fixes the thread culture, seeds both
' date pickers and binds the first result set. Button1 re-queries with the pickers' current range
' and rebuilds the summary row. The style handler formats top-level caption cells, and wrapValue
' quotes delimited text.
Imports ControlConsumoLib
Imports Syncfusion.Grouping
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Grid.Grouping

Public Class frmReporteMovimientos
    Inherits frmAHeredarReporte
    Private ReadOnly ctlMov As New ctlMovimientos
    Dim dtFac As DataTable
    Private Sub frmReporteCompraN_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Sets the culture before any binding so dates and the "c1" sum use es-BO conventions,
        ' with comma as decimal and period as grouping separator. For example, 1234.5 shows as
        ' 1.234,5 plus the culture's currency symbol.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-BO")
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."

        dtpDesdeDate.Value = Today
        ' Today is midnight, so the upper bound is 23:59 of the following day plus 59
        ' milliseconds. The initial window therefore covers today and tomorrow.
        dtpHastaDate.Value = Today.AddDays(1).AddHours(23).AddMinutes(59).AddMilliseconds(59)

        Dim dt = ctlMov.devolverMovimientosXFechas(dtpDesdeDate.Value, dtpHastaDate.Value)


        Dim ienum As GridColumnDescriptorCollectionEnumerator = _
                                GridGroupingControl2.TableDescriptor.Columns.GetEnumerator()
        While ienum.MoveNext()
            Dim col As GridColumnDescriptor = ienum.Current
            col.AllowFilter = True
        End While

        ' The table name must match the name passed to GetTableDescriptor below, or the summary
        ' row cannot be attached to this table.
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt

        ' Sums the MontoFacturado column as doubles. {Sum:c1} renders the total as currency with
        ' one decimal place.
        Dim nitDescriptor As New GridSummaryColumnDescriptor("MontoFacturado", SummaryType.DoubleAggregate, "MontoFacturado", "{Sum:c1}")
        Dim douDescriptor3 As New GridSummaryRowDescriptor("MontoFacturado", "MontoFacturado", nitDescriptor)

        douDescriptor3.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        douDescriptor3.Appearance.AnyCell.BackColor = Color.Cornsilk

        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(douDescriptor3)

        ' Group captions carry the summary cells while separate per-group summary rows stay
        ' hidden. A group of 12 records is captioned "12 Items".
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Unbinds first so the grid drops the previous table before the new result set, with the
        ' same table name, is attached.
        GridGroupingControl2.DataSource = Nothing
        Dim dt = ctlMov.devolverMovimientosXFechas(dtpDesdeDate.Value, dtpHastaDate.Value)

        Dim ienum As GridColumnDescriptorCollectionEnumerator = _
                                GridGroupingControl2.TableDescriptor.Columns.GetEnumerator()
        While ienum.MoveNext()
            Dim col As GridColumnDescriptor = ienum.Current
            col.AllowFilter = True
        End While

        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt

        Dim nitDescriptor As New GridSummaryColumnDescriptor("MontoFacturado", SummaryType.DoubleAggregate, "MontoFacturado", "{Sum:c1}")
        Dim douDescriptor3 As New GridSummaryRowDescriptor("MontoFacturado", "MontoFacturado", nitDescriptor)

        douDescriptor3.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        douDescriptor3.Appearance.AnyCell.BackColor = Color.Cornsilk

        ' A new summary row descriptor is added on every click against the freshly bound table
        ' descriptor.
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(douDescriptor3)

        ' Runs again after binding so columns created by the new DataSource also accept filters.
        Dim coll1 As GridColumnDescriptorCollectionEnumerator = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator()
        While coll1.MoveNext
            Dim col1 As GridColumnDescriptor = coll1.Current
            col1.AllowFilter = True
        End While

    End Sub

    Private Sub GridGroupingControl2_QueryCellStyleInfo(sender As Object, e As GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo

        ' Only top-level caption cells are restyled; record cells keep their default style.
        If e.TableCellIdentity.TableCellType = GridTableCellType.TopLevelCaption _
                   OrElse e.TableCellIdentity.TableCellType = GridTableCellType.ChildTopLevelCaption Then
            ' A Static cell type makes the caption cell display-only.
            e.Style.CellType = "Static"

            If e.TableCellIdentity.Column.MappingName = "Monto" Then
                e.Style.Format = "##.##"

            End If

            ' These amount columns use a two-position decimal pattern, printed with a comma
            ' decimal separator under es-BO.
            If e.TableCellIdentity.Column.MappingName = "Importe_Total_Venta" Or _
              e.TableCellIdentity.Column.MappingName = "Importe_Ice" Or _
              e.TableCellIdentity.Column.MappingName = "Ventas_Gravadas" Or _
              e.TableCellIdentity.Column.MappingName = "Subtotal" Or _
              e.TableCellIdentity.Column.MappingName = "Descuentos" Or _
              e.TableCellIdentity.Column.MappingName = "Importe_Base" Or _
              e.TableCellIdentity.Column.MappingName = "Importe_Excento" Or _
              e.TableCellIdentity.Column.MappingName = "Imp_Sujeto" Or _
              e.TableCellIdentity.Column.MappingName = "Debito_Fiscal" Then
                e.Style.Format = "#0.#0"
            End If

            If e.TableCellIdentity.Column.MappingName = "Fecha" Then

                e.Style.Format = "dd/MM/yyyy"
            End If
        End If

    End Sub

    Private Sub butExcelContables_Click(sender As Object, e As EventArgs)
        ' Opens the books report without blocking, preloaded with this form's date range.
        Dim ff As New frmReporteLibros
        ff.dtpDesdeDate.Value = dtpDesdeDate.Value
        ff.dtpHastaDate.Value = dtpHastaDate.Value
        ff.Show()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Quotes a field for delimited text. Only values containing the separator are wrapped; inner
    ''' group characters are doubled first. With group " and separator ;, a;b"c becomes "a;b""c",
    ''' while b"c is returned unchanged.
    ''' </summary>
    Function wrapValue(value As String, group As String, separator As String) As String

        If value.Contains(separator) Then
            If value.Contains(group) Then value = value.Replace(group, group & group)
            value = group & value & group
        End If

        Return value
    End Function

    Private Sub GridGroupingControl2_TableControlCellDoubleClick(sender As Object, e As GridTableControlCellClickEventArgs) Handles GridGroupingControl2.TableControlCellDoubleClick
    End Sub
End Class
