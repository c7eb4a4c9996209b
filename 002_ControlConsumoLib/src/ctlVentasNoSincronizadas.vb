' Sales not yet sent to the SacNet server (VentasNoSincronizadas), with why they failed.
Public Class ctlVentasNoSincronizadas
    ''' <summary>
    ''' Row ID used by EliminarVentasNoSincronizadas and passed to the insert; it keeps its last
    ''' value, which is 0 until SetVentaNoSincronizadaID is called.
    ''' </summary>
    Private VentaNoSincronizadaID As Integer

    Public Sub SetVentaNoSincronizadaID(id As Integer)
        VentaNoSincronizadaID = id
    End Sub

    Public Function devolverVentasNoSincronizadas() As DataTable
        ' The invoice condition sits inside the LEFT JOIN, so a pending sale with no invoice that
        ' isn't voided still appears, with a null FacturaID.
        Return BD.ConsultaVer("SELECT VentasNoSincronizadas.VentaNoSincronizadaID, VentasNoSincronizadas.VisitaID, Facturas.FacturaID, VentasNoSincronizadas.Motivo FROM VentasNoSincronizadas LEFT JOIN Facturas ON Facturas.VisitaID = VentasNoSincronizadas.VisitaID AND Facturas.Anulada = 0 ORDER BY VentasNoSincronizadas.VentaNoSincronizadaID")
    End Function

    Public Sub GuardarVentas(visitaID As Integer, motivo As String, facturaID As Integer)
        ' @p0 to @p2 take VisitaID, Motivo and the current time, in that order.
        BD.ConsultaInsertar3("@p0,@p1,@p2", "VentasNoSincronizadas(VisitaID,Motivo,Fecha)", VentaNoSincronizadaID, "", Prm(visitaID, motivo, Now))
    End Sub

    Public Sub EliminarVentasNoSincronizadas()
        BD.ConsultWithOutAlerts("DELETE FROM VentasNoSincronizadas WHERE VentaNoSincronizadaID=@p0", Prm(VentaNoSincronizadaID))
    End Sub
End Class
