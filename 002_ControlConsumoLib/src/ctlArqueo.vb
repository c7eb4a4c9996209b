' The count of notes and coins (Arqueo) made when a shift closes.
Public Class ctlArqueo
    ''' <summary>
    ''' Id of the current count. setArqueoID sets it for Modificar, and Insertar passes it to the
    ''' insert call.
    ''' </summary>
    Private ArqueoID As Integer

    Public Sub setArqueoID(id As Integer)
        ArqueoID = id
    End Sub

    ' Saves a count; the counts come as typed (blank is 0). getArqueoID answers the new row's id.
    Public Sub Insertar(b200 As String, b100 As String, b50 As String, b20 As String, b10 As String, b5 As String, b2 As String, b1 As String,
                        c50 As String, c20 As String, c10 As String, d100 As String, d50 As String, d20 As String, d10 As String,
                        voucher As String, meseroID As Integer, fecha As Date, turnoID As Integer, d5 As String, d1 As String, otrasCajas As String)
        ' Val turns typed text into numbers: a blank or non-numeric entry gives 0, and "12abc"
        ' gives 12. d5, d1 and otrasCajas follow voucher here to match the column list, not the
        ' parameter order.
        Dim v = New String() {b200, b100, b50, b20, b10, b5, b2, b1, c50, c20, c10, d100, d50, d20, d10, voucher, d5, d1, otrasCajas}.Select(Function(x) CObj(Val(x))).ToList
        ' These become @p19 to @p21: MeseroID, Fecha and TurnoId.
        v.AddRange({meseroID, fecha, turnoID})
        BD.ConsultaInsertar3("@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19,@p20,@p21",
                             "Arqueo(B200,B100,B50,B20,B10,B5,B2,B1,C50,C20,C10,D100,D50,D20,D10,Voucher,D5,D1,OtrasCajas,MeseroID,Fecha,TurnoId)", ArqueoID, "", Prm(v.ToArray))
    End Sub

    Public Function getArqueoID() As Integer
        Return ArqueoID
    End Function

    Public Sub Modificar(turnoID As Integer)
        BD.ConsultWithOutAlerts("UPDATE Arqueo SET TurnoId=@p0 WHERE ArqueoID=@p1", Prm(turnoID, ArqueoID))
    End Sub

    ' What the last count found, in bolivianos and dollars.
    Public Sub devolverMontosUltimoTurno(ByRef bolivianos As String, ByRef dolares As String)
        ' B columns are bolivianos notes, C columns are 50, 20 and 10 cent coins, and D columns
        ' are dollar notes. For example, 3 B100 plus 4 C50 gives 302. Voucher and OtrasCajas are
        ' not summed. Only the first row, the highest ArqueoID, is read.
        Dim dt As DataTable = BD.ConsultaVer("SELECT B200*200+ B100*100 +B50*50+ B20*20+ B10*10 +B5*5+ B2*2+ B1+ C50*0.5+ C20*0.2+ C10*0.1, D100*100+ D50*50+ D20*20+ D10*10+ D5*5+ D1 FROM Arqueo ORDER BY ArqueoID DESC")
        ' With no counts saved, both ByRef arguments keep the caller's values.
        If dt.Rows.Count = 0 Then Exit Sub
        bolivianos = VariableGeneral.NZ(dt.Rows(0)(0), 0).ToString
        dolares = VariableGeneral.NZ(dt.Rows(0)(1), 0).ToString
    End Sub
End Class
