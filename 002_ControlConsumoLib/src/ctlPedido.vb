' Only imported by the order form (its shared members: none are used).
Public Class ctlPedido
End Class
