' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' a line of an order.
Namespace ReceptionSdk.Models

    Public Class Detail
        Public Property Product As Product
        Public Property Quantity As Integer
        Public Property Total As Double
        Public Property Notes As String
        Public Property OptionGroups As New List(Of OrderOptionGroup)
    End Class

End Namespace
