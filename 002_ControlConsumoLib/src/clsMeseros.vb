Public Class clsMeseros
End Class
