' One invoice (Facturas, or Facturas2 for the second invoice book).
Public Class clsFacturas
    Public _FacturaID As Integer
    Public _VisitaID As Integer
    Public _AgruparPagoID As Integer
    Public _CodigoID As Integer
    Public _NroFactura As Long
    Public _NIT As String = ""
    Public _Nombre As String = ""
    Public _FechaEmision As Date
    Public _Codigo As String = ""
    Public _Monto As Double
    Public _MontoICE As Double
    Public _MontoGiftCard As Double
    Public _Descuento As Double
    Public _Anulada As Boolean
    Public _FechaAnulacion As Date
    Public _FechaAnulacionCh As Boolean
    Public _Observacion As String = ""
    Public _personalId As Integer
    Public _Correo As String = ""
    Public _Complemento As String = ""
    Public _TipoDocumentoID As Integer
    Public _DocumentoSector As Integer
    Public _FueraLineaID As Integer
    Public _CUFDid As Integer
    Public _EstadoSiat As Integer
    Public _leyID As Integer

    ''' <summary>
    ''' Picks between the two invoice tables. AnularFactura1 uses this to choose its table.
    ''' </summary>
    Friend Shared Function Tabla(fact2 As Boolean) As String
        Return If(fact2, "Facturas2", "Facturas")
    End Function

    ''' <summary>
    ''' Fills the fields from a row of Facturas or Facturas2. FacturaID is read with no null
    ''' default, so the row must have it. _Observacion, _personalId, _FechaAnulacion and
    ''' _FechaAnulacionCh are not loaded here.
    ''' </summary>
    Friend Sub Cargar(r As DataRow)
        _FacturaID = r("FacturaID")
        _VisitaID = VariableGeneral.NZ(r("VisitaID"), 0)
        _AgruparPagoID = VariableGeneral.NZ(r("agruparPagoID"), 0)
        _CodigoID = VariableGeneral.NZ(r("CodigoID"), 0)
        _NroFactura = VariableGeneral.NZ(r("NroFactura"), 0)
        _NIT = VariableGeneral.NZ(r("NIT"), "")
        _Nombre = VariableGeneral.NZ(r("Nombre"), "")
        _FechaEmision = VariableGeneral.NZ(r("FechaEmision"), Now)
        _Codigo = VariableGeneral.NZ(r("Codigo"), "")
        _Monto = VariableGeneral.NZ(r("Monto"), 0)
        _MontoICE = VariableGeneral.NZ(r("MontoICE"), 0)
        _MontoGiftCard = VariableGeneral.NZ(r("montoGiftCard"), 0)
        _Descuento = VariableGeneral.NZ(r("Descuento"), 0)
        _Anulada = VariableGeneral.NZ(r("Anulada"), 0) = 1
        _Correo = VariableGeneral.NZ(r("Correo"), "")
        _Complemento = VariableGeneral.NZ(r("Complemento"), "")
        ' A missing document type and a missing document sector both default to 1.
        _TipoDocumentoID = VariableGeneral.NZ(r("TipoDocumentoID"), 1)
        _DocumentoSector = Val(VariableGeneral.NZ(r("DocumentoSector"), 1))
        _FueraLineaID = VariableGeneral.NZ(r("fueraLineaid"), 0)
        _CUFDid = VariableGeneral.NZ(r("cufdID"), 0)
        _EstadoSiat = VariableGeneral.NZ(r("EstadoSiat"), 0)
        _leyID = VariableGeneral.NZ(r("LeyID"), 0)
    End Sub

    ' Annuls the invoice _FacturaID (or takes the annulment back) with the data set in the fields.
    Public Function AnularFactura1(fact2 As Boolean) As Boolean
        ' The annulment date goes in only when _FechaAnulacionCh is set; otherwise FechaAnulacion
        ' becomes null, as when taking an annulment back. Anulada is stored as a bit from
        ' _Anulada. Returns True only when the update call reports 1.
        Return BD.ConsultWithOutAlerts("UPDATE " & Tabla(fact2) & " SET Anulada=@p0, FechaAnulacion=@p1, Observacion=@p2, PersonalID=@p3 WHERE FacturaID=@p4",
                                       Prm(Bit(_Anulada), If(_FechaAnulacionCh, CObj(_FechaAnulacion), DBNull.Value), _Observacion, _personalId, _FacturaID)) = 1
    End Function
End Class
