' Only imported by the express order form (its shared members: none are used).
Public Class ctlDetalleVisita
End Class
