Public Class ctlClientes
End Class
