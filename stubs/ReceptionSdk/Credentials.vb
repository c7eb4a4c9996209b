' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' the credentials the client is built with.
Namespace ReceptionSdk.Http

    Public Class Credentials
        Public Property ClientId As String
        Public Property ClientSecret As String
        Public Property Username As String
        Public Property Password As String
        Public Property Environment As Environments
    End Class

End Namespace
