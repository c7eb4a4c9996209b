' Shows a calendar of scheduled visits for the value picked in cboMeseroID, built on Syncfusion's
' ScheduleControl with a SimpleScheduleDataProviderVisitas as its data source. The constructor
' first attaches a provider read from default.schedule, or an empty one, and sets the look and
' handlers. Load then fills the combo and replaces that provider with one filled by
' InitializeData. Clicks on the calendar or the new button open frmEntProgramacion to insert or
' edit an entry. After the dialog, load1 rebuilds the provider from the current combo value so the
' calendar shows the stored data again.
Imports System.IO
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Schedule
Imports Syncfusion.Windows.Forms.Schedule

Public Class frmCalendarioVisitas
    ''' <summary>
    ''' _MeseroID follows the combo selection, while _TipoUsuarioID and meseroProgramacion come only
    ''' from ini_; all three are handed to frmEntProgramacion.ini_.
    ''' </summary>
    Private _MeseroID, _TipoUsuarioID As Integer
    Private ReadOnly ctlMeseros As New ControlConsumoLib.ctlMeseros
    Private _fecha As Date
    Private meseroProgramacion As Integer
    Private contextMenuStrip1 As ContextMenuStrip

    ''' <summary>
    ''' Call before showing the form: the dialogs opened later read meseroProgramacion and
    ''' _TipoUsuarioID, which stay 0 if ini_ was skipped. _fecha is stored here and not read again
    ''' in this class.
    ''' </summary>
    Public Sub ini_(mesero As Integer, fec As Date, tipoUsuario As Integer)
        meseroProgramacion = mesero
        _fecha = fec
        _TipoUsuarioID = tipoUsuario
    End Sub

    Private Sub menuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ScheduleControl1.ScheduleType <> ScheduleViewType.Day Then

            ScheduleControl1.PerformSwitchToScheduleViewTypeClick(ScheduleViewType.Day)
        End If


    End Sub

    Private Sub menuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ScheduleControl1.ScheduleType <> ScheduleViewType.Week Then

            ScheduleControl1.PerformSwitchToScheduleViewTypeClick(ScheduleViewType.Week)
        End If
    End Sub

    Private Sub menuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ScheduleControl1.ScheduleType <> ScheduleViewType.WorkWeek Then

            ScheduleControl1.PerformSwitchToScheduleViewTypeClick(ScheduleViewType.WorkWeek)
        End If
    End Sub

    Private Sub menuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ScheduleControl1.ScheduleType <> ScheduleViewType.Month Then

            ScheduleControl1.PerformSwitchToScheduleViewTypeClick(ScheduleViewType.Month)
        End If
    End Sub

    Private Sub frmCalendario_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        RellenarComboBox(cboMeseroID, ctlMeseros.devolverMeserosActivosPorNombre, True, "Todos")

        ' Taken right after filling, so the first InitializeData call uses the combo's initial
        ' selection.
        _MeseroID = cboMeseroID.SelectedValue

        Dim SimpleScheduleDataProviderVisitas As New SimpleScheduleDataProviderVisitas()
        SimpleScheduleDataProviderVisitas.MasterList = SimpleScheduleDataProviderVisitas.InitializeData(_MeseroID)
        SimpleScheduleDataProviderVisitas.FileName = "random.schedule"
        ScheduleControl1.DataSource = SimpleScheduleDataProviderVisitas
        ' The provider is written back to its FileName when the control closes, with no prompt.
        ScheduleControl1.DataSource.SaveOnCloseBehaviorAction = SaveOnCloseBehavior.SaveAutomaticallyWithoutPrompting

        ' Four divisions per hour gives 15-minute slots in the day and week views.
        ScheduleControl1.Appearance.DivisionsPerHour = 4
        ScheduleControl1.Appearance.DayItemFormat = "[subject]"
        ScheduleControl1.Appearance.AllDayItemFormat = "[subject]"
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        'Create the schedule data from either default.schedule or manually.
        Dim SimpleScheduleDataProviderVisitas As SimpleScheduleDataProviderVisitas
        ' Runs before Load, so this provider is only what the control holds until Load swaps in
        ' the InitializeData one.
        If File.Exists("default.schedule") Then
            SimpleScheduleDataProviderVisitas = SimpleScheduleDataProviderVisitas.LoadBinary("default.schedule")
            SimpleScheduleDataProviderVisitas.FileName = "default.schedule"
        Else
            SimpleScheduleDataProviderVisitas = New SimpleScheduleDataProviderVisitas()
            SimpleScheduleDataProviderVisitas.MasterList = New SimpleScheduleAppointmentVisitasList()
            SimpleScheduleDataProviderVisitas.FileName = "default.schedule"
        End If

        ScheduleControl1.Appearance.VisualStyle = GridVisualStyles.Office2007Blue

        ScheduleControl1.NavigationPanelFillWithCalendar = True
        ' Mouse dragging is turned off here, and ItemChanging also cancels resize starts, so times
        ' change only through the edit dialog.
        ScheduleControl1.AllowAdjustAppointmentsWithMouse = False

        ScheduleControl1.Calendar.DateValue = DateTime.Now
        ScheduleControl1.ScheduleType = ScheduleViewType.Day

        ScheduleControl1.DataSource = SimpleScheduleDataProviderVisitas
        AddHandler ScheduleControl1.ScheduleAppointmentClick, AddressOf ScheduleControl1_ScheduleAppointmentClick
        AddHandler ScheduleControl1.ItemChanging, AddressOf scheduleControl1_ItemChanging
    End Sub

    ''' <summary>
    ''' A left click on an empty slot opens an insert dialog seeded with the clicked time. A left
    ''' click on an existing item opens a modify dialog keyed by its UniqueID.
    ''' </summary>
    Private Sub ScheduleControl1_ScheduleAppointmentClick(sender As Object, e As ScheduleAppointmentClickEventArgs)
        If e.Item Is Nothing Then
            If e.ClickType = ScheduleAppointmentClickType.LeftClick Then
                Dim ent As New frmEntProgramacion : ent.Text = "Insertar Programacion"
                ent.ini_(_MeseroID, meseroProgramacion, _TipoUsuarioID)
                ent.CargarDatos(0, dgvGeneral, cboMeseroID.SelectedValue, e.ClickDateTime)
                ' The insert path reloads whatever the dialog result, unlike the modify path
                ' below.
                ent.ShowDialog() : load1()
            Else

                ' Cancelling a non-left click on empty space stops the control's own handling of
                ' that click.
                e.Cancel = True
            End If
        Else
            If e.ClickType = ScheduleAppointmentClickType.LeftClick Then
                Dim ent As New frmEntProgramacion : ent.Text = "Modificar Programacion"
                ent.ini_(_MeseroID, meseroProgramacion, _TipoUsuarioID)
                ' The editor is passed the item id plus 0 and Now; for an edit, the stored entry
                ' supplies the real values.
                ent.CargarDatos(e.Item.UniqueID, dgvGeneral, 0, Now)
                ent.ShowDialog() : If ent.DialogResult = DialogResult.OK Then load1()

            End If
            ' Cancelled for every click on an item, including right clicks, so the control's
            ' built-in appointment editor never opens.
            e.Cancel = True

        End If
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles butClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Uses the cached _MeseroID, whereas load1 reads cboMeseroID.SelectedValue at call time.
    ''' </summary>
    Sub load()
        Dim SimpleScheduleDataProviderVisitas As New SimpleScheduleDataProviderVisitas()
        SimpleScheduleDataProviderVisitas.MasterList = SimpleScheduleDataProviderVisitas.InitializeData(_MeseroID)
        SimpleScheduleDataProviderVisitas.FileName = "random.schedule"
        ScheduleControl1.DataSource = SimpleScheduleDataProviderVisitas
        ScheduleControl1.DataSource.SaveOnCloseBehaviorAction = SaveOnCloseBehavior.SaveAutomaticallyWithoutPrompting
    End Sub

    ''' <summary>
    ''' Each call builds a new provider and replaces the data source, so any changes held only in
    ''' the old provider are lost.
    ''' </summary>
    Sub load1()
        Dim SimpleScheduleDataProviderVisitas As New SimpleScheduleDataProviderVisitas()
        SimpleScheduleDataProviderVisitas.MasterList = SimpleScheduleDataProviderVisitas.InitializeData(cboMeseroID.SelectedValue)
        SimpleScheduleDataProviderVisitas.FileName = "random.schedule"
        ScheduleControl1.DataSource = SimpleScheduleDataProviderVisitas
        ScheduleControl1.DataSource.SaveOnCloseBehaviorAction = SaveOnCloseBehavior.SaveAutomaticallyWithoutPrompting
    End Sub


    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)
        load1()
    End Sub

    Private Sub ScheduleControl1_SetupContextMenu(sender As Object, e As ComponentModel.CancelEventArgs) Handles ScheduleControl1.SetupContextMenu


    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs)
        ' While the combo is being bound, SelectedValue can be a DataRowView instead of the key,
        ' and loading then would pass a row instead of an id.
        If TypeOf cboMeseroID.SelectedValue Is System.Data.DataRowView Then
            Return
        End If

        If cboMeseroID.SelectedValue Is Nothing Then
            Return
        End If


        load1()
    End Sub

    Private Sub cboMeseroID_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboMeseroID.SelectedValueChanged
        If TypeOf cboMeseroID.SelectedValue Is System.Data.DataRowView Then
            Return
        End If

        If cboMeseroID.SelectedValue Is Nothing Then
            Return
        End If


        ' _MeseroID is updated before reloading, so dialogs opened afterwards get the newly chosen
        ' value.
        _MeseroID = cboMeseroID.SelectedValue
        load1()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles butNEw.Click
        Dim ent As New frmEntProgramacion : ent.Text = "Insertar Programacion"
        ent.ini_(_MeseroID, meseroProgramacion, _TipoUsuarioID)
        ' New entries from the button default to 08:00 of the current day, e.g. Today plus 8
        ' hours.
        ent.CargarDatos(0, dgvGeneral, cboMeseroID.SelectedValue, Today.AddHours(8))
        ent.ShowDialog()
        ' Reloads even if the dialog was cancelled.
        load1()
    End Sub

    Private Sub scheduleControl1_ItemChanging(ByVal sender As Object, ByVal e As ScheduleAppointmentCancelEventArgs)
        ' Only the start of a resize is cancelled; other item actions pass through to the control.
        If (e.Action = ItemAction.ResizeStart) Then
            e.Cancel = True
            Return
        End If
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles butMes.Click
        ' The check avoids re-issuing a switch when the month view is already shown; the day and
        ' work-week buttons below follow the same pattern.
        If ScheduleControl1.ScheduleType <> ScheduleViewType.Month Then

            ScheduleControl1.PerformSwitchToScheduleViewTypeClick(ScheduleViewType.Month)
        End If
    End Sub


    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles butDia.Click
        If ScheduleControl1.ScheduleType <> ScheduleViewType.Day Then

            ScheduleControl1.PerformSwitchToScheduleViewTypeClick(ScheduleViewType.Day)
        End If
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles butRefresh.Click
        ' Refresh rebuilds from the database-backed list for the current combo value, not from the
        ' schedule file.
        load1()
    End Sub

    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles butSemana.Click
        If ScheduleControl1.ScheduleType <> ScheduleViewType.WorkWeek Then

            ScheduleControl1.PerformSwitchToScheduleViewTypeClick(ScheduleViewType.WorkWeek)
        End If
    End Sub
End Class
