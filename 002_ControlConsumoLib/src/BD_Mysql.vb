''' <summary>
''' Stand-in for the maker's licence and dashboard server (MySQL), which can't be had: it connects nowhere.
''' Its tables are empty, a licence asked for is always found inactive, and nothing is written.
''' A class (not a module), so that BD's members alone answer to their bare names.
''' </summary>
Public NotInheritable Class BD_Mysql
    Public Shared Function ConsultaVer(campos As String, tabla As String, Optional where As String = "") As DataTable
        Dim dt As New DataTable(tabla)
        If campos.Trim <> "*" Then
            For Each c As String In campos.Split(","c)
                dt.Columns.Add(c.Trim)
            Next
        End If
        If tabla.Trim.ToLower = "welravio_licencias" Then
            Dim fila As DataRow = dt.Rows.Add()
            If dt.Columns.Contains("Activa") Then fila("Activa") = 0
        End If
        Return dt
    End Function

    Public Shared Function ConsultaVerSinMensajes(campos As String, tabla As String, where As String) As DataTable
        Return ConsultaVer(campos, tabla, where)
    End Function

    Public Shared Function ConsultaModificar(tabla As String, valores As String, where As String) As Integer
        Return 0
    End Function

    ' 1 = saved; the stand-in saves nothing.
    Public Shared Function ConsultaInsertar(valores As String, tabla As String, ByRef id As Integer, ByRef err As String) As Integer
        id = 0
        err = "El servidor de licencias no está disponible: no se registró nada."
        Return 0
    End Function
End Class
