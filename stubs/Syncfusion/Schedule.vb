' Stand-in for Syncfusion's schedule (Syncfusion.Schedule, Syncfusion.Windows.Forms.Schedule): appointments,
' their lists and data provider, and a plain calendar control that lists each day's appointments.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Reflection

Namespace Syncfusion

    Public NotInheritable Class ScheduleWindowsAssembly
        ''' <summary>Resolves no assembly: every type saved by the schedule lives in the loaded assemblies.</summary>
        Public Shared Function AssemblyResolver(sender As Object, e As ResolveEventArgs) As [Assembly]
            Return Nothing
        End Function
    End Class

End Namespace

Namespace Syncfusion.Schedule

    Public Enum SaveOnCloseBehavior
        ActionSaveWithoutPrompt
        SaveAutomaticallyWithoutPrompting
        DoNotSave
    End Enum

    Public Enum CalendarNavigationPanelPosition
        Left
        Right
    End Enum

    Public Enum ItemAction
        Move
        ResizeStart
        ResizeEnd
        Edit
    End Enum

    Public Interface IScheduleAppointment
        Property UniqueID As Integer
        Property StartTime As Date
        Property EndTime As Date
        Property Subject As String
        Property Content As String
        Property LocationValue As String
        Property LabelValue As Integer
        Property MarkerValue As Integer
        Property ReminderValue As Integer
        Property Reminder As Boolean
        Property AllDay As Boolean
        Property Dirty As Boolean
    End Interface

    <Serializable>
    Public Class ScheduleAppointment
        Implements IScheduleAppointment
        Public Property UniqueID As Integer Implements IScheduleAppointment.UniqueID
        Public Property StartTime As Date Implements IScheduleAppointment.StartTime
        Public Property EndTime As Date Implements IScheduleAppointment.EndTime
        Public Property Subject As String Implements IScheduleAppointment.Subject
        Public Property Content As String Implements IScheduleAppointment.Content
        Public Property LocationValue As String Implements IScheduleAppointment.LocationValue
        Public Property LabelValue As Integer Implements IScheduleAppointment.LabelValue
        Public Property MarkerValue As Integer Implements IScheduleAppointment.MarkerValue
        Public Property ReminderValue As Integer Implements IScheduleAppointment.ReminderValue
        Public Property Reminder As Boolean Implements IScheduleAppointment.Reminder
        Public Property AllDay As Boolean Implements IScheduleAppointment.AllDay
        Public Property Dirty As Boolean Implements IScheduleAppointment.Dirty
    End Class

    <Serializable>
    Public Class SimpleScheduleAppointment
        Inherits ScheduleAppointment
    End Class

    Public Interface IScheduleAppointmentList
        Inherits IEnumerable
        ReadOnly Property Count As Integer
        Default ReadOnly Property Item(index As Integer) As IScheduleAppointment
    End Interface

    ''' <summary>Appointments kept in an ArrayList (the List the derived lists serialize).</summary>
    <Serializable>
    Public Class ScheduleAppointmentList
        Implements IScheduleAppointmentList

        Protected Property List As New ArrayList

        Public ReadOnly Property Count As Integer Implements IScheduleAppointmentList.Count
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As IScheduleAppointment Implements IScheduleAppointmentList.Item
            Get
                Return List(index)
            End Get
        End Property

        Public Sub Add(item As IScheduleAppointment)
            List.Add(item)
        End Sub

        Public Sub Remove(item As IScheduleAppointment)
            List.Remove(item)
        End Sub

        Public Sub SortStartTime()
            Dim orden = List.Cast(Of IScheduleAppointment).OrderBy(Function(a) a.StartTime).ToList()
            List.Clear()
            List.AddRange(orden)
        End Sub

        Public Overridable Function NewScheduleAppointment() As IScheduleAppointment
            Return New ScheduleAppointment
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    <Serializable>
    Public Class SimpleScheduleAppointmentList
        Inherits ScheduleAppointmentList

        Public Overrides Function NewScheduleAppointment() As IScheduleAppointment
            Return New SimpleScheduleAppointment
        End Function
    End Class

    Public MustInherit Class ScheduleDataProvider
        Public Property SaveOnCloseBehaviorAction As SaveOnCloseBehavior
        Public Overridable Property IsDirty As Boolean

        Public MustOverride Function GetSchedule(startDate As Date, endDate As Date) As IScheduleAppointmentList
        Public MustOverride Function GetScheduleForDay(day As Date) As IScheduleAppointmentList
        Public MustOverride Function NewScheduleAppointment() As IScheduleAppointment
        Public MustOverride Sub AddItem(item As IScheduleAppointment)
        Public MustOverride Sub RemoveItem(item As IScheduleAppointment)

        Public Overridable Sub CommitChanges()
        End Sub
    End Class

    Public Class ScheduleAppointmentCancelEventArgs
        Inherits CancelEventArgs
        Public Property Item As IScheduleAppointment
        Public Property Action As ItemAction
    End Class

End Namespace

Namespace Syncfusion.Windows.Forms.Schedule

    Public Enum ScheduleViewType
        Day
        WorkWeek
        Week
        Month
    End Enum

    Public Enum ScheduleAppointmentClickType
        LeftClick
        DoubleClick
    End Enum

    Public Class ScheduleAppointmentClickEventArgs
        Inherits CancelEventArgs
        Public Property Item As Syncfusion.Schedule.IScheduleAppointment
        Public Property ClickType As ScheduleAppointmentClickType
        Public Property ClickDateTime As Date
    End Class

    Public Class ScheduleCalendar
        Friend Cambio As Action
        Private _fecha As Date = Date.Today
        Public Property Width As Integer
        Public Property Visible As Boolean = True

        Public Property DateValue As Date
            Get
                Return _fecha
            End Get
            Set(value As Date)
                _fecha = value
                Cambio?.Invoke()
            End Set
        End Property
    End Class

    Public Class ScheduleNavigationPanel
        Public Property Width As Integer
    End Class

    Public Class ScheduleAppearance
        Public Property VisualStyle As GridVisualStyles
        ''' <summary>
        ''' Never read here: Day, WorkWeek and Week views draw each day as one cell listing its
        ''' appointments, not as a time grid split into these divisions as Syncfusion does.
        ''' </summary>
        Public Property DivisionsPerHour As Integer = 2
        Public Property DayItemFormat As String = "[starttime] [subject]"
        Public Property AllDayItemFormat As String = "[subject]"
    End Class

    ''' <summary>Shows the days of the chosen view (1, 5, 7 or the month's 6 weeks), each with its appointments.</summary>
    Public Class ScheduleControl
        Inherits Control

        Private _datos As Syncfusion.Schedule.ScheduleDataProvider
        Private _tipo As ScheduleViewType = ScheduleViewType.Month

        Public Event ScheduleAppointmentClick As EventHandler(Of ScheduleAppointmentClickEventArgs)
        ''' <summary>
        ''' ItemChanging is declared but never raised, and AllowAdjustAppointmentsWithMouse is only
        ''' stored: this control offers no dragging, resizing or in-place editing of appointments,
        ''' whereas Syncfusion raises ItemChanging before such a change so that a handler can cancel
        ''' it.
        ''' </summary>
        Public Event ItemChanging As EventHandler(Of Syncfusion.Schedule.ScheduleAppointmentCancelEventArgs)
        Public Event SetupContextMenu As CancelEventHandler

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            Calendar.Cambio = AddressOf Invalidate
        End Sub

        ''' <summary>
        ''' Calendar.Visible, NavigationPanel.Width and the navigation panel settings below are only
        ''' stored; no navigation calendar is drawn, and the whole client area holds the header line
        ''' and the day cells, unlike Syncfusion, which shows a navigation calendar beside the
        ''' schedule.
        ''' </summary>
        Public ReadOnly Property Calendar As New ScheduleCalendar
        Public ReadOnly Property NavigationPanel As New ScheduleNavigationPanel
        Public ReadOnly Property Appearance As New ScheduleAppearance
        Public Property Culture As CultureInfo = CultureInfo.CurrentCulture
        ''' <summary>
        ''' Only stored here: reminders never pop up, whereas Syncfusion shows reminder alerts for
        ''' appointments that have Reminder set when this is on.
        ''' </summary>
        Public Property EnableAlerts As Boolean
        Public Property ISO8601CalenderFormat As Boolean
        Public Property NavigationPanelPosition As Syncfusion.Schedule.CalendarNavigationPanelPosition
        Public Property NavigationPanelFillWithCalendar As Boolean
        Public Property AllowAdjustAppointmentsWithMouse As Boolean
        Public Property ShowRoundedCorners As Boolean

        Public Property DataSource As Syncfusion.Schedule.ScheduleDataProvider
            Get
                Return _datos
            End Get
            Set(value As Syncfusion.Schedule.ScheduleDataProvider)
                _datos = value
                Invalidate()
            End Set
        End Property

        Public Property ScheduleType As ScheduleViewType
            Get
                Return _tipo
            End Get
            Set(value As ScheduleViewType)
                _tipo = value
                Invalidate()
            End Set
        End Property

        Public Sub PerformSwitchToScheduleViewTypeClick(tipo As ScheduleViewType)
            ScheduleType = tipo
        End Sub

        Private Function Dias() As List(Of Date)
            Dim d = Calendar.DateValue.Date
            Dim lunes = d.AddDays(-((CInt(d.DayOfWeek) + 6) Mod 7))
            Select Case _tipo
                Case ScheduleViewType.Day : Return {d}.ToList()
                Case ScheduleViewType.WorkWeek : Return Enumerable.Range(0, 5).Select(Function(i) lunes.AddDays(i)).ToList()
                Case ScheduleViewType.Week : Return Enumerable.Range(0, 7).Select(Function(i) lunes.AddDays(i)).ToList()
                Case Else
                    Dim primero = New Date(d.Year, d.Month, 1)
                    Dim inicio = primero.AddDays(-((CInt(primero.DayOfWeek) + 6) Mod 7))
                    Return Enumerable.Range(0, 42).Select(Function(i) inicio.AddDays(i)).ToList()
            End Select
        End Function

        Private Function Celda(i As Integer, n As Integer) As Rectangle
            Dim columnas = Math.Min(n, 7)
            Dim filas = CInt(Math.Ceiling(n / columnas))
            Dim w = Width \ columnas, h = (Height - 20) \ filas
            Return New Rectangle((i Mod columnas) * w, 20 + (i \ columnas) * h, w, h)
        End Function

        Private Function Citas(dia As Date) As List(Of Syncfusion.Schedule.IScheduleAppointment)
            If _datos Is Nothing Then Return New List(Of Syncfusion.Schedule.IScheduleAppointment)
            Return _datos.GetScheduleForDay(dia).Cast(Of Syncfusion.Schedule.IScheduleAppointment).ToList()
        End Function

        Private Function Texto(a As Syncfusion.Schedule.IScheduleAppointment) As String
            Return If(a.AllDay, Appearance.AllDayItemFormat, Appearance.DayItemFormat) _
                .Replace("[subject]", a.Subject).Replace("[starttime]", a.StartTime.ToString("t", Culture)) _
                .Replace("[endtime]", a.EndTime.ToString("t", Culture)).Replace("[location]", a.LocationValue)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            TextRenderer.DrawText(g, Calendar.DateValue.ToString("MMMM yyyy", Culture), Font, New Rectangle(0, 0, Width, 20), ForeColor, TextFormatFlags.HorizontalCenter)
            Dim dias = Me.Dias()
            Dim alto = Font.Height + 2
            For i = 0 To dias.Count - 1
                Dim r = Celda(i, dias.Count)
                If dias(i) = Date.Today Then g.FillRectangle(Brushes.LightYellow, r)
                g.DrawRectangle(Pens.Gray, r)
                Dim color = If(_tipo = ScheduleViewType.Month AndAlso dias(i).Month <> Calendar.DateValue.Month, SystemColors.GrayText, ForeColor)
                TextRenderer.DrawText(g, dias(i).ToString("ddd d", Culture), Font, New Point(r.X + 2, r.Y + 2), color)
                Dim y = r.Y + alto + 2
                For Each a In Citas(dias(i))
                    If y + alto > r.Bottom Then Exit For
                    TextRenderer.DrawText(g, Texto(a), Font, New Rectangle(r.X + 4, y, r.Width - 6, alto), Color.DarkBlue, TextFormatFlags.EndEllipsis)
                    y += alto
                Next
            Next
        End Sub

        Private Sub Pulsar(p As Point, tipo As ScheduleAppointmentClickType)
            Dim dias = Me.Dias()
            For i = 0 To dias.Count - 1
                Dim r = Celda(i, dias.Count)
                If Not r.Contains(p) Then Continue For
                Dim linea = (p.Y - r.Y - Font.Height - 4) \ (Font.Height + 2)
                Dim lista = Citas(dias(i))
                Dim e As New ScheduleAppointmentClickEventArgs With {.ClickType = tipo, .ClickDateTime = dias(i),
                    .Item = If(linea >= 0 AndAlso linea < lista.Count, lista(linea), Nothing)}
                RaiseEvent ScheduleAppointmentClick(Me, e)
                Invalidate()
                Return
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button = MouseButtons.Right Then
                Dim c As New CancelEventArgs
                RaiseEvent SetupContextMenu(Me, c)
                If Not c.Cancel AndAlso ContextMenuStrip IsNot Nothing Then ContextMenuStrip.Show(Me, e.Location)
                Return
            End If
            Pulsar(e.Location, ScheduleAppointmentClickType.LeftClick)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Pulsar(e.Location, ScheduleAppointmentClickType.DoubleClick)
        End Sub
    End Class

End Namespace
