''' <summary>
''' Keeps one row of Familias. llenarclase reads the description and code by _FamiliaID and leaves
''' the fields unchanged when no row matches. Guardar inserts when the id is 0, passing _FamiliaID
''' to the insert call; otherwise it updates the row. Either way it returns _FamiliaID.
''' </summary>
Public Class clsFamilia
    Public Property _FamiliaID As Integer
    Public Property _Descripcion As String = ""
    Public Property _Codigo As String = ""

    Public Sub llenarclase()
        Dim tbl As DataTable = BD.ConsultaVer("SELECT Descripcion,Codigo FROM Familias WHERE FamiliaID=@id", Parametros("@id", _FamiliaID))
        If tbl.Rows.Count = 0 Then Exit Sub
        _Descripcion = VariableGeneral.NZ(tbl.Rows(0)(0), "")
        _Codigo = VariableGeneral.NZ(tbl.Rows(0)(1), "")
    End Sub

    Public Function Guardar() As Integer
        Dim p = Parametros("@d", _Descripcion, "@c", _Codigo, "@id", _FamiliaID)
        If _FamiliaID = 0 Then
            BD.ConsultaInsertar3("@d,@c", "Familias(Descripcion,Codigo)", _FamiliaID, "", p)
        Else
            BD.ConsultWithOutAlerts("UPDATE Familias SET Descripcion=@d,Codigo=@c WHERE FamiliaID=@id", p)
        End If
        Return _FamiliaID
    End Function
End Class
