' Shows a grid of client debts loaded through ctlDetalleCuenta, with a Deuda total row and
' per-group item counts, and opens a partial-payment form for the record the user double-clicks.
' The Load handler binds the table and builds the summary row. The style handler formats data
' cells as they are painted. The double-click handler resolves the current record and passes its
' ID to the payment form.
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports ControlConsumoLib
Imports Syncfusion.Grouping
Imports Syncfusion.SummaryRow
Imports Syncfusion.Data
Imports System.Data.SqlClient
Imports System
Public Class frmReporteDeudasClientes

    Private Sub frmReporteDeudas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim cDetalleCuenta As New ctlDetalleCuenta()

        Dim ds As DataTable = cDetalleCuenta.DevolverReporteDeudasClientes()

        Dim cboDeudas As DataGridViewButtonColumn = New DataGridViewButtonColumn()

        cboDeudas.Name = "Deudas"

        ' The table name becomes the grid's table descriptor name, which
        ' GetTableDescriptor(Me.Text) relies on below to attach the summary row, so this must run
        ' before that lookup.
        ds.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = ds

        ' Turns on the filter for every column the bound table produced.
        For Each col As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            col.AllowFilter = True
        Next col
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        ' Points group captions at the summary row named "Sum" defined below, so each group
        ' caption shows its Deuda total beside the record count.
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

        ' DoubleAggregate sums the Deuda column as doubles, and the format matches the one
        ' QueryCellStyleInfo applies to single Deuda cells.
        Dim sumColumn As New GridSummaryColumnDescriptor("Sum", Syncfusion.Grouping.SummaryType.DoubleAggregate, "Deuda", "{Sum:##.#0}")


        Dim sumRowDescr As New GridSummaryRowDescriptor("Sum", "Deuda", sumColumn)
        sumRowDescr.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        sumRowDescr.Appearance.AnyCell.BackColor = Color.Cornsilk

        Me.GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(sumRowDescr)

    End Sub

    ''' <summary>
    ''' Runs for each cell as it is drawn; only record field cells are changed, so captions and
    ''' summary rows keep their own style. Static cells display values without an editor. With
    ''' ##.#0, 0.5 shows as .50 and 1234.5 as 1234.50.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(sender As Object, e As GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo

        If e.TableCellIdentity.TableCellType = GridTableCellType.RecordFieldCell OrElse e.TableCellIdentity.TableCellType = GridTableCellType.AlternateRecordFieldCell Then
            e.Style.CellType = "Static"

            If e.TableCellIdentity.Column.MappingName = "Deuda" Then
                e.Style.Format = "##.#0"
            End If

            If e.TableCellIdentity.Column.MappingName = "Fecha" Then
                e.Style.Format = "dd/MM/yyyy"
            End If
        End If
    End Sub

    Private Sub GridGroupingControl2_TableControlCellDoubleClick(sender As System.Object, e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableControlCellClickEventArgs) Handles GridGroupingControl2.TableControlCellDoubleClick

        Dim currentElement As Syncfusion.Grouping.Element = Me.GridGroupingControl2.Table.GetInnerMostCurrentElement
        If Not currentElement Is Nothing Then
            Dim currentTable As GridTable = IIf(TypeOf (currentElement.ParentTable) Is GridTable, currentElement.ParentTable, Nothing)
            Dim currentTableControl As GridTableControl = Me.GridGroupingControl2.GetTableControl(currentTable.TableDescriptor.Name)
            Dim currentCell As GridCurrentCell = currentTableControl.CurrentCell

            Dim currentCellStyleInfo As GridTableCellStyleInfo = currentTable.GetTableCellStyle(currentCell.RowIndex, currentCell.ColIndex)

            Dim currentRecord As GridRecord = IIf(TypeOf (currentElement) Is GridRecord, currentElement, Nothing)

            ' A double-click can land on a record's row element rather than on the record itself,
            ' and in that case the owning record is taken from ParentRecord.
            If currentRecord Is Nothing Then
                If TypeOf (currentElement) Is GridRecordRow Then
                    currentRecord = IIf(TypeOf (currentElement.ParentRecord) Is GridRecord, currentElement.ParentRecord, Nothing)
                End If
            End If


            If Not currentRecord Is Nothing Then

                ' Opens the payment form modally for the clicked record's ID, so this report waits
                ' until that form closes.
                Dim vtn As New frmPagoParcial
                vtn.inicliente1_(CType(currentRecord.GetValue("ID"), Integer), True)
                vtn.ShowDialog()
            End If
        End If

    End Sub
End Class
