''' <summary>
''' Wraps a single clsRepartidores instance that lives as long as the controller. The id set with
''' SetRepartidorId, the data loaded by LlenarClase and the values passed to GuardarRepartidor
''' therefore all act on the same object. GuardarRepartidor chooses between insert and update from
''' that id: 0 inserts, anything else updates. devolverRepartidores returns the full list when
''' search is empty and the filtered query otherwise.
''' </summary>
Public Class ctlRepartidores
    Private ReadOnly clsRepart As New clsRepartidores()
    Public Function GetRepartidorId() As Integer
        Return clsRepart._RepartidorId
    End Function
    Public Sub SetRepartidorId(ByVal ID As Integer)
        clsRepart._RepartidorId = ID
    End Sub

    Public Function LlenarClase() As clsRepartidores
        clsRepart.llenarclase()
        Return clsRepart
    End Function
    Public Function devolverRepartidores(search As String, ByVal field As String) As DataTable
        If search.Length = 0 Then
            Return clsRepart.Devolver()
        Else
            Return clsRepart.Devolver(search, field)
        End If
    End Function

    Public Function devolverRepartidores() As DataTable
        Return clsRepart.Devolver()
    End Function

    Public Function devolverRepartidoresActivosPorNombre() As DataTable
        Return clsRepart.devolverRepartidoresActivosPorNombre
    End Function

    Public Function devolverRepartidoresPorNombre() As DataTable
        Return clsRepart.devolverRepartidoresPorNombre
    End Function

    Public Sub GuardarRepartidor(ByVal Nombre As String, ByVal activo As Boolean)
        clsRepart._Nombre = Nombre
        clsRepart._Activo = activo
        If clsRepart._RepartidorId = 0 Then
            clsRepart.Insertar()
        Else
            clsRepart.Modificar()
        End If
    End Sub
    Public Sub EliminarRepartidor()
        clsRepart.Eliminar()

    End Sub

End Class
