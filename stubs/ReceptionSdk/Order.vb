' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' an order.
Namespace ReceptionSdk.Models

    Public Class Order
        Public Property Id As Long
        Public Property Logistics As Boolean
        Public Property Pickup As Boolean
        Public Property DeliveryDate As Date
        Public Property Notes As String
        Public Property User As User
        Public Property Address As Address
        Public Property Payment As Payment
        Public Property Details As New List(Of Detail)
        Public Property Discounts As New List(Of Discount)
    End Class

End Namespace
