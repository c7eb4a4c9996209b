Public Class ctlParaLLevar
End Class
