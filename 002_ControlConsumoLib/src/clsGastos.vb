' One expense (Gastos): paid now (FechaSalida) or scheduled (FechaProgramada).
Public Class clsGastos
    Public _GastoID As Integer
    Public _FechaSalida As Date = Now
    Public _FechaProgramada As Date = Now
    Public _FechaSalidaCh As Boolean
    Public _FechaProgramadaCh As Boolean
    Public _Monto As Double
    Public _RecibiFactura As Boolean
    Public _Observacion As String = ""
    Public _TipoGastoID As Integer
    Public _CompraID As Integer
    Public _PersonalID As Integer
    Public _CuentaID As Integer
    Public _ProveedorID As Integer

    ''' <summary>
    ''' Loads the row of _GastoID. The Ch flags record whether each date was present, because a null
    ''' date is also loaded as Now and could not otherwise be told apart.
    ''' </summary>
    Public Sub llenarclase()
        Dim dt As DataTable = BD.ConsultaVer("SELECT * FROM Gastos WHERE GastoID=@p0", Prm(_GastoID))
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        _FechaSalidaCh = Not IsDBNull(r("FechaSalida"))
        _FechaProgramadaCh = Not IsDBNull(r("FechaProgramada"))
        _FechaSalida = VariableGeneral.NZ(r("FechaSalida"), Now)
        _FechaProgramada = VariableGeneral.NZ(r("FechaProgramada"), Now)
        _Monto = VariableGeneral.NZ(r("Monto"), 0)
        _RecibiFactura = VariableGeneral.NZ(r("RecibiFactura"), 0) = 1
        _Observacion = VariableGeneral.NZ(r("Observacion"), "")
        _TipoGastoID = VariableGeneral.NZ(r("TipoGastoID"), 0)
        _CompraID = VariableGeneral.NZ(r("compraID"), 0)
        _PersonalID = VariableGeneral.NZ(r("PersonalID"), 0)
        _CuentaID = VariableGeneral.NZ(r("CuentaID"), 0)
        _ProveedorID = VariableGeneral.NZ(r("ProveedorID"), 0)
    End Sub

    ''' <summary>
    ''' Saves the expense. Each date is written only when its Ch flag is set; otherwise it is stored
    ''' as null.
    ''' </summary>
    Public Sub Guardar()
        ' One parameter list serves both statements. @p10 is the computer name, stored only on
        ' insert, and @p11 is the id, used only in the update's WHERE.
        Dim valores = Prm(If(_FechaSalidaCh, CObj(_FechaSalida), DBNull.Value), If(_FechaProgramadaCh, CObj(_FechaProgramada), DBNull.Value), _Monto, Bit(_RecibiFactura), _Observacion,
                          _TipoGastoID, _CompraID, _PersonalID, _CuentaID, _ProveedorID, My.Computer.Name, _GastoID)
        ' An id of 0 means a new expense, and the insert call receives _GastoID.
        If _GastoID = 0 Then
            BD.ConsultaInsertar3("@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10", "Gastos(FechaSalida,FechaProgramada,Monto,RecibiFactura,Observacion,TipoGastoID,compraID,PersonalID,CuentaID,ProveedorID,PC)", _GastoID, "", valores)
        Else
            BD.ConsultWithOutAlerts("UPDATE Gastos SET FechaSalida=@p0,FechaProgramada=@p1,Monto=@p2,RecibiFactura=@p3,Observacion=@p4,TipoGastoID=@p5,compraID=@p6,PersonalID=@p7,CuentaID=@p8,ProveedorID=@p9 WHERE GastoID=@p11", valores)
        End If
    End Sub
End Class
