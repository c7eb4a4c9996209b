''' <summary>Extra "tables": named places for orders that have no table (waiting customers, takeaway numbers).</summary>
Public Class ctlMesaAdicionales
    ''' <summary>
    ''' One instance holds the current extra table. Set its ID before loading.
    ''' </summary>
    Private ReadOnly clsMesaA As New clsMesaAdicionales

    Public Sub SetMesaAdicionalID(id As Integer)
        clsMesaA._MesaAdicionalID = id
    End Sub
    Public Function GetMesaAdicionalID() As Integer
        Return clsMesaA._MesaAdicionalID
    End Function
    Public Function GetNombre() As String
        Return clsMesaA._Nombre
    End Function
    Public Function GetDescripcion() As String
        Return clsMesaA._Descripcion
    End Function
    Public Function LlenarClase() As clsMesaAdicionales
        clsMesaA.llenarclase()
        Return clsMesaA
    End Function
    ''' <summary>
    ''' Performs the same load as LlenarClase without returning the instance. Read the results
    ''' through GetNombre and GetDescripcion.
    ''' </summary>
    Public Sub ToreturnMesasAdicionalesPorID()
        clsMesaA.llenarclase()
    End Sub
    Public Sub GuardarMesaAdicionales(nombre As String, descripcion As String)
        clsMesaA._Nombre = nombre
        clsMesaA._Descripcion = descripcion
        clsMesaA.Insertar()
    End Sub
End Class
