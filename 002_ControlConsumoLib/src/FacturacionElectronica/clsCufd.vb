''' <summary>A stored daily code (row of FactElectCUFD).</summary>
Public Class clsCufd
    Public Property FactElectCUFDID As Integer
    Public Property codigoCUFD As String = ""
    Public Property codigoControl As String = ""
    Public Property FechaHasta As Date

    ''' <summary>Loads the last CUFD obtained for the point of sale of this configuration.</summary>
    Public Function obtenerUltimoCUFD(codigoPuntoVenta As Integer) As Boolean
        Dim dt As DataTable = BD.ConsultaVer("select FactElectCUFDID, CodigoCUFD, CodigoControl, FechaHasta from FactElectCUFD where ConfiguracionID = @conf and CodigoPuntoVenta = @pv order by FechaDesde desc limit 1",
                                             New Dictionary(Of String, Object) From {{"conf", VariableGeneral.gConfiguracionID}, {"pv", codigoPuntoVenta}})
        If dt.Rows.Count = 0 Then Return False
        FactElectCUFDID = dt.Rows(0)("FactElectCUFDID")
        codigoCUFD = dt.Rows(0)("CodigoCUFD")
        codigoControl = dt.Rows(0)("CodigoControl")
        FechaHasta = dt.Rows(0)("FechaHasta")
        Return True
    End Function

    ''' <summary>Ends the validity of the CUFD at fechaHasta, so that a new one is asked for.</summary>
    Public Sub modificarFechaHastaCUFD(codigoCUFD As String, fechaHasta As Date)
        BD.ConsultWithOutAlerts("update FactElectCUFD set FechaHasta = @hasta where CodigoCUFD = @cufd",
                                New Dictionary(Of String, Object) From {{"hasta", fechaHasta}, {"cufd", codigoCUFD}})
    End Sub
End Class
