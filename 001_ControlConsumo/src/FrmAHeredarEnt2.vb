''' <summary>
''' Base of the newer entry windows: the same toolbar, with the save named Guardar.
''' </summary>
Public Class FrmAHeredarEnt2
    Inherits FrmAHeredarEnt

    Public Overridable Sub Guardar()

    End Sub

    Public Overrides Sub Save()
        Guardar()
    End Sub

End Class
