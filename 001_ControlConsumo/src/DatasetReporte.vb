Partial Class DatasetReporte

    Partial Public Class ReporteDataTable

    End Class

    Partial Public Class FacturasDataTable

    End Class
End Class
