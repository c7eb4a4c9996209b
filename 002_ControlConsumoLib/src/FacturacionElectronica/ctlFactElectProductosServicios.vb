''' <summary>The tax office's product and service codes of each activity, synchronised.</summary>
Public Class ctlFactElectProductosServicios
    Public Function DevolverXActividad(codigoActividad As String) As DataTable
        Return BD.ConsultaVer("select CodigoProducto, Descripcion from FactElectProductosServicios where ConfiguracionID = @conf and CodigoActividad = @act order by Descripcion",
                              New Dictionary(Of String, Object) From {{"conf", VariableGeneral.gConfiguracionID}, {"act", CStr(codigoActividad)}})
    End Function

    ''' <summary>The same list with the code in front of each name.</summary>
    Public Function DevolverXActividadConCodigo(codigoActividad As String) As DataTable
        Return BD.ConsultaVer("select CodigoProducto, CodigoProducto || ' - ' || Descripcion as Descripcion from FactElectProductosServicios where ConfiguracionID = @conf and CodigoActividad = @act order by CodigoProducto",
                              New Dictionary(Of String, Object) From {{"conf", VariableGeneral.gConfiguracionID}, {"act", CStr(codigoActividad)}})
    End Function
End Class
