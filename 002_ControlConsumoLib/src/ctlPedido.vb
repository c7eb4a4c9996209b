Public Class ctlPedido
End Class
