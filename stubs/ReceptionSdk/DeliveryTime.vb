' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' a delivery time offered for an order.
Namespace ReceptionSdk.Models

    Public Class DeliveryTime
    End Class

End Namespace
