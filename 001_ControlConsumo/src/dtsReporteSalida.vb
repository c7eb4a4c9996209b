Partial Class dtsReporteSalida
End Class
