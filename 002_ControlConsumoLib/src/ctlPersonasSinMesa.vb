Public Class ctlPersonasSinMesa
End Class
