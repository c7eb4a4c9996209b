''' <summary>
''' Holds the header of a stock transfer (Traspasos) between warehouses _almacenID and _almacenID2,
''' with the staff and user who made it. llenarclase loads it by _TraspasoID. Insertar writes it
''' either to the given database or to a new BD_SQL. ModificarObservacion and Eliminar always act on
''' BD, and Eliminar removes the DetallesTraspasos lines before the header.
''' </summary>
Public Class clsTraspasos
    Public Property _TraspasoID As Integer
    Public Property _Fecha As Date = Now
    Public Property _Observacion As String = ""
    Public Property _almacenID As Integer
    Public Property _almacenID2 As Integer
    Public Property _MeseroID As Integer
    Public Property _UsuarioID As Integer

    Public Sub llenarclase()
        Dim tbl As DataTable = BD.ConsultaVer("select * from Traspasos where TraspasoID = @id", New Dictionary(Of String, Object) From {{"id", _TraspasoID}})
        If tbl.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = tbl.Rows(0)
        ' Fecha is read without a null check, while the other columns fall back to "" or 0.
        _Fecha = r("Fecha")
        _Observacion = If(IsDBNull(r("Observacion")), "", r("Observacion"))
        _almacenID = If(IsDBNull(r("AlmacenID")), 0, r("AlmacenID"))
        _almacenID2 = If(IsDBNull(r("AlmacenID2")), 0, r("AlmacenID2"))
        _MeseroID = If(IsDBNull(r("MeseroID")), 0, r("MeseroID"))
        _UsuarioID = If(IsDBNull(r("UsuarioID")), 0, r("UsuarioID"))
    End Sub

    ' On sqlr (another branch's database) when given, else here.
    Public Function Insertar(sqlr As BD_SQL) As Integer
        ' When sqlr is Nothing, a new BD_SQL is created for this insert.
        Dim db As BD_SQL = If(sqlr, New BD_SQL)
        db.ConsultaInsertar3("@f, @o, @a, @a2, @m, @u", "Traspasos(Fecha, Observacion, AlmacenID, AlmacenID2, MeseroID, UsuarioID)", _TraspasoID, "",
            New Dictionary(Of String, Object) From {{"f", _Fecha}, {"o", _Observacion}, {"a", _almacenID}, {"a2", _almacenID2}, {"m", _MeseroID}, {"u", _UsuarioID}})
        ' The new key comes back through the by-reference argument of ConsultaInsertar3.
        Return _TraspasoID
    End Function
    Public Function ModificarObservacion() As Integer
        ' Updates only the note; the other header fields stay as stored.
        Return BD.ConsultWithOutAlerts("update Traspasos set Observacion = @o where TraspasoID = @id", New Dictionary(Of String, Object) From {{"o", _Observacion}, {"id", _TraspasoID}})
    End Function
    Public Function Eliminar() As Integer
        ' Deletes the detail lines first, then the header, in one batch, and returns what
        ' ConsultWithOutAlerts reports.
        Return BD.ConsultWithOutAlerts("delete from DetallesTraspasos where TraspasoID = @id; delete from Traspasos where TraspasoID = @id", New Dictionary(Of String, Object) From {{"id", _TraspasoID}})
    End Function
End Class
