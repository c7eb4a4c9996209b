' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' signing in never succeeds.
Namespace ReceptionSdk.Clients

    Public Class ConnectionClient
        Public Function Authenticate() As Boolean
            Return False
        End Function
    End Class

End Namespace
