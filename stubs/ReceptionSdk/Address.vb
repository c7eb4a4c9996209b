' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' the delivery address of an order.
Namespace ReceptionSdk.Models

    Public Class Address
        Public Property Phone As String
    End Class

End Namespace
