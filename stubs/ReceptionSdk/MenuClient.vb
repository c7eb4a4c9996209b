' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' the menu (sections, products, option groups, options) reads empty.
Namespace ReceptionSdk.Clients

    Public Class MenuClient(Of T)
        Public Function GetAll(filtro As T) As List(Of Object)
            Return New List(Of Object)
        End Function
    End Class

End Namespace
