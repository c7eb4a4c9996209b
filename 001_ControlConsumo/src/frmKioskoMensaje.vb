''' <summary>
''' Closes itself when Timer1 first ticks, without any user action.
''' </summary>
Public Class frmKioskoMensaje

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub

End Class
