''' <summary>
''' Holds one stock adjustment from Ajustes. llenarclase loads it by _AjusteID, turning a null
''' observation or warehouse into "" and 0, and changes nothing when no row matches. Insertar and
''' Modificar write the same three fields through the class's own Parametros, named f, o and a, and
''' Modificar adds id for the key. Insertar returns _AjusteID as it stands after ConsultaInsertar3.
''' Eliminar removes the adjustment's DetallesAjustes lines before the header in one command.
''' </summary>
Public Class clsAjustes
    Public Property _AjusteID As Integer
    Public Property _Fecha As Date = Now
    Public Property _Observacion As String = ""
    Public Property _AlmacenID As Integer

    Public Sub llenarclase()
        Dim tbl As DataTable = BD.ConsultaVer("select Fecha, Observacion, AlmacenID from Ajustes where AjusteID = @id", New Dictionary(Of String, Object) From {{"id", _AjusteID}})
        If tbl.Rows.Count = 0 Then Exit Sub
        _Fecha = tbl.Rows(0)("Fecha")
        _Observacion = If(IsDBNull(tbl.Rows(0)("Observacion")), "", tbl.Rows(0)("Observacion"))
        _AlmacenID = If(IsDBNull(tbl.Rows(0)("AlmacenID")), 0, tbl.Rows(0)("AlmacenID"))
    End Sub

    Public Function Insertar() As Integer
        BD.ConsultaInsertar3("@f, @o, @a", "Ajustes(Fecha, Observacion, AlmacenID)", _AjusteID, "", Parametros)
        Return _AjusteID
    End Function
    Public Function Modificar() As Integer
        Dim p = Parametros()
        p.Add("id", _AjusteID)
        Return BD.ConsultWithOutAlerts("update Ajustes set Fecha = @f, Observacion = @o, AlmacenID = @a where AjusteID = @id", p)
    End Function
    Private Function Parametros() As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object) From {{"f", _Fecha}, {"o", _Observacion}, {"a", _AlmacenID}}
    End Function

    Public Function Eliminar() As Integer
        Return BD.ConsultWithOutAlerts("delete from DetallesAjustes where AjusteID = @id; delete from Ajustes where AjusteID = @id", New Dictionary(Of String, Object) From {{"id", _AjusteID}})
    End Function
End Class
