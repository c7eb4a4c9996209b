''' <summary>
''' Base of the older list windows: the toolbar and grid of FrmAheredar2, with its actions named
''' Insert, Modify, View and Delete, and the binding source (and its position) the windows bind to.
''' </summary>
Public Class FrmAheredar
    Inherits FrmAheredar2

    Friend WithEvents GeneralBindingSource As New BindingSource
    Public Property Posicion As Integer

    Public Overridable Sub Insert()

    End Sub
    Public Overridable Sub Modify()

    End Sub
    Public Overridable Sub View()

    End Sub
    Public Overridable Sub Delete()

    End Sub

    Public Overrides Sub Insertar()
        Insert()
    End Sub
    Public Overrides Sub Modificar()
        Modify()
    End Sub
    Public Overrides Sub Ver()
        View()
    End Sub
    Public Overrides Sub Eliminar()
        Delete()
    End Sub

End Class
