Public Class ctlFacturas
End Class
