' The count of notes and coins (Arqueo) made when a shift closes.
Public Class ctlArqueo
    Private ArqueoID As Integer

    Public Sub setArqueoID(id As Integer)
        ArqueoID = id
    End Sub

    Public Sub Modificar(turnoID As Integer)
        BD.ConsultWithOutAlerts("UPDATE Arqueo SET TurnoId=@p0 WHERE ArqueoID=@p1", Prm(turnoID, ArqueoID))
    End Sub

    ' What the last count found, in bolivianos and dollars.
    Public Sub devolverMontosUltimoTurno(ByRef bolivianos As String, ByRef dolares As String)
        Dim dt As DataTable = BD.ConsultaVer("SELECT B200*200+ B100*100 +B50*50+ B20*20+ B10*10 +B5*5+ B2*2+ B1+ C50*0.5+ C20*0.2+ C10*0.1, D100*100+ D50*50+ D20*20+ D10*10+ D5*5+ D1 FROM Arqueo ORDER BY ArqueoID DESC")
        If dt.Rows.Count = 0 Then Exit Sub
        bolivianos = VariableGeneral.NZ(dt.Rows(0)(0), 0).ToString
        dolares = VariableGeneral.NZ(dt.Rows(0)(1), 0).ToString
    End Sub
End Class
