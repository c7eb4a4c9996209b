' Shows, in a filterable read-only grid, the Clientes_NT clients whose reminder date falls between
' the two date pickers. Load sets a default range and runs the query once. Button1 reruns the same
' query with whatever range the user picked and rebinds the grid. Both paths bind a new DataTable
' and then set per-column filtering and the no-selection options again.
Imports ControlConsumoLib
Imports Syncfusion.GridHelperClasses
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Grid.Grouping
Public Class frmReportesPendientes

    Private filter As GridOffice2007Filter
    Private _mesero As String = ""
    Private _obs As String = ""
    Private _montoIni As Double = 0
    Private _montoFin As Double = 0

    Private Sub ReportesPendientes_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        filter = New GridOffice2007Filter()
        Try
            dtpDesdeDate.Value = Today
            ' Today at midnight plus one day, 23 hours, 59 minutes and 59 ms gives tomorrow at
            ' 23:59:00.059, so the default range covers today and tomorrow.
            dtpHastaDate.Value = Today.AddDays(1).AddHours(23).AddMinutes(59).AddMilliseconds(59)
            Dim turnos As New clsTurnos()
            ' The dates go through ArmarFecha and are joined into the SQL text. BETWEEN includes
            ' both ends.
            Dim dt As DataTable = ControlConsumoLib.BD.ConsultaVer("select Nombre, apellidos,Cel,FechaRecordatorio,Observacion from Clientes_NT where FechaRecordatorio between " & ControlConsumoLib.VariableGeneral.ArmarFecha(dtpDesdeDate.Value) & " and " & ControlConsumoLib.VariableGeneral.ArmarFecha(dtpHastaDate.Value))
            ' Names the table after the form caption.
            dt.TableName = Text
            GridGroupingControl2.DataSource = dt
            GridGroupingControl2.Appearance.AnyCell.AutoSize = True
            ' Filtering is switched on column by column after binding, because the column
            ' descriptors come from the new table.
            For Each columna As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
                columna.AllowFilter = True
            Next
            ' The group caption rows are styled to match record cells: same background, a top
            ' border, static cell type and record row height.
            GridGroupingControl2.Appearance.GroupCaptionCell.BackColor = GridGroupingControl2.Appearance.RecordFieldCell.BackColor
            GridGroupingControl2.Appearance.GroupCaptionCell.Borders.Top = New GridBorder(GridBorderStyle.Standard)
            GridGroupingControl2.Appearance.GroupCaptionCell.CellType = "Static"
            GridGroupingControl2.TableOptions.CaptionRowHeight = GridGroupingControl2.TableOptions.RecordRowHeight
            GridGroupingControl2.ChildGroupOptions.ShowAddNewRecordBeforeDetails = False
            GridGroupingControl2.TableOptions.GridLineBorder = New GridBorder(GridBorderStyle.Solid, Color.FromArgb(208, 215, 229), GridBorderWeight.Thin)
            GridGroupingControl2.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = False
            GridGroupingControl2.TopLevelGroupOptions.ShowCaption = False
            ' Turns off cell and row selection, so the grid is view-only.
            GridGroupingControl2.TableModel.Options.AllowSelection = GridSelectionFlags.None
            GridGroupingControl2.TableModel.Options.ListBoxSelectionMode = SelectionMode.None
            GridGroupingControl2.Table.ExpandAllGroups()
            GridGroupingControl2.Table.ExpandAllRecords()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Has no Try, so an error in the query or binding here is not caught by this handler.
        Dim dt As DataTable = ControlConsumoLib.BD.ConsultaVer("select Nombre, apellidos,Cel,FechaRecordatorio,Observacion from Clientes_NT where FechaRecordatorio between " & ControlConsumoLib.VariableGeneral.ArmarFecha(dtpDesdeDate.Value) & " and " & ControlConsumoLib.VariableGeneral.ArmarFecha(dtpHastaDate.Value))
        dt.TableName = Text
        GridGroupingControl2.DataSource = dt
        For Each columna As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            columna.AllowFilter = True
        Next
        GridGroupingControl2.TableModel.Options.AllowSelection = GridSelectionFlags.None
        GridGroupingControl2.TableModel.Options.ListBoxSelectionMode = SelectionMode.None
        GridGroupingControl2.Table.ExpandAllGroups()
        GridGroupingControl2.Table.ExpandAllRecords()
    End Sub

End Class
