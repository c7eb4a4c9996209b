''' <summary>
''' Manages restaurant tables: one table is loaded into private fields, and table lists are built
''' with the visit open at each. SetID with loadMesaPorID, or SetCodigo with ToreturnMesasPorCodigo,
''' fills the fields through Cargar. Save, Delete, setDescripcion and cambiarMesero then write to
''' the row of that ID, so the ID must be set first; an ID of 0 makes Save insert. The list queries
''' share MesasVisitas and Filtro, and several of them exclude the bar (table 1).
''' </summary>
Public Class ctlMesas
    ''' <summary>Fixed tables: 0 = no table (takeaway), 1 = the bar.</summary>
    Public Enum Mesas
        SinMesas = 0
        Barra = 1
    End Enum

    ''' <summary>
    ''' 0 means the table has not been saved yet.
    ''' </summary>
    Private ID As Integer
    Private Codigo As String = ""
    Private Nombre As String = ""
    Private Descripcion As String = ""
    Private ResponsableID As Integer
    Private SimboloID As Integer

    Public Sub SetID(mesaID As Integer)
        ID = mesaID
    End Sub
    Public Function GetID() As Integer
        Return ID
    End Function
    Public Sub SetCodigo(cod As String)
        Codigo = cod
    End Sub
    Public Function getCodigo() As String
        Return Codigo
    End Function
    Public Function GetNombre() As String
        Return Nombre
    End Function
    Public Function GetDescripcion() As String
        Return Descripcion
    End Function
    Public Function GetResponsable() As Integer
        Return ResponsableID
    End Function
    Public Function getSimboloID() As Integer
        Return SimboloID
    End Function
    Public Function GetResponsableNombre() As String
        ' Returns "" when the responsible ID matches no waiter, e.g. 0.
        Dim dt As DataTable = BD.ConsultaVer("SELECT Nombre FROM Meseros WHERE MeseroID=@id", Parametros("@id", ResponsableID))
        Return If(dt.Rows.Count = 0, "", VariableGeneral.NZ(dt.Rows(0)(0), "").ToString)
    End Function

    Private Function Cargar(dt As DataTable) As Boolean
        ' When no row is found, the fields keep their previous values.
        If dt.Rows.Count = 0 Then Return False
        Dim r As DataRow = dt.Rows(0)
        ID = r("ID")
        ' ToString is used because Codigo may not be a text column; proximoCodigo casts it to
        ' text.
        Codigo = VariableGeneral.NZ(r("Codigo"), "").ToString
        Nombre = VariableGeneral.NZ(r("Nombre"), "")
        Descripcion = VariableGeneral.NZ(r("Descripcion"), "")
        ResponsableID = VariableGeneral.NZ(r("ResponsableID"), 0)
        SimboloID = VariableGeneral.NZ(r("SimboloId"), 0)
        Return True
    End Function
    Public Function loadMesaPorID() As Boolean
        Return Cargar(BD.ConsultaVer("SELECT * FROM Mesas WHERE ID=@id", Parametros("@id", ID)))
    End Function
    ''' <summary>Loads the table with the code set by SetCodigo; False when there is none.</summary>
    Public Function ToreturnMesasPorCodigo() As Boolean
        ' A null Activo counts as active. Inactive tables are not found.
        Return Cargar(BD.ConsultaVer("SELECT * FROM Mesas WHERE Codigo=@c AND COALESCE(Activo,1)=1", Parametros("@c", Codigo)))
    End Function
    Public Sub DevolverCodigoMesa(mesaID As Integer, ByRef codigoMesa As String)
        Dim dt As DataTable = BD.ConsultaVer("SELECT Codigo FROM Mesas WHERE ID=@id", Parametros("@id", mesaID))
        codigoMesa = If(dt.Rows.Count = 0, "", VariableGeneral.NZ(dt.Rows(0)(0), "").ToString)
    End Sub
    ''' <summary>True when the table has a visit still open.</summary>
    Public Function MesaOcupada() As Boolean
        ' EnMesa = 1 marks a visit still open at the table.
        Return BD.ConsultaVer("SELECT ID FROM Visitas WHERE MesaID=@id AND EnMesa=1", Parametros("@id", ID)).Rows.Count > 0
    End Function
    Public Function proximoCodigo() As Integer
        ' Only codes of 1 to 9 digits count, which keeps them within Integer range. Codes "3",
        ' "12" and "B2" give 12 + 1 = 13. With no numeric code the result is 1.
        Return CInt(VariableGeneral.NZ(BD.ConsultaVer("SELECT MAX(CAST(CAST(Codigo AS TEXT) AS INTEGER)) FROM Mesas WHERE CAST(Codigo AS TEXT) ~ '^[0-9]{1,9}$'").Rows(0)(0), 0)) + 1
    End Function
    Public Sub Save(cod As String, nom As String, desc As String, responsable As Object, salonID As Object, simbolo As Integer, activo As Boolean)
        ' One parameter set serves both the insert and the update. A null responsible or room
        ' becomes 0, and activo is stored as 1 or 0.
        Dim p = Parametros("@c", cod, "@n", nom, "@d", desc, "@r", VariableGeneral.NZ(responsable, 0), "@s", VariableGeneral.NZ(salonID, 0), "@si", simbolo, "@a", If(activo, 1, 0), "@id", ID)
        If ID = 0 Then
            BD.ConsultaInsertar3("@c,@n,@d,@r,@s,@si,@a", "Mesas(Codigo,Nombre,Descripcion,ResponsableID,SalonID,SimboloId,Activo)", ID, "", p)
        Else
            BD.ConsultWithOutAlerts("UPDATE Mesas SET Codigo=@c,Nombre=@n,Descripcion=@d,ResponsableID=@r,SalonID=@s,SimboloId=@si,Activo=@a WHERE ID=@id", p)
        End If
    End Sub
    Public Sub Delete()
        ' A result of 0 is read as the table being in use, and the user is told.
        If BD.ConsultaEliminar("Mesas", "ID=" & ID) = 0 Then MsgBox("no se puede eliminar la Mesa, se encuentra en uso")
    End Sub
    Public Sub setDescripcion(desc As String)
        Descripcion = desc
        ' The field and the row are changed together, so the loaded object stays in step with the
        ' database.
        BD.ConsultWithOutAlerts("UPDATE Mesas SET Descripcion=@d WHERE ID=@id", Parametros("@d", desc, "@id", ID))
    End Sub
    Public Sub cambiarMesero(meseroID As Integer)
        ResponsableID = meseroID
        BD.ConsultWithOutAlerts("UPDATE Mesas SET ResponsableID=@r WHERE ID=@id", Parametros("@r", meseroID, "@id", ID))
    End Sub

    ''' <summary>
    ''' The subquery takes the highest open visit ID per table, so a table with several open visits
    ''' still gives one row. Missing names are trimmed away. The text ends inside a WHERE, so
    ''' callers add " AND …" clauses.
    ''' </summary>
    Private Const MesasVisitas As String = "SELECT Mesas.ID AS id, Mesas.Codigo, Mesas.Nombre, Mesas.Descripcion, CASE WHEN v.ID IS NULL THEN 0 ELSE 1 END AS Ocupada, v.ID AS VisitaID," &
        " TRIM(COALESCE(Clientes.Nombre,'') || ' ' || COALESCE(Clientes.Apellidos,'')) AS Cliente, Meseros.Nombre AS Responsable" &
        " FROM ((Mesas LEFT JOIN Visitas v ON v.ID=(SELECT MAX(Visitas.ID) FROM Visitas WHERE Visitas.MesaID=Mesas.ID AND Visitas.EnMesa=1))" &
        " LEFT JOIN Clientes ON Clientes.ID=v.ClienteID) LEFT JOIN Meseros ON Meseros.MeseroID=Mesas.ResponsableID WHERE COALESCE(Mesas.Activo,1)=1"
    ''' <summary>
    ''' Tables of a room (0 = all) with their open visit. soloMesas False leaves out the free tables;
    ''' pedidoEnEspera keeps only tables with lines not yet served.
    ''' </summary>
    Public Function ToReturnMesasYvisitasActivas(soloMesas As Boolean, pedidoEnEspera As Boolean, salonID As Integer) As DataTable
        ' The waiter parameter is fixed at 0, so no waiter filter applies.
        Return BD.ConsultaVer(MesasVisitas & Filtro(soloMesas, pedidoEnEspera, 0, salonID) & " ORDER BY Mesas.ID", Parametros("@s", salonID, "@m", 0))
    End Function
    ''' <summary>As ToReturnMesasYvisitasActivas without the bar; meseroID > 0 keeps the tables of that waiter.</summary>
    Public Function ToReturnMesasYvisitasActivasSinBarra(soloMesas As Boolean, pedidoEnEspera As Boolean, meseroID As Integer, salonID As Integer) As DataTable
        Return BD.ConsultaVer(MesasVisitas & " AND Mesas.ID<>" & CInt(Mesas.Barra) & Filtro(soloMesas, pedidoEnEspera, meseroID, salonID) & " ORDER BY Mesas.ID", Parametros("@s", salonID, "@m", meseroID))
    End Function
    Private Function Filtro(soloMesas As Boolean, pedidoEnEspera As Boolean, meseroID As Integer, salonID As Integer) As String
        ' For example, salon 2, soloMesas False and pedidoEnEspera True give " AND
        ' Mesas.SalonID=@s AND v.ID IS NOT NULL AND EXISTS(…)". A pending line has a null
        ' Terminado and is not deleted.
        Return If(salonID > 0, " AND Mesas.SalonID=@s", "") & If(meseroID > 0, " AND Mesas.ResponsableID=@m", "") & If(soloMesas, "", " AND v.ID IS NOT NULL") &
            If(pedidoEnEspera, " AND EXISTS (SELECT 1 FROM DetalleCuenta WHERE DetalleCuenta.VisitaID=v.ID AND DetalleCuenta.Terminado IS NULL AND COALESCE(DetalleCuenta.Borrada,0)=0)", "")
    End Function
    Public Function ToReturnMesasOcupada() As DataTable
        Return BD.ConsultaVer("SELECT Mesas.ID, Mesas.Codigo, Mesas.Nombre AS Mesa FROM Mesas WHERE EXISTS (SELECT 1 FROM Visitas WHERE Visitas.MesaID=Mesas.ID AND Visitas.EnMesa=1) AND Mesas.ID<>" & CInt(Mesas.Barra) & " ORDER BY Mesas.Nombre")
    End Function
    ''' <summary>Tables a visit can move to (a waiter's only when meseroID > 0).</summary>
    Public Function ToReturnSoloMesasParaCambiar(Optional meseroID As Integer = 0) As DataTable
        ' Free and occupied tables both appear, told apart by Ocupada.
        Return BD.ConsultaVer(MesasVisitas & " AND Mesas.ID<>" & CInt(Mesas.Barra) & If(meseroID > 0, " AND Mesas.ResponsableID=@m", "") & " ORDER BY Mesas.ID", Parametros("@m", meseroID))
    End Function
    Public Function ToReturnTodasMesas() As DataTable
        Return BD.ConsultaVer("ID,Nombre", "Mesas", "", "Nombre")
    End Function
    ''' <summary>Fills the table given (the tables list window) with every table.</summary>
    Public Sub ToReturnSoloMesas(tabla As DataTable)
        ' Clear then Merge refills the caller's own DataTable, so whatever is bound to it keeps
        ' working. Columns the caller's schema lacks are dropped.
        tabla.Clear()
        tabla.Merge(BD.ConsultaVer("SELECT Mesas.ID, Mesas.Codigo, Mesas.Nombre, Mesas.Descripcion, Meseros.Nombre AS Responsable, Salones.Nombre AS Salon, Mesas.Activo FROM (Mesas LEFT JOIN Meseros ON Meseros.MeseroID=Mesas.ResponsableID) LEFT JOIN Salones ON Salones.SalonID=Mesas.SalonID ORDER BY Mesas.ID"), False, MissingSchemaAction.Ignore)
    End Sub
End Class
