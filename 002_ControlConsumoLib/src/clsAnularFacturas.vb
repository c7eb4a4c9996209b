' Annulling an invoice: it stays, marked annulled with when, who, why and the SIN's reason code.
Public Class clsAnularFacturas
    ''' <summary>
    ''' A null or DBNull personalID is stored as 0. The reason code is written only after
    ''' clsFacturas.AnularFactura1 succeeds.
    ''' </summary>
    Public Function AnularFactura1(facturaID As Integer, anular As Boolean, fecha As Date, conFecha As Boolean, personalID As Object, observacion As String,
                                   fact2 As Boolean, codigoMotivo As Integer, documentoSector As Object) As Boolean
        Dim f As New clsFacturas With {._FacturaID = facturaID, ._Anulada = anular, ._FechaAnulacion = fecha, ._FechaAnulacionCh = conFecha,
                                       ._personalId = VariableGeneral.NZ(personalID, 0), ._Observacion = observacion}
        If Not f.AnularFactura1(fact2) Then Return False
        ' clsFacturas.Tabla picks the table from fact2, the same flag passed to the annulment.
        ' This update's result does not affect the True returned.
        BD.ConsultWithOutAlerts("UPDATE " & clsFacturas.Tabla(fact2) & " SET CodigoMotivoAnulacion=@p0 WHERE FacturaID=@p1", Prm(codigoMotivo, facturaID))
        Return True
    End Function
End Class
