' Shows one client's package sessions on a month calendar and lets the user add a session by
' double-clicking an empty day or remove one by double-clicking an existing entry. The caller must
' call ini_ before the form loads, because Load reads the client and package ids to fetch the
' package totals and build the calendar. Every add or remove writes through ctlUsoPaq, adjusts the
' stored used count by one, rebuilds the calendar data source, and updates the local Usada
' counter. _Nuevo selects between a strict mode that caps sessions at the package quantity and a
' lenient mode that only warns.
Imports ControlConsumoLib

Public Class frmCalendarioPaquetes
    Private _MeseroID As Integer
    Private _TipoUsuarioID As Integer

    Private _clienteID As Integer
    Private _DetPaqueteID As Integer
    Private ReadOnly ctlclien As New ctlClientes_NT
    Private ReadOnly ctlUsoPaq As New ctlDetalleCuentas_Paquetes
    ''' <summary>
    ''' Cantidad is the package's session quantity and Usada the count already used. Both are read
    ''' once on Load and afterwards changed only locally, in step with each ActualizarCantidadUsada
    ''' call.
    ''' </summary>
    Private Cantidad As Integer
    Private Usada As Integer

    ''' <summary>
    ''' A value of 1 selects strict mode: sessions cannot exceed Cantidad, and the form cannot be
    ''' closed with Button2 until Cantidad is reached.
    ''' </summary>
    Private _Nuevo As Integer = 0
    ''' <summary>
    ''' Must run before the form is shown, since frmCalendario_Load uses these ids immediately.
    ''' </summary>
    Public Sub ini_(clienteId As Integer, detallePaqueteId As Integer, nuevo As Integer)
        _clienteID = clienteId
        _DetPaqueteID = detallePaqueteId
        _Nuevo = nuevo
    End Sub
    Private Sub frmCalendario_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim DTable As DataTable
        ' Only the first row is read, so an empty table makes Rows(0) throw before the calendar is
        ' built.
        DTable = ctlUsoPaq.DevolverDetalleCalendario(_clienteID, _DetPaqueteID)

        Cantidad = DTable.Rows(0).Item("Cantidad")
        Usada = DTable.Rows(0).Item("CantidadUsada")

        SesionesBtn.Text = Usada
        RellenarComboBox(ClienteComboSYBEMEX, ctlclien.DevolverCliente(), True, "Todos")
        ClienteComboSYBEMEX.SelectedValue = _clienteID
        CargarCalendario()


        ' Hides the side calendar and navigation panel so that only the schedule grid remains
        ' visible.
        ScheduleControl1.Calendar.Width = 0
        ScheduleControl1.Calendar.Visible = False
        ScheduleControl1.NavigationPanel.Width = 0
        ScheduleControl1.Calendar.Width = 0
        ScheduleControl1.Calendar.Visible = False
        ScheduleControl1.NavigationPanel.Width = 0
    End Sub

    ''' <summary>
    ''' Sets up an initial data source from default.schedule, or from an empty list when the file is
    ''' absent. CargarCalendario replaces it during Load.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para inicializar el diseñador de Windows Forms.
        InitializeComponent()
        Dim dataprovider As SimpleScheduleDataProviderPaquetes
        If System.IO.File.Exists("default.schedule") Then
            dataprovider = SimpleScheduleDataProviderPaquetes.LoadBinary("default.schedule")
            dataprovider.FileName = "default.schedule"
        Else
            dataprovider = New SimpleScheduleDataProviderPaquetes
            dataprovider.MasterList = New SimpleScheduleAppointmentPaquetesList
            dataprovider.FileName = "default.schedule"
        End If

        ScheduleControl1.Appearance.VisualStyle = CType(2, Syncfusion.Windows.Forms.GridVisualStyles)
        ScheduleControl1.NavigationPanelFillWithCalendar = True
        ' Together with the ItemChanging handler, which cancels moves, this keeps entries fixed to
        ' the dates on which they were saved.
        ScheduleControl1.AllowAdjustAppointmentsWithMouse = False

        ScheduleControl1.Calendar.DateValue = Date.Now
        ScheduleControl1.ScheduleType = Syncfusion.Windows.Forms.Schedule.ScheduleViewType.Month
        ScheduleControl1.DataSource = dataprovider
        ' These two events are wired here because their handlers have no Handles clause.
        AddHandler ScheduleControl1.ScheduleAppointmentClick, AddressOf ScheduleControl1_ScheduleAppointmentClick
        AddHandler ScheduleControl1.ItemChanging, AddressOf scheduleControl1_ItemChanging

    End Sub

    Private Sub ScheduleControl1_ScheduleAppointmentClick(sender As Object, e As Syncfusion.Windows.Forms.Schedule.ScheduleAppointmentClickEventArgs)
        ' Strict mode: with Cantidad 10 and Usada 10, a double-click only shows the completion
        ' message and saves nothing. Lenient mode (below): at Usada = Cantidad it still shows the
        ' message, but then saves, leaving Usada at 11.
        If _Nuevo = 1 Then
            If e.Item Is Nothing AndAlso e.ClickType = Syncfusion.Windows.Forms.Schedule.ScheduleAppointmentClickType.DoubleClick Then
                ' A date that already holds a use for this client is ignored silently.
                If Not verificarFecha(_clienteID, e.ClickDateTime) Then
                    If Usada < Cantidad Then
                        ctlUsoPaq.SetUsoPaqueteID(0)
                        ctlUsoPaq.GuardarUsoPaquete(e.ClickDateTime, _DetPaqueteID)
                        ' The stored count is adjusted before the calendar reloads; the local
                        ' counter follows, so Usada mirrors the database without re-reading it.
                        ctlUsoPaq.ActualizarCantidadUsada(_DetPaqueteID, 1)
                        CargarCalendario()
                        Usada += 1
                    Else
                        MsgBox("Se completo el Plan")
                    End If
                    SesionesBtn.Text = Usada
                End If
                ' Exits so that empty-cell double-clicks never reach the removal branch below.
                Exit Sub
            End If
        Else
            If e.Item Is Nothing AndAlso e.ClickType = Syncfusion.Windows.Forms.Schedule.ScheduleAppointmentClickType.DoubleClick Then
                If Not verificarFecha(_clienteID, e.ClickDateTime) Then
                    If Usada = Cantidad Then
                        MsgBox("Se completo el Plan")
                    End If

                    ctlUsoPaq.SetUsoPaqueteID(0)
                    ctlUsoPaq.GuardarUsoPaquete(e.ClickDateTime, _DetPaqueteID)
                    ctlUsoPaq.ActualizarCantidadUsada(_DetPaqueteID, 1)
                    CargarCalendario()
                    Usada += 1
                    SesionesBtn.Text = Usada

                End If
                Exit Sub
            End If
        End If

        ' Reached when an existing entry is clicked, or when an empty cell is clicked without a
        ' double-click. Only a double-click on an entry removes it.
        If e.ClickType = Syncfusion.Windows.Forms.Schedule.ScheduleAppointmentClickType.DoubleClick Then
            ' Entries shown for the client may belong to other packages; only uses owned by
            ' _DetPaqueteID are deleted, and the stored count drops by one.
            If VerificarPaquete(e.Item.UniqueID) Then
                ctlUsoPaq.EliminarUsoPaquetesXId(e.Item.UniqueID)
                ctlUsoPaq.ActualizarCantidadUsada(_DetPaqueteID, -1)
                CargarCalendario()
                Usada -= 1
                SesionesBtn.Text = Usada
            Else
                MsgBox("Esta Entrega pertenece a otro Plan")
            End If
        End If

        'Cancel the default handling of appointment opening.
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Looks up which package detail owns the given use id and returns True only when it matches
    ''' this form's package.
    ''' </summary>
    Public Function VerificarPaquete(UsoId As Integer) As Boolean
        Dim ctlUsoPaq As New ctlDetalleCuentas_Paquetes
        Dim id As Integer = ctlUsoPaq.VerificarPaqueteXuso(UsoId)
        If id = _DetPaqueteID Then

            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Rebuilds the data source from InitializeData for the current client and package each time,
    ''' so the calendar reflects the database after every add or remove.
    ''' </summary>
    Public Sub CargarCalendario()

        Dim dataprovider As New SimpleScheduleDataProviderPaquetes
        dataprovider.MasterList = SimpleScheduleDataProviderPaquetes.InitializeData(_clienteID, _DetPaqueteID)
        dataprovider.FileName = "random.schedule"
        ScheduleControl1.DataSource = dataprovider
        ScheduleControl1.DataSource.SaveOnCloseBehaviorAction = Syncfusion.Schedule.SaveOnCloseBehavior.ActionSaveWithoutPrompt
        ScheduleControl1.Appearance.DivisionsPerHour = 22
        ScheduleControl1.Appearance.DayItemFormat = "[subject]"
        ScheduleControl1.Appearance.AllDayItemFormat = "[subject]"
    End Sub

    ''' <summary>
    ''' A True result makes the click handler skip saving for that date.
    ''' </summary>
    Public Function verificarFecha(id As Integer, fecha As DateTime) As Boolean
        Return ctlUsoPaq.VerificarFecha(id, fecha)
    End Function
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Strict mode keeps the form open while Usada is below Cantidad. Lenient mode warns when Usada
    ''' exceeds Cantidad but closes either way.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If _Nuevo = 1 Then
            If Usada < Cantidad Then
                MsgBox("No se ha completado la cantidad de entregas")
            Else
                Me.Close()
            End If
        Else
            If Usada > Cantidad Then
                MsgBox("Se ha sobepasado la cantidad de entregas")
            End If
            Me.Close()
        End If


    End Sub

    ''' <summary>
    ''' Reloads the same data as CargarCalendario but leaves the appearance settings unchanged.
    ''' </summary>
    Sub load()


        Dim dataprovider As New SimpleScheduleDataProviderPaquetes
        dataprovider.MasterList = SimpleScheduleDataProviderPaquetes.InitializeData(_clienteID, _DetPaqueteID)
        dataprovider.FileName = "random.schedule"

        ScheduleControl1.DataSource = dataprovider
        ScheduleControl1.DataSource.SaveOnCloseBehaviorAction = Syncfusion.Schedule.SaveOnCloseBehavior.ActionSaveWithoutPrompt

    End Sub

    Sub load1()


        Dim dataprovider As New SimpleScheduleDataProviderPaquetes
        dataprovider.MasterList = SimpleScheduleDataProviderPaquetes.InitializeData(_clienteID, _DetPaqueteID)
        dataprovider.FileName = "random.schedule"

        ScheduleControl1.DataSource = dataprovider
        ScheduleControl1.DataSource.SaveOnCloseBehaviorAction = Syncfusion.Schedule.SaveOnCloseBehavior.ActionSaveWithoutPrompt

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        load1()
    End Sub

    Dim contextMenuStrip1 As ContextMenuStrip
    ''' <summary>
    ''' Cancels the schedule's own context menu and clears any assigned strip, so right-clicking
    ''' shows nothing.
    ''' </summary>
    Private Sub ScheduleControl1_SetupContextMenu(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ScheduleControl1.SetupContextMenu

        contextMenuStrip1 = New ContextMenuStrip()
        Me.ScheduleControl1.ContextMenuStrip = Nothing
        e.Cancel = True 'System menu is being used , so cancel is set to true
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs)
        load1()
    End Sub

    Private Sub cboMeseroID_SelectedValueChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the programming form modally and refreshes the calendar after it closes.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs)
        Dim progfrm As New frmEntProgramacion
        progfrm.Text = "Insertar Programacion"
        progfrm.ShowDialog()
        load1()
    End Sub

    ''' <summary>
    ''' Move actions are cancelled; other item changes pass through.
    ''' </summary>
    Private Sub scheduleControl1_ItemChanging(sender As Object, e As Syncfusion.Schedule.ScheduleAppointmentCancelEventArgs)
        If e.Action = Syncfusion.Schedule.ItemAction.Move Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Me.load1()
    End Sub

    ''' <summary>
    ''' Returns to month view when another view is active; the call is skipped if month view is
    ''' already shown.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If Me.ScheduleControl1.ScheduleType <> Syncfusion.Windows.Forms.Schedule.ScheduleViewType.Month Then
            Me.ScheduleControl1.PerformSwitchToScheduleViewTypeClick(Syncfusion.Windows.Forms.Schedule.ScheduleViewType.Month)
        End If
    End Sub
End Class
