''' <summary>
''' Stand-in for the USB fingerprint reader's capture window, whose device SDK can't be had here:
''' it shows the client whose fingerprint would be enrolled and that no reader is connected.
''' </summary>
Public Class CaptureForm
    Inherits Form

    Public _ClienteID As Integer

    Private Sub CaptureForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "Capturar huella"
        Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                                     .Text = "Cliente " & _ClienteID & ": no hay lector de huellas conectado"})
    End Sub
End Class
