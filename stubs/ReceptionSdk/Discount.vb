' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' a discount on an order.
Namespace ReceptionSdk.Models

    Public Class Discount
        Public Property Amount As Double
    End Class

End Namespace
