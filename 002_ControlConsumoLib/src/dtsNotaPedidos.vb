Public Class dtsNotaPedidos
 Inherits DataSet
End Class
