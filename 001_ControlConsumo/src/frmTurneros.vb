''' <summary>
''' Shows a turn text in a label sized to the whole form, with its font half the form's height.
''' resize1 and ResizeEnd apply this sizing. Cambiar sets the text, resets both counters and plays
''' beep.wav from the current directory. While the counter is 12 or less, each TimerFlash tick
''' alternates red and orange, giving 13 ticks after a reset. It starts at 20, so nothing flashes
''' before Cambiar.
''' </summary>
Public Class frmTurneros
    Public Sub resize1()
        lblTurno.Size = New Size(Me.Width, Me.Height)
        lblTurno.Font = New Font("Arial", Me.Height / 2)
    End Sub
    Public Sub Cambiar(aux As String)
        lblTurno.Text = aux
        StartFlashin()

    End Sub
    Public Sub StartFlashin()
        ColorI = 0
        flaheandoCount = 0
        My.Computer.Audio.Play(System.IO.Directory.GetCurrentDirectory() + "/beep.wav")

    End Sub
    Dim flaheandoCount As Integer = 20
    Dim ColorI As Integer = 0
    Private Sub Timer1_Tick_1(sender As System.Object, e As System.EventArgs) Handles TimerFlash.Tick
        If flaheandoCount <= 12 Then
            If ColorI Mod 2 = 0 Then
                lblTurno.ForeColor = System.Drawing.Color.Red
            Else
                lblTurno.ForeColor = System.Drawing.Color.Orange
            End If
            flaheandoCount += 1
            ColorI += 1
        End If

    End Sub

    Private Sub frmTurneros_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        lblTurno.Size = New Size(Me.Width, Me.Height)
        lblTurno.Font = New Font("Arial", Me.Height / 2)
    End Sub
End Class
