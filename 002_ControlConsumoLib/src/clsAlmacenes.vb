''' <summary>
''' Reads and deletes rows of Almacenes. Devolver lists warehouses ordered by Nombre under the
''' caller's condition, and the default 1=1 returns all of them. llenarclase turns null text into ""
''' and makes Interno True only for a non-null, non-zero value, keeping the defaults when no row
''' matches. EnUso adds the counts from Ajustes, Compras and Traspasos, where the warehouse may be
''' either side of a transfer: 0 + 2 + 1 = 3 gives True. Eliminar does not consult EnUso, so any
''' check has to be done by the caller first.
''' </summary>
Public Class clsAlmacenes
    Public Property _AlmacenID As Integer
    Public Property _Nombre As String = ""
    Public Property _Descripcion As String = ""
    Public Property _IP As String = ""
    Public Property _Instancia As String = ""
    Public Property _Usuario As String = ""
    Public Property _Pass As String = ""
    Public Property _Interno As Boolean = True

    Public Function Devolver(Optional where As String = "1=1") As DataTable
        Return BD.ConsultaVer("AlmacenID, Nombre, Descripcion, IP, Instancia, Usuario, Pass, Interno, UnificaPrecio, ResponsableID", "Almacenes", where, "Nombre")
    End Function

    Public Sub llenarclase()
        Dim tbl As DataTable = BD.ConsultaVer("select * from Almacenes where AlmacenID = @id", New Dictionary(Of String, Object) From {{"id", _AlmacenID}})
        If tbl.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = tbl.Rows(0)
        _Nombre = If(IsDBNull(r("Nombre")), "", r("Nombre"))
        _Descripcion = If(IsDBNull(r("Descripcion")), "", r("Descripcion"))
        _IP = If(IsDBNull(r("IP")), "", r("IP"))
        _Instancia = If(IsDBNull(r("Instancia")), "", r("Instancia"))
        _Usuario = If(IsDBNull(r("Usuario")), "", r("Usuario"))
        _Pass = If(IsDBNull(r("Pass")), "", r("Pass"))
        _Interno = Not IsDBNull(r("Interno")) AndAlso CInt(r("Interno")) <> 0
    End Sub

    ' True when adjustments, purchases or transfers name the warehouse.
    Public Function EnUso() As Boolean
        Dim tbl As DataTable = BD.ConsultaVer("select (select count(*) from Ajustes where AlmacenID = @id) + (select count(*) from Compras where AlmacenID = @id) + (select count(*) from Traspasos where AlmacenID = @id or AlmacenID2 = @id)", New Dictionary(Of String, Object) From {{"id", _AlmacenID}})
        Return tbl.Rows.Count > 0 AndAlso CInt(tbl.Rows(0)(0)) > 0
    End Function

    Public Function Eliminar() As Integer
        Return BD.ConsultWithOutAlerts("delete from Almacenes where AlmacenID = @id", New Dictionary(Of String, Object) From {{"id", _AlmacenID}})
    End Function
End Class
