' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' the payment of an order.
Namespace ReceptionSdk.Models

    Public Class Payment
        Public Property Method As String
        Public Property Total As Double
    End Class

End Namespace
