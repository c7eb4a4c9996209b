''' <summary>
''' Holds the header of a production record (Produccion): its date, note and warehouse. llenarclase
''' loads it by _ProduccionID. Guardar inserts when the key is 0 and otherwise updates. Eliminar
''' removes the DetallesProduccion lines before the header, in one batch.
''' </summary>
Public Class clsProduccion
    Public Property _ProduccionID As Integer
    Public Property _Fecha As Date = Now
    Public Property _Observacion As String = ""
    Public Property _AlmacenId As Integer

    Public Sub llenarclase()
        Dim tbl As DataTable = BD.ConsultaVer("select Fecha, Observacion, AlmacenID from Produccion where ProduccionID = @id", New Dictionary(Of String, Object) From {{"id", _ProduccionID}})
        If tbl.Rows.Count = 0 Then Exit Sub
        _Fecha = tbl.Rows(0)("Fecha")
        ' A null note becomes "" and a null warehouse becomes 0, but Fecha is read without a null
        ' check.
        _Observacion = If(IsDBNull(tbl.Rows(0)("Observacion")), "", tbl.Rows(0)("Observacion"))
        _AlmacenId = If(IsDBNull(tbl.Rows(0)("AlmacenID")), 0, tbl.Rows(0)("AlmacenID"))
    End Sub

    Public Sub Guardar()
        Dim p As New Dictionary(Of String, Object) From {{"f", _Fecha}, {"o", _Observacion}, {"a", _AlmacenId}, {"id", _ProduccionID}}
        If _ProduccionID = 0 Then
            ' The new key is written back into _ProduccionID through the by-reference argument.
            BD.ConsultaInsertar3("@f, @o, @a", "Produccion(Fecha, Observacion, AlmacenID)", _ProduccionID, "", p)
        Else
            BD.ConsultWithOutAlerts("update Produccion set Fecha = @f, Observacion = @o, AlmacenID = @a where ProduccionID = @id", p)
        End If
    End Sub
    Public Sub Eliminar()
        ' Detail lines go first, so no line keeps pointing at a removed header.
        BD.ConsultWithOutAlerts("delete from DetallesProduccion where ProduccionID = @id; delete from Produccion where ProduccionID = @id", New Dictionary(Of String, Object) From {{"id", _ProduccionID}})
    End Sub
End Class
