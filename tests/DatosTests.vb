' Exercises the insert, select and delete helpers of ControlConsumoLib.BD with SQL written in the
' SQL Server dialect. Insertar checks one row affected and a positive new ID, showing the error
' text otherwise, and the setups of three tests go through it. Names carry a GUID suffix from
' Unico, and salon IDs are random, so rows left by other runs fall outside each test's filters.
Imports ControlConsumoLib

' The data layer (ControlConsumoLib.BD) on the PostgreSQL stand-in for SQL Server.
Public Class DatosTests
    Private Shared Function Unico(prefijo As String) As String
        ' No space is added: callers end the prefix with one, e.g. "Zona " then ten hex digits.
        Return prefijo & Guid.NewGuid.ToString("N").Substring(0, 10)
    End Function

    Private Shared Function Insertar(valores As String, tabla As String) As Integer
        Dim id As Integer, err As String = ""
        ' The return value is the affected-row count; err is shown if no ID comes back.
        Assert.Equal(1, BD.ConsultaInsertar3(valores, tabla, id, err))
        Assert.True(id > 0, err)
        Return id
    End Function

    <Fact>
    Public Sub ConsultaInsertar3DevuelveElNuevoId()
        Dim nombre As String = Unico("Repartidor ")
        Dim id As Integer = Insertar("'" & nombre & "', 1", "Repartidores(Nombre, Activo)")
        Assert.Equal(nombre, BD.ConsultaVer("Nombre", "Repartidores", "RepartidorId = " & id).Rows(0)("Nombre"))
        ' The same values insert again with a larger ID, so the test expects Nombre to take
        ' duplicates and IDs to grow.
        Assert.True(Insertar("'" & nombre & "', 1", "Repartidores(Nombre, Activo)") > id)
    End Sub

    <Fact>
    Public Sub ConsultaVerFiltraYOrdena()
        Dim zona As String = Unico("Zona ")
        ' B, A, C active and D inactive: the filter keeps three and "Nombre desc" gives C, B, A.
        For Each letra As String In {"B", "A", "C"}
            BD.ConsultaInsertar("'" & zona & letra & "', 1", "Zonas(Nombre, Activo)")
        Next
        BD.ConsultaInsertar("'" & zona & "D', 0", "Zonas(Nombre, Activo)")
        Dim dt As DataTable = BD.ConsultaVer("Nombre", "Zonas", "Nombre like '" & zona & "%' and Activo = 1", "Nombre desc")
        Assert.Equal({zona & "C", zona & "B", zona & "A"}, dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Nombre"))).ToArray)
        ' SELECT * gives the columns as the schema spells them (grids look them up by that name).
        Assert.Equal({"ZonaID", "Activo", "Nombre", "RepartidorID"}, BD.ConsultaVer("*", "Zonas", "1=0").Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray)
    End Sub

    <Fact>
    Public Sub ZonaConClientesNoSeElimina()
        Dim zona As Integer = Insertar("'" & Unico("Zona ") & "', 1", "Zonas(Nombre, Activo)")
        Dim cliente As Integer = Insertar("'Ana', " & zona, "Clientes_NT(Nombre, ZonaID)")
        ' While a client points at the zone, the delete removes 0 rows rather than throwing; after
        ' the client goes, it removes 1, and the count confirms it.
        Assert.Equal(0, BD.ConsultaEliminar("Zonas", "ZonaId = " & zona))
        BD.ConsultaEliminar("Clientes_NT", "ID = " & cliente)
        Assert.Equal(1, BD.ConsultaEliminar("Zonas", "ZonaId = " & zona))
        Assert.Equal(0, CInt(BD.ConsultaVer("count(*)", "Zonas", "ZonaId = " & zona).Rows(0)(0)))
    End Sub

    ' The floor plan of a salon: ctlSimbolos.devolver's SQL Server query (ctlSimbolos.vb:46), as written
    ' there, with codigoMesas = "Mesas.Codigo" and armarBolean(0)/(1) as 0/1. It has TOP in a sub-query,
    ' text + text, IIF and CASE ... IS NULL.
    <Fact>
    Public Sub PlanoDelSalonMuestraMesaOcupadaConClienteYPrimerMesero()
        ' Next gives a number up to Integer.MaxValue - 1, so this test's symbols are almost surely
        ' alone under that salon.
        Dim salonId As Integer = New Random().Next(100000, Integer.MaxValue)
        Dim apellido As String = Unico("Apellido")
        Dim simboloLibre As Integer = Insertar(salonId & ", 10, 10, 50, 50, 0, 'mesa', 'libre'", "Simbolo(salonId, posicionX, posicionY, tamanoX, tamanoY, rotacion, tipo, descripcion)")
        ' Two symbols, only the second one with a table, so the right join must return both.
        Dim simbolo As Integer = Insertar(salonId & ", 80, 10, 50, 50, 0, 'mesa', 'mesa 1'", "Simbolo(salonId, posicionX, posicionY, tamanoX, tamanoY, rotacion, tipo, descripcion)")
        Dim mesa As Integer = Insertar("'Mesa 1', '1', " & simbolo & ", " & salonId, "Mesas(Nombre, Codigo, SimboloId, SalonID)")
        Dim cliente As Integer = Insertar("'Ana', '" & apellido & "'", "Clientes(Nombre, Apellidos)")
        ' getdate() is SQL Server's current-time function, used here in the insert itself.
        Dim visita As Integer = Insertar(mesa & ", getdate(), 1, " & cliente, "Visitas(MesaID, Fecha, EnMesa, ClienteID)")
        Dim primero As Integer = Insertar("'Luis'", "Meseros(Nombre)")
        Dim segundo As Integer = Insertar("'Rosa'", "Meseros(Nombre)")
        ' Luis's line is saved first so its DetalleCuenta.ID is lower; "top 1 ... order by
        ' DetalleCuenta.ID" must pick him.
        Insertar(visita & ", " & primero, "DetalleCuenta(VisitaID, MeseroID)")
        Insertar(visita & ", " & segundo, "DetalleCuenta(VisitaID, MeseroID)")

        Dim codigoMesas As String = "Mesas.Codigo"
        ' tab2 takes each table's latest EnMesa = 1 visit date and its highest ClienteID; joining
        ' back to Visitas on that date gives tab1, the current visit; the RIGHT JOIN from Simbolo
        ' keeps symbols without a table, whose Ocupada falls to 0 through CASE and Mesero to ''
        ' through IIF.
        Dim dt As DataTable = ControlConsumoLib.BD.ConsultaVer("S.SimboloId, S.posicionX, S.posicionY, S.tamanoX, S.tamanoY, S.rotacion, S.tipo, S.temp_vb, S.descripcion, Mesas.ID as mesaId, " &
                                                    "" & codigoMesas & " as Codigo, Mesas.Nombre, Mesas.Descripcion as MesaDesc, " &
                                                    " case when tab1.EnMesa Is Null then " & "0" &
                                                    " else tab1.EnMesa end AS Ocupada, tab1.visitaID,ImprimioCuenta, " &
                                                    " Clientes.Nombre + ' '+ Clientes.Apellidos as Cliente ," &
                                                    " iif( tab1.visitaID>0, (select top 1 meseros.Nombre " &
                                                    " from DetalleCuenta inner join Meseros on Meseros.MeseroID = DetalleCuenta.MeseroID" &
                                                    " where DetalleCuenta.VisitaID=tab1.visitaID" &
                                                    " order by DetalleCuenta.ID  ) ,'') as Mesero ",
                                                        "((Mesas LEFT JOIN (select Visitas.ID as visitaID,Visitas.MesaID,  EnMesa,ImprimioCuenta,ClienteID1 from ((select Visitas.MesaID, max(Visitas.Fecha) as Fecha1, " &
                                                "max(ClienteID) as ClienteID1 from Visitas  inner join Mesas as mes1 on (mes1.ID=Visitas.MesaID and  Visitas.EnMesa=" & "1" & ") group by Visitas.MesaID) as tab2 " &
                                                "inner join Visitas on tab2.MesaID= Visitas.MesaID and tab2.Fecha1=Visitas.Fecha)  )  AS tab1 ON Mesas.Id = tab1.MesaID) left join Clientes " &
                                                "on tab1.ClienteID1=Clientes.ID ) RIGHT OUTER JOIN Simbolo as S ON S.SimboloId = Mesas.SimboloId",
                                              "S.salonId=" & salonId)

        Assert.Equal(2, dt.Rows.Count)
        Dim ocupada As DataRow = dt.Select("SimboloId = " & simbolo)(0)
        ' The occupied table shows EnMesa 1, name + ' ' + surname, and the first waiter.
        Assert.Equal(1, CInt(ocupada("Ocupada")))
        Assert.Equal("Ana " & apellido, ocupada("Cliente"))
        Assert.Equal("Luis", ocupada("Mesero"))
        Dim libre As DataRow = dt.Select("SimboloId = " & simboloLibre)(0)
        ' The free symbol has no visit, so CASE gives 0 and IIF gives an empty name.
        Assert.Equal(0, CInt(libre("Ocupada")))
        Assert.Equal("", libre("Mesero"))
    End Sub
End Class
