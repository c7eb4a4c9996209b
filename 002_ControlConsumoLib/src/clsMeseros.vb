' One member of the staff (Meseros): waiters, cashiers, drivers, administrators.
Public Class clsMeseros
    Public _MeseroID As Integer
    Public _Nombre As String = ""
    Public _Telefono As String = ""
    Public _CI As String = ""
    Public _Activo As Boolean = True
    Public _Codigo As String = ""
    Public _Contrasenha As String = ""
    Public _TipoUsuarioID As Integer
    Public _EsAsistente As Boolean
    Public _Porcentaje As Double
    Public _FechaInicio As Date = Today
    Public _email As String = ""
    Public _qtID As String = ""

    ''' <summary>
    ''' Loads the staff row of _MeseroID; nothing changes when no row matches. Flags count as True
    ''' only when stored as 1.
    ''' </summary>
    Public Sub llenarclase()
        Dim dt As DataTable = BD.ConsultaVer("SELECT * FROM Meseros WHERE MeseroID=@p0", Prm(_MeseroID))
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        _Nombre = VariableGeneral.NZ(r("Nombre"), "")
        _Telefono = VariableGeneral.NZ(r("Telefono"), "").ToString
        _CI = VariableGeneral.NZ(r("CI"), "").ToString
        _Activo = VariableGeneral.NZ(r("Activo"), 0) = 1
        _Codigo = VariableGeneral.NZ(r("Codigo"), "").ToString
        _Contrasenha = VariableGeneral.NZ(r("Contrasenha"), "")
        _TipoUsuarioID = VariableGeneral.NZ(r("TipoUsuarioID"), 0)
        _EsAsistente = VariableGeneral.NZ(r("EsAsistente"), 0) = 1
        _Porcentaje = VariableGeneral.NZ(r("Porcentaje"), 0)
        _FechaInicio = VariableGeneral.NZ(r("FechaInicio"), Today)
        _email = VariableGeneral.NZ(r("email"), "")
        _qtID = VariableGeneral.NZ(r("qtID"), "").ToString
    End Sub

    Public Sub Guardar()
        ' The id is the twelfth value, @p11. The insert uses only @p0 to @p10, and the update uses
        ' @p11 in its WHERE. _qtID is loaded but not saved here.
        Dim valores = Prm(_Nombre, _Telefono, _CI, Bit(_Activo), _Codigo, _Contrasenha, _TipoUsuarioID, Bit(_EsAsistente), _Porcentaje, _FechaInicio, _email, _MeseroID)
        ' Id 0 means a new member, and the insert call receives _MeseroID.
        If _MeseroID = 0 Then
            BD.ConsultaInsertar3("@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10", "Meseros(Nombre,Telefono,CI,Activo,Codigo,Contrasenha,TipoUsuarioID,EsAsistente,Porcentaje,FechaInicio,email)", _MeseroID, "", valores)
        Else
            BD.ConsultWithOutAlerts("UPDATE Meseros SET Nombre=@p0,Telefono=@p1,CI=@p2,Activo=@p3,Codigo=@p4,Contrasenha=@p5,TipoUsuarioID=@p6,EsAsistente=@p7,Porcentaje=@p8,FechaInicio=@p9,email=@p10 WHERE MeseroID=@p11", valores)
        End If
    End Sub
End Class
