' Fills a grouping grid with a minimum-stock report, choosing its data source by a configuration
' value. When that value equals 323, the client controller's DevolverPensionadosMinimos supplies
' the rows; otherwise, the product controller's DevolverProductosStockMinimo does. The chbTodo
' checkbox state is passed to either call, and toggling it repeats the same choice and rebinds the
' grid. A style handler formats numeric columns in two cell types.
Imports System.Data
Imports ConfigRennelor

Public Class frmReporteStockMinimo : Inherits frmAHeredarReporte
    ''' <summary>
    ''' Shared by the load and checkbox handlers, while each handler creates its own product
    ''' controller.
    ''' </summary>
    Dim ctlClie As New ControlConsumoLib.ctlClientes

    Private Sub frmReporteDeudas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ctlProd As New ControlConsumoLib.ctlProductos
        Dim dtrDetallado As DataTable = New DataTable

        ' CInt throws if the configuration value cannot be converted to an integer.
        If CInt(configuration.gStyleBoliches1) = 323 Then
            dtrDetallado = ctlClie.DevolverPensionadosMinimos(chbTodo.Checked)

        Else
            dtrDetallado = ctlProd.DevolverProductosStockMinimo(chbTodo.Checked)
        End If


        dtrDetallado.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = dtrDetallado

        Dim gr As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor

        ' Runs after binding so that filtering is enabled on the bound table's columns.
        For Each gr In Me.GridGroupingControl2.TableDescriptor.Columns
            gr.AllowFilter = True
        Next
        Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"

        Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"


    End Sub


    Private Sub gridGroupingControl1_QueryCellStyleInfo(sender As Object, e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        ' Only the two cell types given by these numeric enum values are styled, and other cells
        ' keep their defaults.
        If (e.TableCellIdentity.TableCellType = CType(25, Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType) _
              OrElse e.TableCellIdentity.TableCellType = CType(26, Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType)) Then
            e.Style.CellType = "Static"

            If (e.TableCellIdentity.Column.MappingName = "Costo") Then
                e.Style.Format = "#0.##0"
            End If
            If (e.TableCellIdentity.Column.MappingName = "Stock") Then
                e.Style.Format = "#0.0#"
            End If
            If (e.TableCellIdentity.Column.MappingName = "DiffStockVsMax") Then
                e.Style.Format = "##.##"
            End If

        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles chbTodo.CheckedChanged
        Dim ctlProd As New ControlConsumoLib.ctlProductos
        Dim dtrDetallado As DataTable
        If CInt(configuration.gStyleBoliches1) = 323 Then
            dtrDetallado = ctlClie.DevolverPensionadosMinimos(chbTodo.Checked)

        Else
            dtrDetallado = ctlProd.DevolverProductosStockMinimo(chbTodo.Checked)
        End If

        ' Clearing the source first makes the grid drop the old table before it takes the new one.
        Me.GridGroupingControl2.DataSource = Nothing
        Me.GridGroupingControl2.DataSource = dtrDetallado

    End Sub
End Class
