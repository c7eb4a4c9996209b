''' <summary>
''' Base of the newer entry windows: FrmAHeredarEnt, whose windows override Guardar.
''' </summary>
Public Class FrmAHeredarEnt2
    Inherits FrmAHeredarEnt

    Public Sub ModificarBindingNavigator()
        ModifyBindingNavigator()
    End Sub

End Class
