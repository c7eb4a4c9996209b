Public Class clsCodigosFacturas
End Class
