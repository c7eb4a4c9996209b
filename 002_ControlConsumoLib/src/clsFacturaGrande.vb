Public Class clsFacturaGrande
End Class
