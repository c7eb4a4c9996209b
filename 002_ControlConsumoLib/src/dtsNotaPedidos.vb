' Data set of the order / delivery / payment notes; ctlDetalleCuenta fills its table NotaPedidos.
<Serializable()> Public Class dtsNotaPedidos
    Inherits DataSet

    Public Sub New()
        DataSetName = "dtsNotaPedidos"
    End Sub
End Class
