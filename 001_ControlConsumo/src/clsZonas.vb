' Holds one row of the Zonas table and moves it to and from the database through the BD helper.
' llenarclase, Modificar and Eliminar all target the row matching the current ZonaId, so ZonaId
' must be set before calling them. Insertar adds a new row from Nombre, RepartidorID and Activo.
' The Devolver overloads and devolverZonasActivasPorNombre return tables for lists and combos and
' leave the fields untouched. Each write method catches exceptions and returns 0 to signal
' failure.
Imports ControlConsumoLib

Public Class clsZonas
    ''' <summary>
    ''' ZonaId 0, the Integer default, marks an object not yet stored; ctlZonas inserts rather than
    ''' updates in that case.
    ''' </summary>
    Private ZonaId As Integer
    Private Nombre As String
    Private RepartidorID As Integer
    Private Activo As Boolean
    Public Property _ZonaId() As Integer
        Get
            Return ZonaId
        End Get
        Set(ByVal Value As Integer)
            ZonaId = Value
        End Set
    End Property
    Public Property _Nombre() As String
        Get
            Return Nombre
        End Get
        Set(ByVal Value As String)
            Nombre = Value
        End Set
    End Property

    Public Property _RepartidorId() As Integer
        Get
            _RepartidorId = RepartidorID
        End Get
        Set(ByVal Value As Integer)
            RepartidorID = Value
        End Set
    End Property
    Public Property _Activo() As Boolean
        Get
            Return Activo
        End Get
        Set(ByVal Value As Boolean)
            Activo = Value
        End Set
    End Property
    ''' <summary>
    ''' A new zone starts active, with an empty name and no repartidor, while ZonaId stays 0.
    ''' </summary>
    Public Sub New()
        Nombre = ""
        RepartidorID = 0
        Activo = True
    End Sub
    Public Sub llenarclase()
        Dim tbl As DataTable
        tbl = BD.ConsultaVer("*", "Zonas", " ZonaId=" & ZonaId.ToString)
        If tbl.Rows.Count > 0 Then
            ' IIf evaluates both branches and returns Object, so the column value is converted
            ' implicitly to the field type. A null column becomes 0, "" or False. When no row
            ' matches, the fields keep their previous values.
            ZonaId = IIf(IsDBNull(tbl.Rows(0).Item("ZonaId")), 0, tbl.Rows(0).Item("ZonaId"))
            Nombre = IIf(IsDBNull(tbl.Rows(0).Item("Nombre")), "", tbl.Rows(0).Item("Nombre"))
            RepartidorID = IIf(IsDBNull(tbl.Rows(0).Item("RepartidorID")), 0, tbl.Rows(0).Item("RepartidorID"))
            Activo = IIf(IsDBNull(tbl.Rows(0).Item("Activo")), False, tbl.Rows(0).Item("Activo"))
        Else
            'no carga clase
        End If
    End Sub
    Public Function devolverZonasActivasPorNombre() As DataTable
        Dim tbl As DataTable
        ' Only active zones are returned, sorted by Nombre and limited to the id and name, as a
        ' source for selection lists.
        tbl = BD.ConsultaVer("ZonaId,Nombre", "Zonas", "Activo = " & VariableGeneral.armarBolean(1), "Nombre")
        Return tbl
    End Function
    Public Function Devolver() As DataTable
        Dim tbl As DataTable
        ' The left join keeps zones that have no matching repartidor; for those rows the
        ' Repartidor column is null.
        tbl = BD.ConsultaVer("Zonas.ZonaId,Zonas.Nombre,Zonas.RepartidorId,Repartidores.Nombre as Repartidor ,Zonas.Activo", "Zonas left join Repartidores on zonas.RepartidorID=Repartidores.RepartidorID")
        Return tbl
    End Function
    Public Function Devolver(ByVal search As String, ByVal field As String) As DataTable
        Dim tbl As DataTable
        ' field supplies the column and comparison, and search supplies the operand. When field
        ' contains "as date", search is parsed with CDate and formatted by ArmarFecha. For
        ' example, field "Nombre =" with search "'Norte'" filters on Nombre = 'Norte'.
        tbl = BD.ConsultaVer("* from (select Zonas.ZonaId,Zonas.Nombre,Zonas.RepartidorId,Zonas.Activo", "Zonas) as tab1", field & " " & If(field.Contains("as date") = True, VariableGeneral.ArmarFecha(CDate(search)), search) & "")
        Return tbl
    End Function
    Public Function Modificar() As Integer
        Try
            ' Single quotes in Nombre are doubled so that the SQL literal stays intact; for
            ' example, a'b is sent as a''b.
            BD.ConsultaModificar("Zonas", "Nombre='" + Replace(Nombre, "'", "''") + "',RepartidorID=" & RepartidorID & ",Activo=" & VariableGeneral.armarBolean(Activo) & "", "ZonaId=" & ZonaId.ToString)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function Insertar() As Integer
        Try
            Dim str, tabla, where As String
            str = "'" + Replace(Nombre, "'", "''") + "'," & RepartidorID & "," & VariableGeneral.armarBolean(Activo) & ""
            tabla = "Zonas(Nombre,RepartidorId,Activo)"
            where = ""
            BD.ConsultaInsertar3(str, tabla, ZonaId, where)
            ' Returns whatever ZonaId holds after ConsultaInsertar3, which receives it as an
            ' argument.
            Return ZonaId
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function Eliminar() As Integer
        Try
            If BD.ConsultaEliminar("Zonas", "ZonaId = " & ZonaId.ToString) = 0 Then
                MsgBox("no se puede eliminar Salon, se encuentra en uso")
                Return 0
            End If
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

End Class
