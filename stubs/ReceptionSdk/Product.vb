' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' a menu product.
Namespace ReceptionSdk.Models

    Public Class Product
        Public Property Name As String
        Public Property IntegrationCode As String
        Public Property Section As Section
    End Class

End Namespace
