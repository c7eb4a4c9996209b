Public Class clsFacturas
End Class
