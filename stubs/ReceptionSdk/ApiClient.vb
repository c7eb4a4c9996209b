' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' the client and its parts.
Imports ReceptionSdk.Clients

Namespace ReceptionSdk

    Public Class ApiClient
        Public Sub New(credenciales As Http.Credentials)
        End Sub

        Public ReadOnly Property Connection As New ConnectionClient
        Public ReadOnly Property Order As New OrderClient
        Public ReadOnly Property Section As New MenuClient(Of Models.Section)
        Public ReadOnly Property Product As New MenuClient(Of Models.Product)
        Public ReadOnly Property OptionGroup As New MenuClient(Of Models.OptionGroup)
        Public ReadOnly Property [Option] As New MenuClient(Of Models.Option)
    End Class

End Namespace
