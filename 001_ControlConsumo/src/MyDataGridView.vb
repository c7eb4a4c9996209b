''' <summary>
''' The product list's grid.
''' </summary>
Public Class MyDataGridView
    Inherits DataGridView
End Class
