' Builds a forecast report that shows one column per day. On button click it queries Forecast rows
' joined to products and product types between the two pickers' values. It pivots the summed
' estimates into one column per day and binds the result to a grouping grid with filters and
' summaries. CrearStringDeFechas builds the pivot's column list from the same picker values used
' in the WHERE clause. On load the pickers are set to a one-day window that starts and ends at
' VariableGeneral._horaCierreTurno.
Imports ControlConsumoLib
Imports Syncfusion.Windows.Forms.Grid.Grouping
Public Class frmReporteForecast
    Inherits frmAHeredarReporte


    ''' <summary>
    ''' Turns each day from start to end into a bracketed yyyy-MM-dd identifier for the PIVOT IN
    ''' list. AddDays keeps the start's time of day, and the loop compares full DateTime values. So
    ''' a start at 06:00 and an end at 06:00 the next day gives two identifiers, but an end at 05:00
    ''' gives only one.
    ''' </summary>
    Public Function CrearStringDeFechas(ByVal dateTimePickerInicio As DateTime, ByVal dateTimePickerFin As DateTime) As String
        Dim fechaActual As DateTime = dateTimePickerInicio
        Dim fechaCadena As New System.Text.StringBuilder()

        While fechaActual <= dateTimePickerFin
            fechaCadena.Append("[" & fechaActual.ToString("yyyy-MM-dd") & "], ")
            fechaActual = fechaActual.AddDays(1)
        End While

        ' Drops the trailing ", ". If the start is after the end, an empty string comes back and
        ' the IN list is empty.
        If fechaCadena.Length > 0 Then
            fechaCadena.Length -= 2
        End If

        Return fechaCadena.ToString()
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        ' Only shows a message; the query still runs afterwards.
        If ConfigRennelor.configuration.gMODO_ACCESS <> 0 Then
            MsgBox("Solo esta para sql")
        End If

        Dim campos As String = "Nombre"
        Dim Estimado As String = "Estimado"
        Dim consultaAdicionalSelect As String = "TiposProductos.Descripcion as Categoria,"
        Dim condicionPrecioCero As String = ""
        ' By default the query lists items by Nombre with a Categoria column. rbGrupos uses Grupo,
        ' scales by GrupoCantidad and omits the category. rbBs scales by Precio and adds Precio>0
        ' to the join's ON clause, so forecast rows without a matching priced product are kept
        ' with null values.
        If Me.rbGrupos.Checked Then
            campos = "Grupo"
            Estimado = "Estimado * Productos.GrupoCantidad"
            consultaAdicionalSelect = ""
        ElseIf rbBs.Checked Then
            campos = "Nombre"
            Estimado = "Estimado * Productos.Precio"
            condicionPrecioCero = "Productos.Precio>0 and "
        End If

        Dim dt As DataTable = ControlConsumoLib.BD.ConsultaVer("SELECT *
                FROM
                (
                    SELECT " & consultaAdicionalSelect & " Productos." & campos & " as Item, Forecast.Fecha, " & Estimado & " as Estimado
                    FROM (Forecast LEFT JOIN Productos ON " & condicionPrecioCero & " Productos.ID = Forecast.ProductoID) LEFT join TiposProductos on Productos.TipoProductoID = TiposProductos.TipoProductoID
                    where  Fecha between " & VariableGeneral.ArmarFecha(dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(dtpHastaDate.Value) & "
                ) AS SourceTable
                PIVOT
                (
                    SUM(Estimado)
                    FOR Fecha IN (" & CrearStringDeFechas(dtpDesdeDate.Value, dtpHastaDate.Value) & ")
                ) AS PivotTable;
                ")
        Me.GridGroupingControl2.DataSource = Nothing

        dt.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = dt

        ' Turns on filtering for every column, including the per-day pivot columns.
        Dim cdd As GridColumnDescriptorCollectionEnumerator = Me.GridGroupingControl2.TableDescriptor.Columns.GetEnumerator()
        While cdd.MoveNext()
            Dim l As GridColumnDescriptor = cdd.Current
            l.AllowFilter = True
        End While

        Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = False
        Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = True
        Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

    End Sub


    Private Sub frmReporteDetalle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hora As DateTime
        hora = Now

        ' With a closing hour of 6, at 03:00 the range runs from yesterday 06:00 to today 06:00.
        ' At 10:00 it runs from today 06:00 to tomorrow 06:00.
        If hora.Hour < VariableGeneral._horaCierreTurno Then
            dtpDesdeDate.Value = Today.AddDays(-1).AddHours(VariableGeneral._horaCierreTurno)
            dtpHastaDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
        Else
            dtpDesdeDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            dtpHastaDate.Value = Today.AddDays(1).AddHours(VariableGeneral._horaCierreTurno)
        End If

    End Sub
    ''' <summary>
    ''' Makes summary and caption summary cells static and picks their format from the column's
    ''' mapping name: #0.#0 for money columns, dd/MM/yyyy for dates and HH:mm for times.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(sender As Object, e As GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        If (e.TableCellIdentity.TableCellType = GridTableCellType.SummaryFieldCell) OrElse (e.TableCellIdentity.TableCellType = GridTableCellType.GroupCaptionSummaryCell) Then

            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Costo" Or e.TableCellIdentity.Column.MappingName = "Precio Unit" Or e.TableCellIdentity.Column.MappingName = "Precio" Or e.TableCellIdentity.Column.MappingName = "Utilidad" Or e.TableCellIdentity.Column.MappingName = "Pagado" Or e.TableCellIdentity.Column.MappingName = "Debe" Then
                e.Style.Format = "#0.#0"
            End If
            If e.TableCellIdentity.Column.MappingName = "Fecha_Entrada" Or e.TableCellIdentity.Column.MappingName = "Fecha_Llegada" Then
                e.Style.Format = "dd/MM/yyyy"
            End If
            If e.TableCellIdentity.Column.MappingName = "Hora_Pago" Or e.TableCellIdentity.Column.MappingName = "Hora_Pedido" Or e.TableCellIdentity.Column.MappingName = "Hora_Entrada" Then
                e.Style.Format = "HH:mm"
            End If
        End If
    End Sub


End Class
