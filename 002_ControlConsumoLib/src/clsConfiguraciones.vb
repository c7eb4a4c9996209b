''' <summary>The row of Configuraciones of the current configuration (VariableGeneral.gConfiguracionID).</summary>
Public Class clsConfiguraciones
    ''' <summary>
    ''' Reads one column of the current configuration's row. The column name goes into the SQL text
    ''' as given, so it must be a real column. Returns Nothing when the row is missing.
    ''' </summary>
    Public Function Leer(campo As String) As Object
        Dim dt As DataTable = BD.ConsultaVer("SELECT " & campo & " FROM Configuraciones WHERE idConfiguracion=@id", Parametros("@id", VariableGeneral.gConfiguracionID))
        If dt.Rows.Count = 0 Then Return Nothing
        Return dt.Rows(0)(0)
    End Function

    Public Function LeerTexto(campo As String) As String
        Return VariableGeneral.NZ(Leer(campo), "").ToString
    End Function

    Public Function LeerBoolean(campo As String) As Boolean
        ' Any nonzero number counts as True. A missing row or a null reads as 0, so it gives
        ' False.
        Return CInt(VariableGeneral.NZ(Leer(campo), 0)) <> 0
    End Function

    Public Sub Guardar(campo As String, valor As Object)
        ' Booleans are stored as 1 or 0, so LeerBoolean reads them back correctly.
        If TypeOf valor Is Boolean Then valor = If(CBool(valor), 1, 0)
        BD.ConsultWithOutAlerts("UPDATE Configuraciones SET " & campo & "=@v WHERE idConfiguracion=@id", Parametros("@v", valor, "@id", VariableGeneral.gConfiguracionID))
    End Sub

    Public Function devolverDescripcion() As String
        Return LeerTexto("descripcion")
    End Function

    Public Function devolverConfiguraciones() As DataTable
        Return BD.ConsultaVer("idConfiguracion,descripcion,Sucursal", "Configuraciones", "", "idConfiguracion")
    End Function
End Class
