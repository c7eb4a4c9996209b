' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' a menu option.
Namespace ReceptionSdk.Models

    Public Class [Option]
        Public Property OptionGroup As OptionGroup
    End Class

End Namespace
