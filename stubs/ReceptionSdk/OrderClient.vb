' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' no order is found and no order changes state.
Namespace ReceptionSdk.Clients

    Public Class OrderClient
        Public Function [Get](orderId As Long) As Models.Order
            Return Nothing
        End Function

        Public Sub Dispatch(orderId As Long)
        End Sub

        Public Function FoodIsReady(orderId As Long, userId As String) As Object
            Return "Sin conexion con el servidor de PedidosYa: el pedido " & orderId & " no fue marcado."
        End Function
    End Class

End Namespace
