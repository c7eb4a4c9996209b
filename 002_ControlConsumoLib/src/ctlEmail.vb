''' <summary>The mail account the program sends its reports and invoices from.</summary>
Public Class ctlEmail
    ''' <summary>The first account set up (ssl: the server wants SSL); values stay as given when there is none.</summary>
    Public Sub devolver(ByRef id As Integer, ByRef usuario As String, ByRef password As String, ByRef puerto As String, ByRef remitente As String, ByRef servidor As String, ByRef ssl As Boolean)
        Dim dt As DataTable = BD.ConsultaVer("SELECT EmailID,Usuario,Password,Puerto,Remitente,Servidor,SSL FROM Email ORDER BY EmailID LIMIT 1")
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        id = r("EmailID")
        usuario = VariableGeneral.NZ(r("Usuario"), "")
        password = VariableGeneral.NZ(r("Password"), "")
        puerto = VariableGeneral.NZ(r("Puerto"), "")
        remitente = VariableGeneral.NZ(r("Remitente"), "")
        servidor = VariableGeneral.NZ(r("Servidor"), "")
        ssl = VariableGeneral.NZ(r("SSL"), 0) <> 0
    End Sub
End Class
