''' <summary>
''' Closes itself on Timer1's first tick, with no user action needed.
''' </summary>
Public Class frmKioskoMensajePAsarCaja

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub

End Class
