Public Class clsPersonasSinMesa
End Class
