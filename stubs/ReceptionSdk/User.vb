' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' the customer of an order.
Namespace ReceptionSdk.Models

    Public Class User
        Public Property Name As String
        Public Property LastName As String
        Public Property Company As Company
    End Class

End Namespace
