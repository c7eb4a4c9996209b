' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' a group of options of a menu product.
Namespace ReceptionSdk.Models

    Public Class OptionGroup
        Public Property IntegrationCode As String
        Public Property Product As Product
    End Class

End Namespace
