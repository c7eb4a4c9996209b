' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' the invoicing data of a customer.
Namespace ReceptionSdk.Models

    Public Class Company
        Public Property Name As String
        Public Property Document As String
    End Class

End Namespace
