Public Class clsDebitoCredito
End Class
