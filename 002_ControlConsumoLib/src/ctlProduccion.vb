''' <summary>
''' Thin front over clsProduccion: the id set with SetProduccionID drives LlenarClase and
''' EliminarProduccion, and GuardarProduccion copies date, note and warehouse into the object before
''' its Guardar. devolverProduccion lists records newest first; the left join keeps those without a
''' warehouse, and a non-empty search is appended raw after WHERE with its own operator.
''' </summary>
Public Class ctlProduccion
    Private ReadOnly clsPro As New clsProduccion

    Public Function GetProduccionID() As Integer
        Return clsPro._ProduccionID
    End Function
    Public Sub SetProduccionID(ByVal ID As Integer)
        clsPro._ProduccionID = ID
    End Sub
    Public Function LlenarClase() As clsProduccion
        clsPro.llenarclase()
        Return clsPro
    End Function
    Public Sub GuardarProduccion(ByVal Fecha As Date, ByVal Observacion As String, ByVal AlmacenID As Integer)
        clsPro._Fecha = Fecha
        clsPro._Observacion = Observacion
        clsPro._AlmacenId = AlmacenID
        clsPro.Guardar()
    End Sub
    Public Sub EliminarProduccion()
        clsPro.Eliminar()
    End Sub

    Private Const Lista As String = "select Produccion.ProduccionID, Produccion.Fecha, Almacenes.Nombre as Almacen, Produccion.AlmacenID, Produccion.Observacion from Produccion left join Almacenes on Almacenes.AlmacenID = Produccion.AlmacenID"
    Public Function devolverProduccion(ByVal search As String, ByVal field As String) As DataTable
        If search.Length = 0 Then Return BD.ConsultaVer(Lista & " order by Produccion.Fecha desc")
        Return BD.ConsultaVer("select * from (" & Lista & ") as tab1 where " & field & " " & search & " order by Fecha desc")
    End Function
End Class
