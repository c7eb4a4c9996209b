' Maps one row of the Repartidores table to private fields and builds the SQL to read, list,
' insert, update and delete it through BD. Callers must set _RepartidorId first, because
' llenarclase, Modificar and Eliminar all filter on that field. The controller treats a zero id as
' a new record. Nombre is written into SQL with its single quotes doubled.
Imports ControlConsumoLib

Public Class clsRepartidores
    Private RepartidorId As Integer
    Private Nombre As String = ""
    Private Activo As Boolean = True

    Public Property _RepartidorId() As Integer
        Get
            _RepartidorId = RepartidorId
        End Get
        Set(ByVal Value As Integer)
            RepartidorId = Value
        End Set
    End Property
    Public Property _Nombre() As String
        Get
            _Nombre = Nombre
        End Get
        Set(ByVal Value As String)
            Nombre = Value
        End Set
    End Property
    Public Property _Activo() As Boolean
        Get
            _Activo = Activo
        End Get
        Set(ByVal Value As Boolean)
            Activo = Value
        End Set
    End Property


    Public Sub llenarclase()
        Dim dt As DataTable
        ' Loads the row for the current RepartidorId. When no row matches, the fields keep their
        ' previous values, so a fresh instance with id 0 stays at the defaults "" and True.
        dt = BD.ConsultaVer("*", "Repartidores", " RepartidorId=" + RepartidorId.ToString)
        If dt.Rows.Count > 0 Then
            RepartidorId = If(IsDBNull(dt.Rows(0)("RepartidorId")), 0, dt.Rows(0)("RepartidorId"))
            Nombre = If(IsDBNull(dt.Rows(0)("Nombre")), "", dt.Rows(0)("Nombre"))
            Activo = If(IsDBNull(dt.Rows(0)("Activo")), "", dt.Rows(0)("Activo"))
        End If

    End Sub
    Public Function devolverRepartidoresPorNombre() As DataTable
        Return BD.ConsultaVer("RepartidorId,Nombre", "Repartidores", "", "Nombre")
    End Function

    Public Function devolverRepartidoresActivosPorNombre() As DataTable
        Return BD.ConsultaVer("RepartidorId,Nombre", "Repartidores", "Activo = " + VariableGeneral.armarBolean(1), "Nombre")
    End Function

    Public Function Devolver() As DataTable
        Return BD.ConsultaVer("Repartidores.RepartidorId,Repartidores.Nombre, Repartidores.activo", "Repartidores")
    End Function

    Public Function Devolver(ByVal search As String, ByVal field As String) As DataTable
        ' Wraps the projection in a derived table aliased tab1 so the filter runs against those
        ' columns. The filter is field, then one space, then search. For example, field "Nombre
        ' like" with search "'%A%'" gives Nombre like '%A%'. When field contains "as date", search
        ' is formatted by ArmarFecha first.
        Return BD.ConsultaVer("* from (select Repartidores.RepartidorId,Repartidores.Nombre, Repartidores.activo", "Repartidores) as tab1", field + " " + If(field.Contains("as date"), VariableGeneral.ArmarFecha(search), search) + "")
    End Function

    Public Function Modificar() As Integer
        Try
            ' Doubling quotes keeps a name with an apostrophe valid inside the SQL literal. The
            ' method returns 1 when the update call completes and 0 on any exception. Whether a
            ' row actually matched is not checked.
            BD.ConsultaModificar("Repartidores", "Nombre='" + Replace(Nombre, "'", "''") + "',Activo=" + VariableGeneral.armarBolean(Activo) + "", "RepartidorId=" + RepartidorId.ToString)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function Insertar() As Integer
        Try
            Dim Valores As String = "'" + Replace(Nombre, "'", "''") + "'," + VariableGeneral.armarBolean(Activo)
            If Valores Is Nothing Then
                Valores = ""
            End If
            ' Returns whatever value RepartidorId holds after ConsultaInsertar3, or 0 if any
            ' exception occurs.
            BD.ConsultaInsertar3(Valores, "Repartidores(Nombre, Activo)", RepartidorId, "")
            Return RepartidorId
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function Eliminar() As Integer
        Try
            ' A zero result from ConsultaEliminar is reported as the record being in use and
            ' returns 0. Any other result returns 1.
            Dim resultado As Integer = BD.ConsultaEliminar("Repartidores", "RepartidorId = " + RepartidorId.ToString)
            If resultado = 0 Then
                MsgBox("no se puede eliminar Salon, se encuentra en uso")
                Return 0
            End If
            Return 1
        Catch ex As Exception
            Return 0

        End Try
    End Function

End Class
