' Stand-in for the PedidosYa reception SDK (ReceptionSdk). Their server can't be reached from here:
' an option chosen on an order line.
Namespace ReceptionSdk.Models

    Public Class OrderOption
        Public Property Name As String
        Public Property Quantity As Integer
        Public Property Amount As Double
    End Class

End Namespace
