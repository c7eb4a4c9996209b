''' <summary>The consumer-rights legends (FactElectLeyes) that each invoice must print, one picked at random.</summary>
Public Class ctlFactElectLeyes
    ''' <summary>
    ''' A random legend of the activity (any activity when codigoActividad is "0"); leyID and texto
    ''' return it.
    ''' </summary>
    Public Sub DevolverRandomLey(codigoActividad As String, ByRef leyID As Integer, ByRef texto As String, codigoAmbiente As Integer)
        Dim dt As DataTable = BD.ConsultaVer("select FactElectLeyID, Descripcion from FactElectLeyes where ConfiguracionID = @conf and (@act = '0' or CodigoActividad = @act) order by random() limit 1",
                                             New Dictionary(Of String, Object) From {{"conf", VariableGeneral.gConfiguracionID}, {"act", codigoActividad}})
        If dt.Rows.Count = 0 Then Return
        leyID = dt.Rows(0)(0)
        texto = dt.Rows(0)(1)
    End Sub

    Public Sub DevolverLey(leyID As Object, ByRef texto As String)
        Dim dt As DataTable = BD.ConsultaVer("select Descripcion from FactElectLeyes where FactElectLeyID = @id",
                                             New Dictionary(Of String, Object) From {{"id", CInt(VariableGeneral.NZ(leyID, 0))}})
        If dt.Rows.Count > 0 Then texto = dt.Rows(0)(0)
    End Sub
End Class
