' Fits RichTextBox text to its box by stepping the zoom, handles the numeric keypad plus and minus
' keys, and switches the layout to a three-by-three grid. Each key asks for an order number and
' acts on every ColaKDS slot 1 to 16 that holds it: minus passes the slot's VisitaId and Orden to
' darPorTerminado, plus shows the slot's TextBox text. The grid switch collapses four splitter
' panels first, then walks the control tree to resize the splits that remain.
Imports System.Drawing.Text
Imports ControlConsumo.suConfiguracion

Partial Class frmKitchenDisplay4x4
    Inherits System.Windows.Forms.Form

    ' Method to resize font so it fits in the view rectangle
    Public Sub resizeFont(RichTextBox1 As RichTextBox)

        '
        ' Select the entire contents of the richTextBox.
        '
        RichTextBox1.SelectAll()

        RichTextBox1.SelectionAlignment = HorizontalAlignment.Left

        ' Increase the font size until we overrun the 
        ' visible rectangles of the RichTextBox.
        If (GetWindowLong(RichTextBox1.Handle, GWL_STYLE) And WS_VSCROLL) = WS_VSCROLL Then
            ' decrease font size until the scrollbars go away
            While Not ((GetWindowLong(RichTextBox1.Handle, GWL_STYLE) And WS_VSCROLL) <> WS_VSCROLL)
                ' Steps of 0.01 run until the scrollbar bit clears; a zoom of 1.00 that fits at
                ' 0.95 takes five passes.
                RichTextBox1.ZoomFactor = RichTextBox1.ZoomFactor - 0.01
            End While

        Else
            ' increase font size until the scrollbars appear,
            ' then back it down until they go away.
            While If((GetWindowLong(RichTextBox1.Handle, GWL_STYLE) And WS_VSCROLL) = WS_VSCROLL, False, True)
                RichTextBox1.ZoomFactor = RichTextBox1.ZoomFactor + 0.01
                If (GetWindowLong(RichTextBox1.Handle, GWL_STYLE) And WS_VSCROLL) = WS_VSCROLL Then
                    ' Once the bar appears, backs off until it clears again, leaving the largest
                    ' zoom that still fits without scrolling.
                    While Not ((GetWindowLong(RichTextBox1.Handle, GWL_STYLE) And WS_VSCROLL) <> WS_VSCROLL)
                        RichTextBox1.ZoomFactor() = RichTextBox1.ZoomFactor - 0.01
                    End While
                    ' Leaves the outer loop as well; otherwise its condition would be true again
                    ' and the zoom would keep growing and shrinking forever.
                    Exit While
                End If
            End While
        End If

    End Sub 'ResizeFont

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Any exception is silently dropped, including those from the minus branch of
        ' FuncKeysModule, which has no Try of its own.
        Try
            ' 107 and 109 are the values of Keys.Add and Keys.Subtract, the cases FuncKeysModule
            ' tests; setting Handled stops further processing of the key.
            If e.KeyValue = 107 Then '+
                Me.FuncKeysModule(e.KeyValue)
                e.Handled = True
            End If

            If e.KeyValue = 109 Then '-
                Me.FuncKeysModule(e.KeyValue)
                e.Handled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub FuncKeysModule(value As Integer)
        Select Case value

            'Boton "-" del keyboard number pad

            Case Keys.Subtract
                Dim index As Integer
                ' A cancelled or non-numeric entry fails IsNumeric, so nothing happens.
                Dim orden As String = InputBox("Orden:")
                If IsNumeric(orden) Then
                    ' The loop does not stop at the first match, so every slot holding that order
                    ' is passed on.
                    For index = 1 To 16
                        If ColaKDS(index) IsNot Nothing Then
                            ' CDbl compares numerically, so an entry of "7.0" matches order 7.
                            If ColaKDS(index).Orden = CDbl(orden) Then
                                darPorTerminado(ColaKDS(index).VisitaId, ColaKDS(index).Orden)

                            End If

                        End If

                    Next
                End If

            'Boton "+" del keyboard number pad

            Case Keys.Add
                Try
                    Dim index As Integer
                    Dim orden As String = InputBox("Orden:")
                    If IsNumeric(orden) Then
                        For index = 1 To 16
                            If ColaKDS(index) IsNot Nothing Then
                                If ColaKDS(index).Orden = CDbl(orden) Then
                                    ' Slot index n maps to TextBoxn.
                                    Select Case index
                                        Case 1
                                            MsgBox(TextBox1.Text)
                                        Case 2
                                            MsgBox(TextBox2.Text)
                                        Case 3
                                            MsgBox(TextBox3.Text)

                                        Case 4
                                            MsgBox(TextBox4.Text)

                                        Case 5
                                            MsgBox(TextBox5.Text)

                                        Case 6
                                            MsgBox(TextBox6.Text)

                                        Case 7
                                            MsgBox(TextBox7.Text)

                                        Case 8
                                            MsgBox(TextBox8.Text)

                                        Case 9
                                            MsgBox(TextBox9.Text)

                                        Case 10
                                            MsgBox(TextBox10.Text)

                                        Case 11
                                            MsgBox(TextBox11.Text)

                                        Case 12
                                            MsgBox(TextBox12.Text)

                                        Case 13
                                            MsgBox(TextBox13.Text)

                                        Case 14
                                            MsgBox(TextBox14.Text)

                                        Case 15
                                            MsgBox(TextBox15.Text)

                                        Case 16
                                            MsgBox(TextBox16.Text)

                                    End Select

                                End If
                            End If
                        Next

                    End If
                Catch ex2 As Exception

                End Try

        End Select
    End Sub

    Public Sub OcultarUltimaFilaColumna()
        _Modo3x3 = True

        SplitContainer3.Panel2Collapsed = True
        SplitContainer5.Panel2Collapsed = True
        SplitContainer7.Panel2Collapsed = True
        SplitContainer9.Panel2Collapsed = True

        ' Values under 300 are raised to 300, so each third is at least 100.
        Dim w As Integer = Me.ClientSize.Height,
        h As Integer = Me.ClientSize.Width

        If w < 300 Then w = 300
        If h < 300 Then h = 300

        ' Integer division: 900 gives 300, and 1000 gives 333.
        Dim newWidth As Integer = w \ 3
        Dim newHeight As Integer = h \ 3

        For Each ctrl As Control In Me.Controls
            SetSplitterDistanceRecursive(ctrl, newWidth, newHeight)

        Next

    End Sub

    ''' <summary>
    ''' Recurses through the whole control tree so that nested SplitContainers are reached as well.
    ''' </summary>
    Private Sub SetSplitterDistanceRecursive(ctrl As Control, width As Integer, height As Integer)
        If TypeOf ctrl Is SplitContainer Then
            Dim sc As SplitContainer = DirectCast(ctrl, SplitContainer)

            ' Containers with a collapsed panel, such as the four just collapsed, keep their
            ' current splitter.
            If Not sc.Panel1Collapsed AndAlso Not sc.Panel2Collapsed Then
                ' A horizontal splitter stacks the panels top and bottom, so its distance is
                ' measured vertically and takes the height value.
                If sc.Orientation = Orientation.Horizontal Then
                    sc.SplitterDistance = height
                Else
                    sc.SplitterDistance = width
                End If
            End If

            SetSplitterDistanceRecursive(sc.Panel1, width, height)
            SetSplitterDistanceRecursive(sc.Panel2, width, height)
        Else
            ' SplitterPanels also take this path, so their children are searched.
            For Each child As Control In ctrl.Controls
                SetSplitterDistanceRecursive(child, width, height)
            Next
        End If
    End Sub


End Class
