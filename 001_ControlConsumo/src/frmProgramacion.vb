' Declares a form whose only handler, Load, does nothing.
Imports ControlConsumoLib

Public Class frmProgramacion


    Private Sub frmProgramacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

End Class
