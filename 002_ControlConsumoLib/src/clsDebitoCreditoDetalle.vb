Public Class clsDebitoCreditoDetalle
End Class
