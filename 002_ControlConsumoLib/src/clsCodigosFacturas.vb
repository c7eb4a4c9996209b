' An invoice dosage (CodigosFacturas): the authorisation the tax office gave, its key and its deadline.
Public Class clsCodigosFacturas
    Public _CodigoID As Integer
    Public _NIT As String = ""
    Public _autorizacion As Long
    Public _Llave As String = ""
    Public _FechaDesde As Date = Today
    Public _FechaHasta As Date = Today
    Public _NroFactura As Long
    Public _Activo As Boolean
    Public _Leyenda As String = ""

    ''' <summary>
    ''' Fills the fields from the row of _CodigoID, so set _CodigoID first. When no row matches,
    ''' every field keeps its current value.
    ''' </summary>
    Public Sub llenarclase()
        Dim dt As DataTable = BD.ConsultaVer("SELECT * FROM CodigosFacturas WHERE CodigoID=@p0", Prm(_CodigoID))
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        _NIT = VariableGeneral.NZ(r("NIT"), "")
        _autorizacion = Val(VariableGeneral.NZ(r("Autorizacion"), 0))
        _Llave = VariableGeneral.NZ(r("Llave"), "")
        _FechaDesde = VariableGeneral.NZ(r("FechaDesde"), Today)
        _FechaHasta = VariableGeneral.NZ(r("FechaHasta"), Today)
        _NroFactura = VariableGeneral.NZ(r("NroFactura"), 0)
        ' Active only when the stored value equals 1. Any other number, or a null (read as 0),
        ' leaves _Activo False.
        _Activo = VariableGeneral.NZ(r("Activo"), 0) = 1
        _Leyenda = VariableGeneral.NZ(r("Leyenda"), "")
    End Sub
End Class
