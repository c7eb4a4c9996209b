' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' a menu section.
Namespace ReceptionSdk.Models

    Public Class Section
        Public Property IntegrationCode As String
    End Class

End Namespace
