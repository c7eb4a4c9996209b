Public Class GridVScrollBar
    Inherits VScrollBar
    Private ReadOnly _dataGrid As ListBox
    ''' <summary>
    ''' The source of the control
    ''' </summary>
    Private _controlDataSource As Object
    Public Property ControlDataSource() As Object
        Get
            Return _controlDataSource
        End Get
        Set(value As Object)
            _controlDataSource = value
            ' The pixel range covers every start row, e.g. 50 items, 11 visible, 16 px rows gives
            ' (50 - 11) * 16 = 624. It is negative when fewer items than visible rows.
            Maximum = (ItemCount - VisibleRowCount) * _rowHeight
            StartIndex = 0
            Width = 20
        End Set
    End Property
    ''' <summary>
    ''' Gets the number of items on the source data source
    ''' Can contain DataTable or List
    ''' </summary>
    Private ReadOnly Property ItemCount() As Integer
        Get
            Dim count As Integer = 0
            Dim dt = TryCast(ControlDataSource, DataTable)
            If dt IsNot Nothing Then
                count = dt.Rows.Count
            End If
            ' A DataTable is not an ICollection, so at most one of the two checks applies.
            Dim ilist = TryCast(ControlDataSource, System.Collections.ICollection)
            If ilist IsNot Nothing Then
                count = ilist.Count
            End If
            Return count
        End Get
    End Property

    ''' <summary>
    ''' Gets the height of the row
    ''' </summary>
    Private ReadOnly _rowHeight As Integer
    ''' <summary>
    ''' Boolean flag if the mouse is currently down.
    ''' </summary>
    Private _isMouseDown As Boolean
    Private m_RowLineWidth As Integer = 2
    Public Property RowLineWidth() As Integer
        Get
            Return m_RowLineWidth
        End Get
        Set(ByVal value As Integer)
            m_RowLineWidth = value
        End Set
    End Property

    Private m_EnableAutoScroll As Boolean = True
    Public Property EnableAutoScroll() As Boolean
        Get
            Return m_EnableAutoScroll
        End Get
        Set(ByVal value As Boolean)
            m_EnableAutoScroll = value
        End Set
    End Property


    ''' <summary>
    ''' Gets the maximum number of visible rows.
    ''' </summary>
    Private ReadOnly Property VisibleRowCount() As Integer
        Get
            Dim blnPresence As Boolean = False
            ' Subtracts the top and bottom line width and counts each row with its line, e.g. (200
            ' - 4) / (16 + 2) = 10.89, rounded to 11.
            Return CInt(((Math.Round(CDbl(_dataGrid.Height - 2 * RowLineWidth) / (_rowHeight + RowLineWidth)))))
        End Get
    End Property

    Private _startIndex As Integer
    ''' <summary>
    ''' Gets or sets the start index of the visible set of data.
    ''' </summary>
    Private Property StartIndex() As Integer
        Get
            Return _startIndex
        End Get
        Set(value As Integer)
            _startIndex = value
            ' Every change rebuilds the list box contents.
            SetVisibleItems(_startIndex)
        End Set
    End Property

    ''' <summary>
    ''' Gets the maximum start index of the dataset.
    ''' </summary>
    Private ReadOnly Property MaxStartIndex() As Integer
        Get
            Return ItemCount - VisibleRowCount
        End Get
    End Property

    ''' <summary>
    ''' Y position where the mouse was pressed.
    ''' </summary>
    Private _mouseYStart As Integer

    ''' <summary>
    ''' Stores the current scroll value.
    ''' </summary>
    Private _scrollValue As Integer
    Private Property ScrollValue() As Integer
        Get
            Return _scrollValue
        End Get
        Set(value As Integer)
            _scrollValue = value
            If _scrollValue < Minimum Then
                Me.Value = Minimum
            End If
            If _scrollValue > Maximum Then
                Me.Value = Maximum
            End If
            Me.Value = value
        End Set
    End Property

    ''' <summary>
    ''' Gets if the control has been scrolled far 
    ''' out enough to warrant a reset.
    ''' </summary>
    Private ReadOnly Property RequireCorrection() As Boolean
        Get
            ' A drag can push the start row below zero or past the last full screen. MaxStartIndex
            ' is negative when all items fit.
            Return StartIndex < 0 OrElse StartIndex > MaxStartIndex
        End Get
    End Property

    ''' <summary>
    ''' Creates a touchy vertical scroll bar
    ''' </summary>
    ''' <param name="control">
    ''' Control to be used
    ''' </param>
    ''' <param name="dataSource">
    ''' Control Data Source
    ''' </param>
    Public Sub New(control As ListBox, dataSource As Object)
        _dataGrid = control
        _rowHeight = _dataGrid.ItemHeight

        'Add event handlers
        AddHandler _dataGrid.MouseDown, AddressOf _control_MouseDown
        AddHandler _dataGrid.MouseMove, AddressOf _control_MouseMove
        AddHandler _dataGrid.MouseUp, AddressOf _control_MouseUp
        AddHandler Me.ValueChanged, AddressOf TouchyVScrollBar_ValueChanged

        'Dock scrollbar to the right of the grid
        Location = New System.Drawing.Point(_dataGrid.Right, _dataGrid.Top)
        Size = New System.Drawing.Size(Width, _dataGrid.Height)

        ' Set last because the setter uses the list box and row height assigned above.
        ControlDataSource = dataSource
    End Sub

    ''' <summary>
    ''' Handles the control's value changed event.
    ''' </summary>
    ''' <param name="sender">The object that raised the event.</param>
    ''' <param name="e">The event's arguments.</param>
    Private Sub TouchyVScrollBar_ValueChanged(sender As Object, e As EventArgs)
        If (Not _isMouseDown) Then
            ' Value holds pixels, so dividing by the row height gives the first visible row, e.g.
            ' 48 / 16 = 3. While dragging, the drag handler sets StartIndex itself, so this is
            ' skipped.
            Dim newIndex As Double = CDbl(Value / _rowHeight)
            If _startIndex <> newIndex Then
                StartIndex = CInt(newIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Filters the source bound data source.
    ''' </summary>
    ''' <param name="startIndex">The index at which to start filtering.</param>
    Private Sub SetVisibleItems(startIndex As Integer)
        Dim newData As Object = New [Object]()
        Dim stopIndex As Integer = VisibleRowCount + startIndex

        If TypeOf _controlDataSource Is DataTable Then
            '** Codigo para Filtrar cuando es un DataTable **
            Dim ctlSource As DataTable = TryCast(_controlDataSource, DataTable)
            ' Clone copies the columns but no rows.
            Dim newTable As DataTable = ctlSource.Clone()
            For i As Integer = startIndex To stopIndex - 1
                ' The start row can be negative or past the end during an overshoot, so those rows
                ' are skipped.
                If i < ItemCount AndAlso i >= 0 Then
                    newTable.Rows.Add(ctlSource.Rows(i).ItemArray)
                End If
            Next
            newData = newTable
        ElseIf TypeOf _controlDataSource Is IList Then
            '** Codigo para Filtrar cuando es un IList / ICollection **
            Dim ctlSource As IList = TryCast(_controlDataSource, IList)
            ' Needs a parameterless constructor on the source's list type.
            Dim newList As IList = DirectCast(Activator.CreateInstance(_controlDataSource.[GetType]()), IList)
            For i As Integer = startIndex To stopIndex - 1
                newList.Add(ctlSource(i))
            Next
        End If

        _dataGrid.Items.Clear()
        For dt As Object = 0 To newData.Rows.Count - 1
            ' The table must have a column named "Nombre"; only that column is shown.
            _dataGrid.Items.Add(newData.Rows(dt).Item("Nombre"))
        Next
        _dataGrid.Refresh()

    End Sub

    ''' <summary>
    ''' Sets the correction after a scroll to an index outside the data set.
    ''' </summary>
    Private Sub SetCorrection()
        ' Blocks the UI thread briefly so the overshoot stays visible before the list snaps back.
        Threading.Thread.Sleep(200)
        If StartIndex < 0 Then
            StartIndex = 0
            ScrollValue = 0
        ElseIf StartIndex > MaxStartIndex Then
            StartIndex = MaxStartIndex
            ScrollValue = MaxStartIndex * _rowHeight
        End If
    End Sub

    ''' <summary>
    ''' Handles the control's mouse up event.
    ''' </summary>
    ''' <param name="sender">The object that raised the event.</param>
    ''' <param name="e">The event's arguments.</param>
    Private Sub _control_MouseUp(sender As Object, e As MouseEventArgs)
        If RequireCorrection Then
            SetCorrection()
            ' Cleared only after the correction, so the value changes made there do not recompute
            ' StartIndex in the value changed handler.
            _isMouseDown = False
        ElseIf EnableAutoScroll Then
            _isMouseDown = False
            'Disable stroke timer
            strokeTimer.Enabled = False
            strokePauseCount = 0
            Dim strokeLength As Integer = e.Y - strokeStart
            Dim strokeTime As Double = Convert.ToDouble(System.Environment.TickCount - strokeStartTime)
            ' Pixels per millisecond; positive when the finger moved down.
            speed = strokeLength / strokeTime
            If IsEligibleForAutoScroll(speed) Then
                StartAutoScroll(speed)
            Else
                ' A slow release stops any flick still running.
                If autoScrollTimer IsNot Nothing Then
                    autoScrollTimer.Enabled = False
                End If
            End If
        End If

        mouseYOnLastTick = 0
        mouseY = 0

    End Sub

    ''' <summary>
    ''' Handles the control's mouse move event.
    ''' </summary>
    ''' <param name="sender">The object that raised the event.</param>
    ''' <param name="e">The event's arguments.</param>
    Private Sub _control_MouseMove(sender As Object, e As MouseEventArgs)
        If _isMouseDown Then
            Dim delta As Integer = e.Y - _mouseYStart
            mouseY = e.Y
            If Math.Abs(delta) > _rowHeight Then
                ' Moving the finger down lowers the scroll value, so the list follows the finger.
                ' Moves of one row height or less are ignored.
                ScrollValue = ScrollValue - delta

                ' Integer division keeps the start row whole while the scroll value is in pixels.
                Dim newStartIndex As Integer = ScrollValue \ _rowHeight
                If StartIndex <> newStartIndex Then
                    StartIndex = newStartIndex
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles the control's mouse down event.
    ''' </summary>
    ''' <param name="sender">The object that raised the event.</param>
    ''' <param name="e">The event's arguments.</param>
    Private Sub _control_MouseDown(sender As Object, e As MouseEventArgs)
        _isMouseDown = True
        _mouseYStart = e.Y
        If EnableAutoScroll Then
            SetupAutoScroll(_mouseYStart)
        End If
    End Sub

#Region "Auto Scroll"

    Dim autoScrollTimer As Timer
    Dim autoScrollCount As Integer
    Dim autoScrollStage As Integer
    Dim speed As Double
    ''' <summary>
    ''' Determines after given speed, the total scroll count.
    ''' </summary>
    ''' <param name="speed">speed</param>
    ''' <returns>total scroll count</returns>
    Private Function totalAutoScrollCount(speed As Double) As Integer
        ' One tick per tenth of a pixel per millisecond, e.g. speed 1.5 gives 15 ticks.
        Return CInt(Math.Abs(speed) * 10)
    End Function

    ''' <summary>
    ''' Determine if the last scroll stroke speed is fast enough to start auto scroll.
    ''' </summary>
    ''' <param name="speed">scroll stroke speed</param>
    ''' <returns>if fast enough for doing auto sroll</returns>
    Private Function IsEligibleForAutoScroll(speed As Double) As Boolean
        ' tan 10 degree = 0.1763
        ' tan 15 = 0.2679
        ' tan 20 =0.3639
        ' tan 25 = 0.4663
        ' tan 30 = 0.5774
        Dim atanSpeed As Double = Math.Abs(Math.Atan(speed))
        ' Speed is pixels per millisecond, so this accepts strokes faster than tan(0.25), about
        ' 0.255 px per ms, in either direction.
        Return atanSpeed > 0.25
    End Function

    ''' <summary>
    ''' Setup auto scroll.
    ''' </summary>
    ''' <param name="yStart">Y</param>
    Private Sub SetupAutoScroll(yStart As Integer)
        strokeTimer = New Timer
        ' Checks for pauses every 10 ms.
        strokeTimer.Interval = 10
        AddHandler strokeTimer.Tick, AddressOf strokeTimer_Tick
        strokeTimer.Enabled = True

        strokeStart = yStart
        strokeStartTime = Environment.TickCount
    End Sub
#End Region

#Region "Stroke Time"
    Dim strokeTimer As Timer
    Dim strokeStart As Integer
    Dim strokeStartTime As Integer
    Dim strokePausedTolerantCount As Integer = 2
    Dim strokePauseCount As Integer
    Dim mouseYOnLastTick As Integer

    Dim mouseY As Integer

    Private Sub strokeTimer_Tick(sender As Object, e As EventArgs)
        ' When mouseY matches mouseYOnLastTick on two ticks in a row, the stroke restarts from
        ' here, so a pause before release does not lower the measured speed.
        If mouseYOnLastTick = mouseY Then
            If strokePauseCount = 1 Then
                strokeStart = mouseY
                strokePauseCount = 0
                strokeStartTime = Environment.TickCount
            Else
                strokePauseCount += 1
            End If
        End If
    End Sub
#End Region

#Region "Auto Scroll Implimentation"
    ''' <summary>
    ''' Starts the auto scroll 
    ''' </summary>
    ''' <param name="speed">scroll stroke speed</param>
    Private Sub StartAutoScroll(speed As Double)
        autoScrollCount = 0
        ' Created once and reused, so its Tick handler is attached only once.
        If autoScrollTimer Is Nothing Then
            autoScrollTimer = New Timer()
            AddHandler autoScrollTimer.Tick, AddressOf autoScrollTimer_Tick
        End If

        autoScrollTimer.Interval = GetScrollSpeed(speed, 0)
        autoScrollTimer.Enabled = True

    End Sub

    Private Function GetScrollSpeed(speed As Double, scrollCount As Integer) As Integer
        Dim x As Double = Convert.ToDouble(scrollCount + 1) / Convert.ToDouble(totalAutoScrollCount(speed))
        ' The tick interval grows as the scroll proceeds, e.g. with 15 ticks it runs from 7 ms on
        ' the first tick up to 100 ms on the last, so the scroll slows down.
        Return Convert.ToInt32(x * 100)
    End Function

    ''' <summary>
    ''' Get scroll length
    ''' </summary>
    ''' <param name="scrollInterval">scroll interval</param>
    ''' <returns>scroll length</returns>
    Private Function GetScrollLength(scrollInterval As Integer) As Integer
        ' For any interval of 1 ms or more, 1 / atan(interval) + 1 lies between about 1.64 and
        ' 2.27, so each tick moves two rows. A stroke toward the bottom gives a positive speed and
        ' moves toward the top, as a drag does.
        Return Math.Sign(speed) * (CInt((Math.Round(1.0 / Math.Atan(CDbl(scrollInterval)) + 1)))) * _rowHeight
    End Function

    ''' <summary>
    ''' Auto Scroll Time Tick Handler.  
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub autoScrollTimer_Tick(sender As Object, e As EventArgs)
        'End of the scroll length or there is no more data
        If Not (autoScrollCount < totalAutoScrollCount(speed) AndAlso ScrollValue < Maximum) OrElse (Not ScrollValue > 0) Then
            autoScrollTimer.Enabled = False
            speed = 0 'Reset Speed 
            Return
        End If
        Dim scrollInterval As Integer = GetScrollSpeed(speed, autoScrollCount)
        Dim scrollLength As Integer = GetScrollLength(scrollInterval)
        autoScrollTimer.Interval = scrollInterval
        ScrollValue = (ScrollValue - scrollLength)
        autoScrollCount += 1

    End Sub

#End Region
End Class
