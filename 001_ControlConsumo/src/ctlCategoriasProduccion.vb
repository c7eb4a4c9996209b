Imports ControlConsumoLib

Public Class ctlCategoriasProduccion
    ''' <summary>
    ''' One instance serves every call. SetCategoriaProduccionID must come first, so that
    ''' LlenarClase, GuardarCategoriaProduccion and EliminarCategoriaProduccion act on that ID.
    ''' </summary>
    Private ReadOnly clsCat As New clsCategoriasProduccion

    Public Sub SetCategoriaProduccionID(ByVal ID As Integer)
        clsCat._CategoriaProduccionID = ID
    End Sub
    Public Function LlenarClase() As clsCategoriasProduccion
        clsCat.llenarclase()
        Return clsCat
    End Function
    Public Sub GuardarCategoriaProduccion(ByVal Nombre As String)
        clsCat._Nombre = Nombre
        clsCat.Guardar()
    End Sub
    Public Sub EliminarCategoriaProduccion()
        clsCat.Eliminar()
    End Sub
    Public Function devolverCategoriasProduccion(ByVal search As String, ByVal field As String) As DataTable
        ' An empty search lists every category, sorted by name.
        If search.Length = 0 Then Return devolverCategoriasProduccionPorNombre()
        ' search is placed verbatim after field, so it must hold the operator and the value: field
        ' "Nombre" with search "= 'Pan'" gives where Nombre = 'Pan'.
        Return BD.ConsultaVer("select CategoriaProduccionID, Nombre from CategoriasProduccion where " & field & " " & search & " order by Nombre")
    End Function
    Public Function devolverCategoriasProduccionPorNombre() As DataTable
        Return BD.ConsultaVer("select CategoriaProduccionID, Nombre from CategoriasProduccion order by Nombre")
    End Function
End Class
