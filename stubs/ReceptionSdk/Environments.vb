' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' the service environments.
Namespace ReceptionSdk.Http

    Public Enum Environments
        Development
        Staging
        Production
    End Enum

End Namespace
