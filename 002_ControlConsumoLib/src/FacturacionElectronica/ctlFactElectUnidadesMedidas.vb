''' <summary>The tax office's units of measure, synchronised.</summary>
Public Class ctlFactElectUnidadesMedidas
    Public Function Devolver() As DataTable
        Return BD.ConsultaVer("select Codigo, Descripcion from FactElectUnidadesMedidas where ConfiguracionID = @conf order by Descripcion",
                              New Dictionary(Of String, Object) From {{"conf", VariableGeneral.gConfiguracionID}})
    End Function

    ''' <summary>The same list with the code in front of each name.</summary>
    Public Function DevolverConCodigo() As DataTable
        Return BD.ConsultaVer("select Codigo, Codigo || ' - ' || Descripcion as Descripcion from FactElectUnidadesMedidas where ConfiguracionID = @conf order by Codigo",
                              New Dictionary(Of String, Object) From {{"conf", VariableGeneral.gConfiguracionID}})
    End Function
End Class
