''' <summary>The taxpayer's economic activities synchronised from the tax office.</summary>
Public Class ctlFactElectSyncActividades
    Public Function Devolver() As DataTable
        Return BD.ConsultaVer("select Codigo, Descripcion from FactElectActividades where ConfiguracionID = @conf order by Descripcion",
                              New Dictionary(Of String, Object) From {{"conf", VariableGeneral.gConfiguracionID}})
    End Function

    ''' <summary>The same list with the code in front of each name.</summary>
    Public Function DevolverConCodigo() As DataTable
        Return BD.ConsultaVer("select Codigo, Codigo || ' - ' || Descripcion as Descripcion from FactElectActividades where ConfiguracionID = @conf order by Codigo",
                              New Dictionary(Of String, Object) From {{"conf", VariableGeneral.gConfiguracionID}})
    End Function
End Class
