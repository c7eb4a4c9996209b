''' <summary>Reads and saves the SIAT setup of this configuration (FactElectConfiguracion).</summary>
Public Class ctlFactElectConfiguracion
    ''' <summary>
    ''' One instance per controller: LlenarClase returns this same object, so edits made on it are
    ''' what Guardar saves.
    ''' </summary>
    Private ReadOnly cls As New clsFactElectConfiguracion

    Public Sub DevolverNIT(ByRef nit As Object)
        Dim dt As DataTable = BD.ConsultaVer("select Nit from FactElectConfiguracion where ConfiguracionID = @conf",
                                             New Dictionary(Of String, Object) From {{"conf", VariableGeneral.gConfiguracionID}})
        ' nit stays unchanged when no row exists; a NULL Nit becomes 0.
        If dt.Rows.Count > 0 Then nit = VariableGeneral.NZ(dt.Rows(0)(0), 0)
    End Sub

    Public Function LlenarClase() As clsFactElectConfiguracion
        cls.DevolverDatos()
        Return cls
    End Function

    Public Sub Guardar()
        cls.Guardar()
    End Sub
End Class
