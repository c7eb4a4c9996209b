''' <summary>
''' Keeps one extra table of MesasAdicionales. llenarclase reads its name and description by id and
''' leaves the fields unchanged when no row matches. Insertar adds a new row, passing
''' _MesaAdicionalID to the insert call, and returns it.
''' </summary>
Public Class clsMesaAdicionales
    Public Property _MesaAdicionalID As Integer
    Public Property _Nombre As String = ""
    Public Property _Descripcion As String = ""

    Public Sub llenarclase()
        Dim tbl As DataTable = BD.ConsultaVer("SELECT Nombre,Descripcion FROM MesasAdicionales WHERE MesaAdicionalID=@id", Parametros("@id", _MesaAdicionalID))
        If tbl.Rows.Count = 0 Then Exit Sub
        _Nombre = VariableGeneral.NZ(tbl.Rows(0)(0), "")
        _Descripcion = VariableGeneral.NZ(tbl.Rows(0)(1), "")
    End Sub

    Public Function Insertar() As Integer
        BD.ConsultaInsertar3("@n,@d", "MesasAdicionales(Nombre,Descripcion)", _MesaAdicionalID, "", Parametros("@n", _Nombre, "@d", _Descripcion))
        Return _MesaAdicionalID
    End Function
End Class
