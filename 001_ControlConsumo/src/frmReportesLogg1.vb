Imports System.Drawing.Imaging
Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Grid
Imports System.Data
Imports ControlConsumoLib.devuelveConfig
Imports Syncfusion.GridHelperClasses

''' <summary>
''' Form that lists Logg entries within a chosen date and time range in a Syncfusion grouping grid,
''' with each entry's user name resolved from Meseros.
''' </summary>
Public Class frmReportesLogg1
    Dim filter As Syncfusion.GridHelperClasses.GridOffice2007Filter
    Private _mesero As String = ""
    Private _obs As String = ""
    Private _montoIni As Double = 0
    Private _montoFin As Double = 0

    Private Sub ReportesLogg1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.filter = New Syncfusion.GridHelperClasses.GridOffice2007Filter()

        Try

            ' Picks the shift window around _horaCierreTurno. With a closing hour of 6, at 03:00
            ' the range is yesterday 06:00 to today 06:00, which is the shift still running; at
            ' 10:00 it is today 06:00 to tomorrow 06:00.
            If Now.Hour < ControlConsumoLib.VariableGeneral._horaCierreTurno Then
                Me.dtpDesdeDate.Value = Today.AddDays(-1).AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                Me.dtpHastaDate.Value = Today.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                ' The Time pickers only supply the time of day to the query, so in both branches
                ' they are set to the closing hour.
                Me.dtpDesdeTime.Value = Today.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                Me.dtpHastaTime.Value = Today.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
            Else
                Me.dtpDesdeTime.Value = Today.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                Me.dtpHastaTime.Value = Today.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                Me.dtpDesdeDate.Value = Today.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                Me.dtpHastaDate.Value = Today.AddDays(1).AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
            End If

            Dim conf As New ControlConsumoLib.clsTurnos
            ' Each bound joins the date from a Date picker with the time from its Time picker,
            ' separated by a space and wrapped in CaracterFecha on both sides. BETWEEN includes
            ' both bounds. The left join keeps log rows whose userID has no matching MeseroID, and
            ' Personal is then null.
            Dim dt As DataTable = ControlConsumoLib.BD.ConsultaVer("Select Fecha, Formulario, Meseros.Nombre as Personal, Accion  from Logg left join Meseros on Meseros.MeseroID= Logg.userID where Logg.Fecha between " & ConfigRennelor.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha)
            ' The table name is set to the form caption, so the grid shows the form title for this
            ' data.
            dt.TableName = Me.Text
            Me.GridGroupingControl2.DataSource = dt
            Me.GridGroupingControl2.Appearance.AnyCell.AutoSize = True

            Dim column As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
            ' Columns exist only after DataSource is assigned, so filtering must be enabled after
            ' binding and again after every rebind.
            For Each column In Me.GridGroupingControl2.TableDescriptor.Columns
                column.AllowFilter = True
            Next column


            ' Group caption rows take the record background and a static cell type, so captions
            ' look like plain rows and cannot be edited.
            Me.GridGroupingControl2.Appearance.GroupCaptionCell.BackColor = Me.GridGroupingControl2.Appearance.RecordFieldCell.BackColor
            Me.GridGroupingControl2.Appearance.GroupCaptionCell.Borders.Top = New Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Office2007DarkBorder)
            Me.GridGroupingControl2.Appearance.GroupCaptionCell.CellType = "Static"

            ' Caption rows use the same height as record rows.
            Me.GridGroupingControl2.TableOptions.CaptionRowHeight = Me.GridGroupingControl2.TableOptions.RecordRowHeight

            Me.GridGroupingControl2.ChildGroupOptions.ShowAddNewRecordBeforeDetails = False
            Me.GridGroupingControl2.TableOptions.GridLineBorder = New Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Office2007Table, Color.FromArgb(208, 215, 229), Syncfusion.Windows.Forms.Grid.GridBorderWeight.Medium)
            Me.GridGroupingControl2.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = False
            Me.GridGroupingControl2.TopLevelGroupOptions.ShowCaption = False

            Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = False
            Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = True
            ' Each child group shows a Sum summary row and a caption with its record count, for
            ' example "12 Items".
            Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
            Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
            ' Selection is turned off both as grid selection and as list-box selection, so the
            ' grid is read-only for viewing.
            Me.GridGroupingControl2.TableModel.Options.AllowSelection = Syncfusion.Windows.Forms.Grid.GridSelectionFlags.None
            Me.GridGroupingControl2.TableModel.Options.ListBoxSelectionMode = System.Windows.Forms.SelectionMode.None

            ' Groups and records are expanded after the options are set, so every row is visible
            ' at once.
            Me.GridGroupingControl2.Table.ExpandAllGroups()
            Me.GridGroupingControl2.Table.ExpandAllRecords()


        Catch ex As Exception
            ' Any failure while loading or binding is shown as a message box, and the form stays
            ' open with whatever was already set.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reruns the same query with the range the user has now entered in the four pickers. It
    ''' rebinds the grid and reapplies filtering, selection and expansion. Unlike the load handler,
    ''' it is not wrapped in Try, so a failure here is not turned into a message box.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim dt As DataTable = ControlConsumoLib.BD.ConsultaVer("Select Fecha, Formulario, Meseros.Nombre as Personal, Accion  from Logg left join Meseros on Meseros.MeseroID= Logg.userID where Logg.Fecha between " & ConfigRennelor.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpHastaDate.Value) & " " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha)
        dt.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = dt
        Dim column As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor
        For Each column In Me.GridGroupingControl2.TableDescriptor.Columns
            column.AllowFilter = True
        Next column

        Me.GridGroupingControl2.TableModel.Options.AllowSelection = Syncfusion.Windows.Forms.Grid.GridSelectionFlags.None
        Me.GridGroupingControl2.TableModel.Options.ListBoxSelectionMode = System.Windows.Forms.SelectionMode.None


        Me.GridGroupingControl2.Table.ExpandAllGroups()
        Me.GridGroupingControl2.Table.ExpandAllRecords()

    End Sub
End Class
