Public Class ctlCodigosFacturas
End Class
