Public Class clsDetalleCuenta
End Class
