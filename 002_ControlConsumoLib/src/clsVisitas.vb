' One visit (an account: a table, a take-away order, a person waiting or an extra table).
Public Class clsVisitas
    ''' <summary>
    ''' Key of the visit: llenarclase looks the row up by it, and ModificarTipoEnvio uses it to pick
    ''' the row to update.
    ''' </summary>
    Public _ID As Integer
    Public _Fecha As Date
    Public _MesaID As Integer
    Public _PersonaSinMesaID As Integer
    Public _ParaLlevarID As Integer
    Public _MesaAdicionalID As Integer
    Public _ClienteID As Integer
    Public _MeseroID As Integer
    Public _Observacion As String = ""
    Public _TipoEnvioID As Integer
    ''' <summary>
    ''' llenarclase sets this to True only when the stored EnMesa value equals 1. Insertar ignores
    ''' this field and always writes 1.
    ''' </summary>
    Public _EnMesa As Boolean

    Public Sub llenarclase()
        Dim dt As DataTable = BD.ConsultaVer("SELECT * FROM Visitas WHERE ID=@p0", Prm(_ID))
        ' When no row matches _ID, every field keeps the value it had before the call.
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        _Fecha = r("Fecha")
        _MesaID = VariableGeneral.NZ(r("MesaID"), 0)
        _PersonaSinMesaID = VariableGeneral.NZ(r("PersonaSinMesaID"), 0)
        _ParaLlevarID = VariableGeneral.NZ(r("ParaLlevarID"), 0)
        _MesaAdicionalID = VariableGeneral.NZ(r("MesaAdicionalID"), 0)
        _ClienteID = VariableGeneral.NZ(r("ClienteID"), 0)
        _MeseroID = VariableGeneral.NZ(r("MeseroID"), 0)
        _Observacion = VariableGeneral.NZ(r("Observacion"), "")
        _TipoEnvioID = VariableGeneral.NZ(r("TipoEnvioID"), 0)
        _EnMesa = VariableGeneral.NZ(r("EnMesa"), 0) = 1
    End Sub

    Public Sub Insertar()
        ' DiaKey is the business day. A visit before the shift-close hour belongs to the previous
        ' day. With a close hour of 6, a visit at 02:30 is keyed to the day before, and one at
        ' 20:00 to its own date.
        Dim inicioDia As Date = If(_Fecha.Hour < VariableGeneral._horaCierreTurno, _Fecha.Date.AddDays(-1), _Fecha.Date)
        ' The values list mixes placeholders with literals. EnMesa is always 1, ClienteID and
        ' Descuento are always 0, so _ClienteID is not stored here. @p8 is the machine name
        ' written to PC. @p9 is TipoEnvioID.
        BD.ConsultaInsertar3("@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,1,@p8,0,@p9,0", "Visitas(Fecha,DiaKey,MesaID,PersonaSinMesaID,ParaLlevarID,MesaAdicionalID,MeseroID,Observacion,EnMesa,PC,ClienteID,TipoEnvioID,Descuento)", _ID, "",
                             Prm(_Fecha, inicioDia, _MesaID, _PersonaSinMesaID, _ParaLlevarID, _MesaAdicionalID, _MeseroID, _Observacion, My.Computer.Name, _TipoEnvioID))
    End Sub

    Public Sub ModificarTipoEnvio()
        BD.ConsultWithOutAlerts("UPDATE Visitas SET TipoEnvioID=@p0 WHERE ID=@p1", Prm(_TipoEnvioID, _ID))
    End Sub
End Class
