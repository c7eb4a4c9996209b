Public Class ctlMeseros
End Class
