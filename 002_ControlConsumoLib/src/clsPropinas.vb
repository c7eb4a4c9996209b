' Tips (Propinas) left on an account, and on which cash account.
Public Class clsPropinas
    Public _VisitaID As Integer
    Public _MontoBs As Double
    Public _cuentaID As Integer
    Public _Fecha As Date = Now
    Public _MeseroID As Integer
    Public _MaquinaPropina As String = My.Computer.Name

    Public Sub Insertar(visitaID As Integer)
        ' The insert uses the visitaID argument, not _VisitaID. Fecha and MaquinaPropina default
        ' to the moment the object was created and to this PC.
        BD.ConsultWithOutAlerts("INSERT INTO Propinas(VisitaId,MontoBs,CuentaID,Fecha,MeseroID,MaquinaPropina) VALUES (@p0,@p1,@p2,@p3,@p4,@p5)",
                                Prm(visitaID, _MontoBs, _cuentaID, _Fecha, _MeseroID, _MaquinaPropina))
    End Sub

    Public Function devolverPropinasXvisitaID(visitaID As Integer) As Double
        ' Adds up every tip of the account, giving 0 when there are none.
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT sum(MontoBs) FROM Propinas WHERE VisitaId=@p0", Prm(visitaID)).Rows(0)(0), 0)
    End Function
End Class
