''' <summary>
''' Wraps a single clsZonas instance that is shared across calls. SetZonaId selects the zone, and
''' LlenarClase then loads and returns that same object. GuardarZona and EliminarZona act on it
''' afterwards. GuardarZona copies the entered values in, then inserts when ZonaId is 0 and updates
''' otherwise. devolverZonas with an empty search returns the full joined list instead of a filtered
''' one.
''' </summary>
Public Class ctlZonas
    Private ReadOnly clsZon As New clsZonas
    Public Function GetZonaId() As Integer
        Return clsZon._ZonaId
    End Function
    Public Sub SetZonaId(ByVal ID As Integer)
        clsZon._ZonaId = ID
    End Sub
    Public Function LlenarClase() As clsZonas
        clsZon.llenarclase()
        Return clsZon
    End Function

    Public Function devolverZonas(ByVal search As String, ByVal field As String) As DataTable
        If search.Length = 0 Then
            Return clsZon.Devolver
        Else
            Return clsZon.Devolver(search, field)
        End If
    End Function
    Public Function devolverZonas() As DataTable
        Return clsZon.Devolver()
    End Function
    Public Function devolverZonasActivasPorNombre() As DataTable
        Return clsZon.devolverZonasActivasPorNombre
    End Function
    Public Sub GuardarZona(ByVal Nombre As String, ByVal repartidoID As Integer, ByVal activo As Boolean)
        clsZon._Nombre = Nombre
        clsZon._RepartidorId = repartidoID
        clsZon._Activo = activo
        If clsZon._ZonaId = 0 Then
            clsZon.Insertar()
            Exit Sub
        End If
        clsZon.Modificar()
    End Sub
    Public Sub EliminarZona()
        clsZon.Eliminar()
    End Sub
End Class
