' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' a reason to reject an order.
Namespace ReceptionSdk.Models

    Public Class RejectMessage
        Public Property Id As Integer
        Public Property DescriptionES As String
        Public Property ForLogistics As Boolean
        Public Property ForPickup As Boolean
    End Class

End Namespace
