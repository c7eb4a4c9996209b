Public Class dtsClientes
 Inherits DataSet
 Public Class ClientesDataTable
 Inherits DataTable
 End Class
End Class
