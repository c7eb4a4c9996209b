''' <summary>The uniqueness check of CuadroDeTexto: is the value already used by another row of the table?</summary>
Public Class ctlCuadroDeTexto
    ''' <summary>True when a row other than id has valor in campo.</summary>
    Public Function Validar(id As Object, campo As String, valor As String, campoID As String, tabla As String) As Boolean
        Return BD.ConsultaVer("SELECT " & campoID & " FROM " & tabla & " WHERE CAST(" & campo & " AS TEXT)=@v AND " & campoID & "<>@id", Parametros("@v", valor, "@id", CInt(VariableGeneral.NZ(id, 0)))).Rows.Count > 0
    End Function
End Class
