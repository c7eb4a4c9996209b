Public Class clsParaLLevar
End Class
