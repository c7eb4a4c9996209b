' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' the options chosen in one group of an order line.
Namespace ReceptionSdk.Models

    Public Class OrderOptionGroup
        Public Property Options As New List(Of OrderOption)
    End Class

End Namespace
