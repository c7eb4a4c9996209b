''' <summary>
''' Reads and edits warehouses through one clsAlmacenes instance. SetAlmacenID sets its id and loads
''' it at once; after that, getnombre, getIP, DevolverMiData2, devolverSQLs and the delete calls act
''' on that warehouse. devolverSQLs builds a connection string from its IP, an optional "\instance",
''' and its user and password, using this program's own configured catalog name. The list queries
''' filter on ResponsableID: −1 lifts the filter (0 or less in DevolverSoloMisAlmacenesInternos),
''' and a warehouse with no one in charge appears in the broader lists. AlmacenEnUso shows a message
''' and returns True when clsAlmacenes.EnUso is true, so callers check it before EliminarAlmacen.
''' </summary>
Public Class ctlAlmacenes
    Private ReadOnly clsAlm As New clsAlmacenes

    Public Sub SetAlmacenID(ByVal ID As Integer)
        clsAlm._AlmacenID = ID
        clsAlm.llenarclase()
    End Sub
    Public Function LlenarClase1() As clsAlmacenes
        clsAlm.llenarclase()
        Return clsAlm
    End Function
    Public Function getnombre() As String
        Return clsAlm._Nombre
    End Function
    Public Function getIP() As String
        Return clsAlm._IP
    End Function

    Public Function devolverAlmacenes(ByVal search As String, ByVal field As String) As DataTable
        If search.Length = 0 Then Return clsAlm.Devolver()
        Return clsAlm.Devolver(field & " " & search)
    End Function
    ' meseroID -1: every internal warehouse; else the ones in that person's charge and those in nobody's.
    Public Function DevolverTodosAlmacenesInternos(Optional ByVal meseroID As Integer = -1, Optional ByVal sqlr As BD_SQL = Nothing) As DataTable
        Dim db As BD_SQL = If(sqlr, New BD_SQL)
        Return db.ConsultaVer("select AlmacenID, Nombre from Almacenes where Interno = 1 and (@m = -1 or coalesce(ResponsableID, 0) in (0, @m)) order by Nombre", New Dictionary(Of String, Object) From {{"m", meseroID}})
    End Function
    ' meseroID 0: every internal warehouse; else only the ones in that person's charge.
    Public Function DevolverSoloMisAlmacenesInternos(ByVal meseroID As Integer) As DataTable
        Return BD.ConsultaVer("select AlmacenID, Nombre from Almacenes where Interno = 1 and (@m <= 0 or ResponsableID = @m) order by Nombre", New Dictionary(Of String, Object) From {{"m", meseroID}})
    End Function
    Public Function devolverTodosAlmacenes(ByVal meseroID As Integer) As DataTable
        Return BD.ConsultaVer("select AlmacenID, Nombre from Almacenes where @m = -1 or Interno = 0 or coalesce(ResponsableID, 0) in (0, @m) order by Nombre", New Dictionary(Of String, Object) From {{"m", meseroID}})
    End Function
    ' Other branches: external warehouses that carry a server address.
    Public Function DevolverTodosAlmacenesExternosConConexion() As DataTable
        Return BD.ConsultaVer("select AlmacenID, Nombre from Almacenes where Interno = 0 and (coalesce(IP, '') <> '' or coalesce(Instancia, '') <> '') order by Nombre")
    End Function

    Public Function DevolverMiData2() As DataTable
        Return clsAlm.Devolver("AlmacenID = " & clsAlm._AlmacenID)
    End Function
    Public Function DevolverDescripcion(ByVal almacenID As Integer) As String
        Return Dato(almacenID, "Descripcion")
    End Function
    Public Function TieneIP(ByVal almacenID As Integer) As Boolean
        Return Dato(almacenID, "IP").Trim.Length > 0
    End Function
    Public Function TieneInstancia(ByVal almacenID As Integer) As Boolean
        Return Dato(almacenID, "Instancia").Trim.Length > 0
    End Function
    Private Function Dato(almacenID As Integer, campo As String) As String
        Dim tbl As DataTable = clsAlm.Devolver("AlmacenID = " & almacenID)
        If tbl.Rows.Count = 0 OrElse IsDBNull(tbl.Rows(0)(campo)) Then Return ""
        Return tbl.Rows(0)(campo).ToString
    End Function

    Public Function getIDporNombreAlmacen(ByVal nombre As String, ByVal sqlr As BD_SQL) As Integer
        Dim tbl As DataTable = If(sqlr, New BD_SQL).ConsultaVer("select AlmacenID from Almacenes where Nombre = @n", New Dictionary(Of String, Object) From {{"n", nombre}})
        If tbl.Rows.Count = 0 Then Return 0
        Return tbl.Rows(0)(0)
    End Function

    ' The connection to the branch server the warehouse stands for (same database name as here).
    Public Function devolverSQLs() As String
        Dim servidor As String = clsAlm._IP & If(clsAlm._Instancia.Length > 0, "\" & clsAlm._Instancia, "")
        Return "Data Source=" & servidor & ";Initial Catalog=" & ConfigRennelor.configuration.db_file & ";User ID=" & clsAlm._Usuario & ";Password=" & clsAlm._Pass
    End Function

    Public Function AlmacenEnUso() As Boolean
        If clsAlm.EnUso() Then
            MsgBox("No se puede eliminar el almacen, tiene movimientos")
            Return True
        End If
        Return False
    End Function
    Public Sub EliminarAlmacen()
        clsAlm.Eliminar()
    End Sub
End Class
