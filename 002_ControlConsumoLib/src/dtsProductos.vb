''' <summary>Data set of the product window (no tables of its own: the window fills its grids through ctlProductos).</summary>
Public Class dtsProductos
    Inherits DataSet
End Class
