Public Class ctlDetalleVisita
End Class
