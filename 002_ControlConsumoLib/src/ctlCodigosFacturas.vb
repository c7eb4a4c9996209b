' Invoice dosages (CodigosFacturas) and the invoice numbers they give.
Public Class ctlCodigosFacturas
    ''' <summary>
    ''' Holds the current CodigoID; the number reads and updates, the save and the delete all act on
    ''' it, so SetCodigoID or DevolverCodigoPorID must come first.
    ''' </summary>
    Private ReadOnly clsCod As New clsCodigosFacturas

    Public Function GetCodigoID() As Integer
        Return clsCod._CodigoID
    End Function
    Public Sub SetCodigoID(id As Integer)
        clsCod._CodigoID = id
    End Sub
    Public Function LlenarClase() As clsCodigosFacturas
        clsCod.llenarclase()
        Return clsCod
    End Function
    Public Function getFechaHasta() As Date
        ' The latest end date among active dosages, with Today passed as the fallback.
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT max(FechaHasta) FROM CodigosFacturas WHERE Activo=1").Rows(0)(0), Today)
    End Function

    ' The active dosage: its deadline, key, authorisation and whether the invoice carries the legend.
    Public Function DevolverCodigoActivo(ByRef fechaHasta As Date, ByRef llave As String, ByRef autorizacion As Long, ByRef variable As String, ByRef variableX As String, ByRef conLeyenda As Boolean) As Boolean
        ' With several active dosages, the one with the highest CodigoID is used.
        Dim dt As DataTable = BD.ConsultaVer("SELECT CodigoID FROM CodigosFacturas WHERE Activo=1 ORDER BY CodigoID DESC")
        If dt.Rows.Count = 0 Then Return False
        ' AndAlso runs Cargado, and so fills fechaHasta, only after DevolverCodigoPorID finds the
        ' row.
        Return DevolverCodigoPorID(dt.Rows(0)(0), variableX, autorizacion, variable, variableX, llave, conLeyenda) AndAlso Cargado(fechaHasta)
    End Function
    Private Function Cargado(ByRef fechaHasta As Date) As Boolean
        fechaHasta = clsCod._FechaHasta
        Return True
    End Function
    Public Function DevolverCodigoPorID(codigoID As Integer, ByRef textoLlave As String, ByRef autorizacion As Long, ByRef variable As String, ByRef variableX As String,
                                        ByRef llave As String, ByRef conLeyenda As Boolean) As Boolean
        ' The ID is stored before the lookup, so even when no row is found, later calls act on
        ' this ID.
        clsCod._CodigoID = codigoID
        Dim dt As DataTable = BD.ConsultaVer("SELECT * FROM CodigosFacturas WHERE CodigoID=@p0", Prm(codigoID))
        If dt.Rows.Count = 0 Then Return False
        clsCod.llenarclase()
        textoLlave = clsCod._Llave
        llave = clsCod._Llave
        autorizacion = clsCod._autorizacion
        ' The counters are returned as text, e.g. NroFactura 120 gives "120".
        variable = VariableGeneral.NZ(dt.Rows(0)("NroFactura"), 0).ToString
        variableX = VariableGeneral.NZ(dt.Rows(0)("CantFactura2"), 0).ToString
        ' Any non-empty legend turns the legend on.
        conLeyenda = clsCod._Leyenda <> ""
        Return True
    End Function
    ' Is there a dosage valid on that day?
    Public Function VerificarFacturasLlaves(fecha As Date) As Boolean
        ' Compares against the day alone, so a dosage ending today still counts at any hour.
        Return BD.ConsultaVer("SELECT count(*) FROM CodigosFacturas WHERE Activo=1 AND FechaHasta >= @p0", Prm(fecha.Date)).Rows(0)(0) > 0
    End Function
    Public Sub GuardarCodigo(fechaDesde As Date, fechaHasta As Date, llave As String, autorizacion As Long, nroInicial As Integer, nit As String, activo As Boolean)
        Dim valores = Prm(fechaDesde, fechaHasta, llave, autorizacion.ToString, nroInicial, nit, Bit(activo), clsCod._CodigoID)
        If clsCod._CodigoID = 0 Then
            ' A new dosage starts its second counter, CantFactura2, at 0; @p7 is bound but only
            ' the UPDATE uses it.
            BD.ConsultaInsertar3("@p0,@p1,@p2,@p3,@p4,@p5,@p6,0", "CodigosFacturas(FechaDesde,FechaHasta,Llave,Autorizacion,NroFactura,NIT,Activo,CantFactura2)", clsCod._CodigoID, "", valores)
        Else
            BD.ConsultWithOutAlerts("UPDATE CodigosFacturas SET FechaDesde=@p0, FechaHasta=@p1, Llave=@p2, Autorizacion=@p3, NroFactura=@p4, NIT=@p5, Activo=@p6 WHERE CodigoID=@p7", valores)
        End If
    End Sub

    ' The next invoice number of the dosage (it is taken: the counter moves on).
    Public Function obtenerSgteNroFactura() As Long
        ' Increments first and then reads, so the number returned is already taken: e.g.
        ' NroFactura 120 becomes 121 and 121 is returned, and a null counter gives 1.
        BD.ConsultWithOutAlerts("UPDATE CodigosFacturas SET NroFactura = COALESCE(NroFactura,0) + 1 WHERE CodigoID=@p0", Prm(clsCod._CodigoID))
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT NroFactura FROM CodigosFacturas WHERE CodigoID=@p0", Prm(clsCod._CodigoID)).AsEnumerable().Select(Function(r) r(0)).FirstOrDefault(), 0)
    End Function
    Public Function DevolverNroFactura2() As Integer
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT CantFactura2 FROM CodigosFacturas WHERE CodigoID=@p0", Prm(clsCod._CodigoID)).AsEnumerable().Select(Function(r) r(0)).FirstOrDefault(), 0)
    End Function
    ' The last number used, in the first and in the second invoice book.
    Public Sub ModificarNroFactura1(nroFactura As Long)
        BD.ConsultWithOutAlerts("UPDATE CodigosFacturas SET NroFactura=@p0 WHERE CodigoID=@p1", Prm(nroFactura, clsCod._CodigoID))
    End Sub
    Public Sub ModificarNroFactura2(nroFactura As Long)
        ' CInt narrows to Integer and throws OverflowException for numbers beyond its range.
        BD.ConsultWithOutAlerts("UPDATE CodigosFacturas SET CantFactura2=@p0 WHERE CodigoID=@p1", Prm(CInt(nroFactura), clsCod._CodigoID))
    End Sub
    Public Function DevolverUltimoNIT() As String
        ' The NIT of the most recently created dosage, whether active or not.
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT NIT FROM CodigosFacturas ORDER BY CodigoID DESC").AsEnumerable().Select(Function(r) r(0)).FirstOrDefault(), "").ToString
    End Function
    ' The NIT the electronic invoicing is configured with.
    Public Function DevolverUltimoNITFactElect() As String
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT Nit FROM FactElectConfiguracion WHERE ConfiguracionID=@p0", Prm(VariableGeneral.gConfiguracionID)).AsEnumerable().Select(Function(r) r(0)).FirstOrDefault(), "").ToString
    End Function
    Public Function devolverCodigosFacturas(buscar As String, campo As String) As DataTable
        Dim sql As String = "SELECT CodigoID, NIT, Autorizacion, Llave, FechaHasta, NroFactura, Leyenda, Activo FROM CodigosFacturas"
        ' The filter runs only when both the search text and the field are given; the field name
        ' goes into the SQL text, the search text goes in as a parameter.
        If buscar <> "" And campo <> "" Then Return BD.ConsultaVer(sql & " WHERE CAST(" & campo & " AS varchar) LIKE @p0 ORDER BY CodigoID DESC", Prm("%" & buscar & "%"))
        Return BD.ConsultaVer(sql & " ORDER BY CodigoID DESC")
    End Function
    Public Sub EliminarCodigo()
        ' A delete that affects 0 rows is reported as a dosage still in use.
        If BD.ConsultaEliminar("CodigosFacturas", "CodigoID = " & clsCod._CodigoID) = 0 Then MsgBox("no se puede eliminar el codigo, se encuentra en uso")
    End Sub
End Class
