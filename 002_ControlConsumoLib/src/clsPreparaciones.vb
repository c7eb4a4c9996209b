''' <summary>
''' Loads, saves and deletes one Preparaciones row keyed by _PreparacionID, so that property must be
''' set before any call. llenarclase fills the other properties from the row and leaves them
''' untouched when no row matches. Guardar inserts when the key is 0 and otherwise updates, and in
''' both cases returns the key. Eliminar removes the row's PreparacionesComodines options before the
''' row itself.
''' </summary>
Public Class clsPreparaciones
    Public Property _PreparacionID As Integer
    Public Property _cantidad As Double
    Public Property _Concepto As String = ""
    Public Property _ParaProductoID As Integer
    Public Property _ParaCategoriaID As Integer
    Public Property _PuedeDisminuir As Boolean

    Public Sub llenarclase()
        Dim tbl As DataTable = BD.ConsultaVer("SELECT * FROM Preparaciones WHERE PreparacionID=@id", Parametros("@id", _PreparacionID))
        If tbl.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = tbl.Rows(0)
        _cantidad = VariableGeneral.NZ(r("Cantidad"), 0)
        _Concepto = VariableGeneral.NZ(r("Concepto"), "")
        _ParaProductoID = VariableGeneral.NZ(r("ParaProductoID"), 0)
        _ParaCategoriaID = VariableGeneral.NZ(r("ParaCategoriaID"), 0)
        ' PuedeDisminuir is stored as a number: any nonzero value reads as True and null reads as
        ' False, matching the 1/0 that Guardar writes.
        _PuedeDisminuir = VariableGeneral.NZ(r("PuedeDisminuir"), 0) <> 0
    End Sub

    Public Function Guardar() As Integer
        Dim p = Parametros("@c", _cantidad, "@co", _Concepto, "@pp", _ParaProductoID, "@pc", _ParaCategoriaID, "@d", If(_PuedeDisminuir, 1, 0), "@id", _PreparacionID)
        If _PreparacionID = 0 Then
            ' On insert the new key comes back in _PreparacionID through the by-reference
            ' argument. The @id entry built into p still holds 0 and is not used by this
            ' statement.
            BD.ConsultaInsertar3("@c,@co,@pp,@pc,@d", "Preparaciones(Cantidad,Concepto,ParaProductoID,ParaCategoriaID,PuedeDisminuir)", _PreparacionID, "", p)
            ' The row's own id is its PreparacionID, the key the options and reports join on.
            BD.ConsultWithOutAlerts("UPDATE Preparaciones SET PreparacionID=id WHERE id=@id", Parametros("@id", _PreparacionID))
        Else
            BD.ConsultWithOutAlerts("UPDATE Preparaciones SET Cantidad=@c,Concepto=@co,ParaProductoID=@pp,ParaCategoriaID=@pc,PuedeDisminuir=@d WHERE PreparacionID=@id", p)
        End If
        Return _PreparacionID
    End Function

    ''' <summary>Deletes the preparation with its options.</summary>
    Public Function Eliminar() As Integer
        ' The options are deleted first, so no PreparacionesComodines row is left pointing at a
        ' missing preparation. Only the result of the second delete is returned.
        BD.ConsultaEliminar("PreparacionesComodines", "PreparacionID=" & _PreparacionID)
        Return BD.ConsultaEliminar("Preparaciones", "PreparacionID=" & _PreparacionID)
    End Function
End Class
