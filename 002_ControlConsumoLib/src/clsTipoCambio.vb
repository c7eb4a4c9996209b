' The dollar exchange rate in use (the last one saved).
Public Class clsTipoCambio
    Public Function returnTipoCambio() As Double
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT TipoCambio FROM TipoCambio ORDER BY TipoCambioID DESC").AsEnumerable().Select(Function(r) r(0)).FirstOrDefault(), 0)
    End Function

    Public Sub guardar(tipoCambio As Double)
        BD.ConsultWithOutAlerts("INSERT INTO TipoCambio(TipoCambio,Fecha) VALUES (@p0,@p1)", Prm(tipoCambio, Now))
    End Sub
End Class
