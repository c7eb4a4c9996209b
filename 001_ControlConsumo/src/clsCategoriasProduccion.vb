' Keeps one row of CategoriasProduccion in memory and moves it between the object and the
' database. Set _CategoriaProduccionID first, because every method keys on it: llenarclase reads
' the name, Guardar inserts a new row when the ID is 0 and updates it otherwise, and Eliminar
' deletes the row.
Imports ControlConsumoLib

Public Class clsCategoriasProduccion
    Public Property _CategoriaProduccionID As Integer
    Public Property _Nombre As String = ""

    Public Sub llenarclase()
        Dim tbl As DataTable = BD.ConsultaVer("select Nombre from CategoriasProduccion where CategoriaProduccionID = @id", New Dictionary(Of String, Object) From {{"id", _CategoriaProduccionID}})
        ' When no row matches, _Nombre keeps its earlier value; a NULL name becomes "".
        If tbl.Rows.Count > 0 Then _Nombre = If(IsDBNull(tbl.Rows(0)(0)), "", tbl.Rows(0)(0))
    End Sub
    Public Sub Guardar()
        Dim p As New Dictionary(Of String, Object) From {{"n", _Nombre}, {"id", _CategoriaProduccionID}}
        ' An ID of 0 marks a category that is not yet stored, so it is inserted rather than
        ' updated.
        If _CategoriaProduccionID = 0 Then
            BD.ConsultaInsertar3("@n", "CategoriasProduccion(Nombre)", _CategoriaProduccionID, "", p)
        Else
            BD.ConsultWithOutAlerts("update CategoriasProduccion set Nombre = @n where CategoriaProduccionID = @id", p)
        End If
    End Sub
    Public Sub Eliminar()
        ' When the delete call returns 0, the category is reported as in use and stays in the
        ' table.
        If BD.ConsultWithOutAlerts("delete from CategoriasProduccion where CategoriaProduccionID = @id", New Dictionary(Of String, Object) From {{"id", _CategoriaProduccionID}}) = 0 Then
            MsgBox("no se puede eliminar la categoria, se encuentra en uso")
        End If
    End Sub
End Class
