' Plays a looping, stretched "loading.gif" in an embedded media player with its controls hidden
' when that file exists; any load error is caught and ignored.
Imports System.IO.File


Public NotInheritable Class SplashScreenWelravio
    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If System.IO.File.Exists("loading.gif") Then
                Me.AxWindowsMediaPlayer1.stretchToFit = True
                Me.AxWindowsMediaPlayer1.uiMode = "none"
                Me.AxWindowsMediaPlayer1.URL = "loading.gif"

                AxWindowsMediaPlayer1.settings.setMode("loop", True)
            End If

        Catch ex As Exception

        End Try


    End Sub

End Class
