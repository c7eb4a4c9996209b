' Clients (Clientes): who they are, their invoice data, discounts, debts and the client lists.
Public Class ctlClientes
    ''' <summary>
    ''' The loaded client: Save, CIexiste, ActualizarNITcelularDireccion and the by-ID getters use
    ''' it, and getClienteNombreParaHuellaPorCodigo overwrites it with the client it finds.
    ''' </summary>
    Private ID As Integer

    Public Function GetID() As Integer
        Return ID
    End Function
    Public Sub SetID(valor As Object)
        ID = VariableGeneral.NZ(valor, 0)
    End Sub

    ''' <summary>
    ''' Looks up one client by ID and returns its first row, or Nothing when no client matches, so
    ''' callers with an unknown ID get empty strings from Texto.
    ''' </summary>
    Private Function Fila(id As Object) As DataRow
        Dim dt As DataTable = BD.ConsultaVer("SELECT * FROM Clientes WHERE ID=@p0", Prm(CInt(VariableGeneral.NZ(id, 0))))
        Return If(dt.Rows.Count > 0, dt.Rows(0), Nothing)
    End Function
    ''' <summary>
    ''' A missing row (Nothing) gives "" instead of an error, which is why the getters below can run
    ''' on unknown IDs.
    ''' </summary>
    Private Shared Function Texto(r As DataRow, campo As String) As String
        Return If(r Is Nothing, "", VariableGeneral.NZ(r(campo), "").ToString)
    End Function

    Public Sub Save(nombre As String, apellidos As String, celular As String, sexo As Boolean, ci As String, nacionalidad As String, comentarios As String, correo As String,
                    fechaNacimiento As Date, saldo As Object, descuentoID As Object, referidoPor As Object, facturaCredito As Boolean, activo As Boolean, direccion As String,
                    codigo As String, maxDeuda As Object, nombreFactura As String, tipoDocumentoID As Integer)
        ' The values are in the order of Columnas, so value i binds @pi; the loaded ID goes last
        ' as @p19, which only the UPDATE's WHERE uses.
        Dim valores = Prm(nombre, apellidos, celular, Bit(sexo), ci, nacionalidad, comentarios, correo, fechaNacimiento, Val(VariableGeneral.NZ(saldo, 0)), CInt(VariableGeneral.NZ(descuentoID, 0)),
                          CInt(VariableGeneral.NZ(referidoPor, 0)), Bit(facturaCredito), Bit(activo), direccion, codigo, Val(VariableGeneral.NZ(maxDeuda, 0)), nombreFactura, tipoDocumentoID, ID)
        Const Columnas As String = "Nombre,Apellidos,Celular,Sexo,CI,Nacionalidad,Comentarios,Correo,FechaNacimiento,Saldo,DescuentoID,ReferidoPor,FacturaCredito,Activo,Direccion,Codigo,MaxDeuda,NombreFactura,TipoDocumentoID"
        If ID = 0 Then
            ' Builds "@p0,@p1,…,@p18": 19 placeholders for the 19 columns, so adding a column
            ' means changing both this count and Columnas.
            BD.ConsultaInsertar3(String.Join(",", Enumerable.Range(0, 19).Select(Function(i) "@p" & i)), "Clientes(" & Columnas & ")", ID, "", valores)
        Else
            ' Pairs each column with its position, e.g.
            ' "Nombre=@p0,Apellidos=@p1,…,TipoDocumentoID=@p18", matching the order of the values.
            Dim sets = Columnas.Split(","c).Select(Function(c, i) c & "=@p" & i)
            BD.ConsultWithOutAlerts("UPDATE Clientes SET " & String.Join(",", sets) & " WHERE ID=@p19", valores)
        End If
    End Sub

    ''' <summary>
    ''' Returns empty strings when the loaded ID has no client.
    ''' </summary>
    Public Sub getClientInfoByID(ByRef nombre As String, ByRef apellidos As String)
        Dim r As DataRow = Fila(ID)
        nombre = Texto(r, "Nombre")
        apellidos = Texto(r, "Apellidos")
    End Sub
    Public Sub getClientCursoByIDComentarios(ByRef comentarios As String)
        comentarios = Texto(Fila(ID), "Comentarios")
    End Sub
    ' Discount of the client: its percentage, and the rises of price and quantity it allows.
    Public Sub DevolverDescuento(clienteID As Object, ByRef porcentaje As Double, ByRef subirPrecio As Double, ByRef subirCantidad As Double, ByRef aviso As String)
        ' Only a discount marked Activo=1 counts; MontoMinimo becomes the allowed price rise and
        ' MontoMaximo the allowed quantity rise.
        Dim dt As DataTable = BD.ConsultaVer("SELECT Descuentos.Porcentaje, Descuentos.MontoMinimo, Descuentos.MontoMaximo, Descuentos.Aviso FROM Clientes INNER JOIN Descuentos ON Descuentos.DescuentoID = Clientes.DescuentoID WHERE Clientes.ID=@p0 AND Descuentos.Activo=1",
                                             Prm(CInt(VariableGeneral.NZ(clienteID, 0))))
        ' Only the percentage is reset before the early exit, so with no active discount the other
        ' outputs keep whatever the caller passed in.
        porcentaje = 0
        If dt.Rows.Count = 0 Then Exit Sub
        porcentaje = VariableGeneral.NZ(dt.Rows(0)("Porcentaje"), 0)
        subirPrecio = VariableGeneral.NZ(dt.Rows(0)("MontoMinimo"), 0)
        subirCantidad = VariableGeneral.NZ(dt.Rows(0)("MontoMaximo"), 0)
        aviso = VariableGeneral.NZ(dt.Rows(0)("Aviso"), "")
    End Sub
    Public Function DevolverDescuento(clienteID As Object) As Double
        Dim porcentaje As Double
        ' The three literals take the unneeded outputs, so only the percentage comes back.
        DevolverDescuento(clienteID, porcentaje, 0, 0, "")
        Return porcentaje
    End Function
    Public Function DevolverFacturaCredito(clienteID As Object) As Boolean
        ' True only when the FacturaCredito field reads as "1"; an unknown client gives "" and so
        ' False.
        Return Texto(Fila(clienteID), "FacturaCredito") = "1"
    End Function
    Public Sub DevolverMaxDeuda(clienteID As Object, ByRef maxDeuda As Double)
        ' Val on the text gives 0 for an unknown client or an empty field.
        maxDeuda = Val(Texto(Fila(clienteID), "MaxDeuda"))
    End Sub
    Public Function ToReturnDeudaCliente(clienteID As Object) As Double
        Dim d As New ctlDetalleCuenta
        ' The debt is totalled by ctlDetalleCuenta, not here.
        Return d.ToReturnTotalDeudaCliente(CInt(VariableGeneral.NZ(clienteID, 0)))
    End Function

    ' Combos: ID and the name to choose by.
    Private Const Combo As String = "SELECT ID, Nombre + ' ' + COALESCE(Apellidos,'') AS NombreApellido FROM Clientes WHERE "
    Public Function DevolverCliente() As DataTable
        Return BD.ConsultaVer(Combo & "1=1 ORDER BY Nombre")
    End Function
    Public Function DevolverClienteActivos() As DataTable
        Return BD.ConsultaVer(Combo & "Activo=1 ORDER BY Nombre")
    End Function
    Public Function DevolverClienteActivoParaCajero() As DataTable
        ' Appends the ID so clients with the same name stay apart, e.g. IDs 12 and 30 show as "…
        ' (12)" and "… (30)".
        Return BD.ConsultaVer("SELECT ID, Nombre + ' ' + COALESCE(Apellidos,'') + ' (' + CAST(ID AS varchar) + ')' AS NombreApellido FROM Clientes WHERE Activo=1 ORDER BY Nombre")
    End Function
    Public Function ToReturnNacionalidades() As DataTable
        ' The nationality serves as both value and display text; null and empty ones are left out.
        Return BD.ConsultaVer("SELECT DISTINCT Nacionalidad AS ID, Nacionalidad FROM Clientes WHERE COALESCE(Nacionalidad,'') <> '' ORDER BY Nacionalidad")
    End Function
    Public Function DevolverDireccionesClienteXnombre(nombre As String) As DataTable
        ' Prefix match on "Nombre Apellidos": typing the start of the full name lists the distinct
        ' non-empty addresses.
        Return BD.ConsultaVer("SELECT DISTINCT Direccion FROM Clientes WHERE Nombre + ' ' + COALESCE(Apellidos,'') LIKE @p0 AND COALESCE(Direccion,'') <> ''", Prm(nombre & "%"))
    End Function
    Public Function BuscarClientes(codigo As String, nombre As String, apellidos As String, ci As String) As DataTable
        ' Code and CI match by prefix, names anywhere in the text; COALESCE lets a client with a
        ' null field still pass an empty filter, since "" & "%" matches ''.
        Return BD.ConsultaVer("SELECT ID, Codigo, Nombre, Apellidos, CI, Celular FROM Clientes WHERE COALESCE(Codigo,'') LIKE @p0 AND Nombre LIKE @p1 AND COALESCE(Apellidos,'') LIKE @p2 AND COALESCE(CI,'') LIKE @p3 ORDER BY Nombre",
                              Prm(codigo & "%", "%" & nombre & "%", "%" & apellidos & "%", ci & "%"))
    End Function
    Public Function ReturnAllClientesActivosMasDeuda(soloActivos As Boolean, nombre As String) As DataTable
        ' With soloActivos False the @p0=0 branch lifts the Activo filter; the debt column comes
        ' from the subquery inside Tabla.
        Return BD.ConsultaVer(Tabla & " WHERE (Clientes.Activo=1 OR @p0=0) AND Clientes.Nombre + ' ' + COALESCE(Clientes.Apellidos,'') LIKE @p1 ORDER BY Clientes.Nombre",
                              Prm(Bit(soloActivos), "%" & nombre & "%"))
    End Function
    Public Function countClientes() As Integer
        Return BD.ConsultaVer("SELECT count(*) FROM Clientes").Rows(0)(0)
    End Function
    Public Function proximoCodigo() As String
        ' The next code is the highest ID plus one, e.g. max ID 41 gives "42"; it is not read from
        ' the Codigo column.
        Return (VariableGeneral.NZ(BD.ConsultaVer("SELECT max(ID) FROM Clientes").Rows(0)(0), 0) + 1).ToString
    End Function
    Public Function CIexiste(ci As String) As Boolean
        ' An empty CI never counts as a duplicate and costs no query; the loaded ID is excluded,
        ' so a client being edited does not clash with itself.
        Return ci <> "" AndAlso BD.ConsultaVer("SELECT count(*) FROM Clientes WHERE CI=@p0 AND ID<>@p1", Prm(ci, ID)).Rows(0)(0) > 0
    End Function
    Public Function CodigoExiste(codigo As String) As Boolean
        Return BD.ConsultaVer("SELECT count(*) FROM Clientes WHERE Codigo=@p0", Prm(codigo)).Rows(0)(0) > 0
    End Function
    ' Is the reader's code already given to this client (by name)?
    Public Function CodigoClienteXLectorExiste(nombre As String, codigo As String) As Boolean
        ' The name is compared exactly against "Nombre Apellidos", with one space between, as the
        ' combos build it.
        Return BD.ConsultaVer("SELECT count(*) FROM Clientes WHERE Codigo=@p0 AND Nombre + ' ' + COALESCE(Apellidos,'') = @p1", Prm(codigo, nombre)).Rows(0)(0) > 0
    End Function

    ' Fills the client table of the client forms (dtsClientes) with the clients asked for.
    Private Const Tabla As String = "SELECT Clientes.ID, Clientes.Codigo, Clientes.Nombre, Clientes.Apellidos, Clientes.CI, Clientes.Celular, Clientes.Sexo, Clientes.Nacionalidad, Clientes.Comentarios, Clientes.Correo AS correo, Clientes.FechaNacimiento AS cumpleanos, Clientes.Saldo, Clientes.DescuentoID AS Descuento, Clientes.ReferidoPor, Clientes.FacturaCredito, Clientes.Activo, Clientes.Direccion, Clientes.MaxDeuda, Clientes.NombreFactura, Clientes.TipoDocumentoID, (SELECT sum(DetalleCuenta.Debe) FROM DetalleCuenta INNER JOIN Visitas ON Visitas.ID = DetalleCuenta.VisitaID WHERE Visitas.ClienteID = Clientes.ID AND DetalleCuenta.Borrada=0) AS Deuda FROM Clientes"
    ''' <summary>
    ''' Clears dt, runs Tabla with the given WHERE, and copies each row column by column into dt's
    ''' own schema, so dt keeps its typed columns.
    ''' </summary>
    Private Shared Sub Llenar(dt As DataTable, where As String, ParamArray valores() As Object)
        dt.Clear()
        ' The values are handed on as an array, so the first one binds @p0, as the WHERE texts
        ' expect.
        Dim src As DataTable = BD.ConsultaVer(Tabla & " WHERE " & where & " ORDER BY Clientes.Nombre", Prm(valores))
        For Each r As DataRow In src.Rows
            Dim n As DataRow = dt.NewRow
            For Each c As DataColumn In dt.Columns
                ' Only columns that exist in both tables and hold a non-null value are copied;
                ' Boolean columns go through CBool, so numeric flags from the query fit them.
                If src.Columns.Contains(c.ColumnName) AndAlso Not IsDBNull(r(c.ColumnName)) Then n(c) = If(c.DataType Is GetType(Boolean), CBool(r(c.ColumnName)), r(c.ColumnName))
            Next
            dt.Rows.Add(n)
        Next
        ' Marks the filled rows as unchanged, so a later save of dt does not treat them as new
        ' inserts.
        dt.AcceptChanges()
    End Sub
    Private Const Busqueda As String = "(Clientes.Activo=1 OR @p0=0) AND Clientes.Nombre + ' ' + COALESCE(Clientes.Apellidos,'') LIKE @p1 AND (COALESCE(Clientes.CI,'') LIKE @p2 OR COALESCE(Clientes.Codigo,'') LIKE @p2) AND Clientes.Nombre LIKE @p3"
    Public Sub ReturnAllClientes(dt As DataTable)
        Llenar(dt, "1=1")
    End Sub
    Public Sub ReturnAllClientesActivos(dt As DataTable, soloActivos As Boolean)
        Llenar(dt, "(Clientes.Activo=1 OR @p0=0)", Bit(soloActivos))
    End Sub
    Public Sub returnUltimoClienteActivos(dt As DataTable, soloActivos As Boolean)
        ' Picks only the client with the highest ID among the filtered ones, the active ones when
        ' soloActivos is True.
        Llenar(dt, "Clientes.ID = (SELECT max(ID) FROM Clientes WHERE Activo=1 OR @p0=0)", Bit(soloActivos))
    End Sub
    Public Sub ReturnClientesDeudores(dt As DataTable)
        ' A debtor has at least one account line that is not deleted and has Debe above 0.
        Llenar(dt, "EXISTS (SELECT 1 FROM DetalleCuenta INNER JOIN Visitas ON Visitas.ID = DetalleCuenta.VisitaID WHERE Visitas.ClienteID = Clientes.ID AND DetalleCuenta.Borrada=0 AND DetalleCuenta.Debe > 0)")
    End Sub
    ' nombre, ci or code, and first letter; menu = only clients that eat on the menu (FacturaCredito).
    Public Sub ReturnAllClients(dt As DataTable, nombre As String, ci As String, letra As String, menu As Boolean)
        ' Both this method and ReturnAllClientsParaCaja search all clients, active or not; e.g.
        ' nombre "ana", ci "" and letra "" bind "%ana%", "%" and "%".
        ReturnAllClientsActivos(dt, nombre, ci, letra, menu, False)
    End Sub
    Public Sub ReturnAllClientsActivos(dt As DataTable, nombre As String, ci As String, letra As String, menu As Boolean, soloActivos As Boolean)
        ' menu adds the FacturaCredito=1 filter to the search.
        Llenar(dt, Busqueda & If(menu, " AND Clientes.FacturaCredito=1", ""), Bit(soloActivos), "%" & nombre & "%", ci & "%", letra & "%")
    End Sub
    Public Sub ReturnAllClientsParaCaja(dt As DataTable, nombre As String, ci As String, letra As String, menu As Boolean)
        ReturnAllClientsActivos(dt, nombre, ci, letra, menu, False)
    End Sub
    Public Sub ReturnAllClientsParaCajaActivos(dt As DataTable, nombre As String, ci As String, letra As String, menu As Boolean, soloActivos As Boolean)
        ReturnAllClientsActivos(dt, nombre, ci, letra, menu, soloActivos)
    End Sub

    ' Invoice and contact data of a client.
    Public Sub ObtenerDatosNombreClientesID(ByRef nombre As String, ByRef apellidos As String, ByRef nit As String, clienteID As Object)
        Dim r As DataRow = Fila(clienteID)
        nombre = Texto(r, "Nombre")
        apellidos = Texto(r, "Apellidos")
        nit = Texto(r, "CI")
    End Sub
    Public Sub ObtenerDatosNombreFacturaClientesID(ByRef nombreFactura As String, ByRef nit As String, clienteID As Object, ByRef celular As String, ByRef correo As String, ByRef tipoDocumento As Integer)
        Dim r As DataRow = Fila(clienteID)
        nombreFactura = Texto(r, "NombreFactura")
        ' Without an invoice name the full name is used, and Trim drops the trailing space when
        ' the surname is empty.
        If nombreFactura = "" Then nombreFactura = (Texto(r, "Nombre") & " " & Texto(r, "Apellidos")).Trim
        nit = Texto(r, "CI")
        celular = Texto(r, "Celular")
        correo = Texto(r, "Correo")
        tipoDocumento = Val(Texto(r, "TipoDocumentoID"))
    End Sub
    Public Sub NombreFacturaXci(ci As String, ByRef nombreFactura As String, ByRef correo As String)
        ' When several clients share the CI, the first row returned is used; with none, the
        ' outputs keep what the caller passed.
        Dim dt As DataTable = BD.ConsultaVer("SELECT NombreFactura, Nombre, Apellidos, Correo FROM Clientes WHERE CI=@p0", Prm(ci))
        If dt.Rows.Count = 0 Then Exit Sub
        nombreFactura = Texto(dt.Rows(0), "NombreFactura")
        If nombreFactura = "" Then nombreFactura = (Texto(dt.Rows(0), "Nombre") & " " & Texto(dt.Rows(0), "Apellidos")).Trim
        correo = Texto(dt.Rows(0), "Correo")
    End Sub
    ' The client who answers for the account, for the invoice.
    Public Sub ObtenerDatosClientesFactura(ByRef fecha As Date, ByRef datoCliente As String, ByRef leyenda As String, ByRef correo As String, visitaID As Integer,
                                           ByRef nombre As String, ByRef nit As String, ByRef codigo As Integer)
        Dim v As New ctlVisitas
        ' The client is found through the visit's ClienteID.
        Dim r As DataRow = Fila(v.DevolverclienteID(visitaID))
        ' The date is the current time, not the date of the visit.
        fecha = Now
        nombre = (Texto(r, "Nombre") & " " & Texto(r, "Apellidos")).Trim
        nit = Texto(r, "CI")
        datoCliente = Texto(r, "Direccion")
        leyenda = Texto(r, "Comentarios")
        correo = Texto(r, "Correo")
        codigo = Val(Texto(r, "Codigo"))
    End Sub
    Public Sub ObtenerDatosClientesCuenta(ByRef codigo As String, ByRef mesa As String, ByRef fecha As Date, ByRef nombre As String, ByRef apellidos As String, nit As String, visitaID As Integer)
        ' The LEFT JOINs still return the visit when it has no client or no table, giving empty
        ' names or Mesa ''; an unknown visit leaves every output untouched.
        Dim dt As DataTable = BD.ConsultaVer("SELECT Clientes.Codigo, Clientes.Nombre, Clientes.Apellidos, COALESCE(Mesas.Nombre,'') AS Mesa, Visitas.Fecha FROM (Visitas LEFT JOIN Clientes ON Clientes.ID = Visitas.ClienteID) LEFT JOIN Mesas ON Mesas.ID = Visitas.MesaID WHERE Visitas.ID=@p0",
                                             Prm(visitaID))
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        codigo = Texto(r, "Codigo")
        mesa = Texto(r, "Mesa")
        fecha = r("Fecha")
        nombre = Texto(r, "Nombre")
        apellidos = Texto(r, "Apellidos")
    End Sub
    Public Sub getClienteParaLlevar(clienteID As Integer, ByRef nit As String, ByRef nombre As String, ByRef apellidos As String, ByRef telefono As String, ByRef direccion As String)
        Dim r As DataRow = Fila(clienteID)
        nit = Texto(r, "CI")
        nombre = Texto(r, "Nombre")
        apellidos = Texto(r, "Apellidos")
        telefono = Texto(r, "Celular")
        direccion = Texto(r, "Direccion")
    End Sub
    Public Sub ActualizarNITcelularDireccion(nit As String, celular As String, direccion As String)
        BD.ConsultWithOutAlerts("UPDATE Clientes SET CI=@p0, Celular=@p1, Direccion=@p2 WHERE ID=@p3", Prm(nit, celular, direccion, ID))
    End Sub

    ' Fingerprint / face readers: the client behind the reader's code.
    Public Function getClienteNombreParaHuellaPorCodigo(codigo As String, ByRef nombre As String, ByRef apellidos As String) As Integer
        ' The reader's value may be either a code or a CI; the lowest ID wins when both match
        ' different clients.
        Dim dt As DataTable = BD.ConsultaVer("SELECT ID, Nombre, Apellidos FROM Clientes WHERE Codigo=@p0 OR CI=@p0 ORDER BY ID", Prm(codigo))
        ' The client found becomes the loaded ID, or 0 when none matches, which later calls in
        ' this class depend on.
        ID = If(dt.Rows.Count > 0, dt.Rows(0)("ID"), 0)
        nombre = If(dt.Rows.Count > 0, Texto(dt.Rows(0), "Nombre"), "")
        apellidos = If(dt.Rows.Count > 0, Texto(dt.Rows(0), "Apellidos"), "")
        Return ID
    End Function
    Public Sub getClienteNombreParaFacial1(codigo As String, ByRef nombre As String, ByRef apellidos As String, ByRef esAntigua As Boolean, ByRef direccion As String, ByRef curso As String, productoID As Integer)
        ' This call sets ID, and the Fila lookup below uses it.
        getClienteNombreParaHuellaPorCodigo(codigo, nombre, apellidos)
        Dim r As DataRow = Fila(ID)
        ' A found client whose Activo field does not read "1" counts as old; an unknown code gives
        ' False.
        esAntigua = r IsNot Nothing AndAlso Texto(r, "Activo") <> "1"
        direccion = Texto(r, "Direccion")
        curso = Texto(r, "Comentarios")
    End Sub
    ' Turnstile: the client's name, its package and when the package expires.
    Public Sub ObtenerDatosClientesMolinete(ByRef fechaExpiracion As Object, ByRef nombre As String, ByRef apellidos As String, ByRef paquete As String, codigo As Object)
        getClienteNombreParaHuellaPorCodigo(VariableGeneral.NZ(codigo, "").ToString, nombre, apellidos)
        ' Relies on the ID set just before; the package with the latest expiry comes first.
        Dim dt As DataTable = BD.ConsultaVer("SELECT DetalleCuentas_Paquetes.FechaExpiracion, Productos.Nombre FROM ((DetalleCuentas_Paquetes INNER JOIN DetalleCuenta ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) INNER JOIN Visitas ON Visitas.ID = DetalleCuenta.VisitaID) INNER JOIN Productos ON Productos.ID = DetalleCuenta.ProductoID WHERE Visitas.ClienteID=@p0 ORDER BY DetalleCuentas_Paquetes.FechaExpiracion DESC",
                                             Prm(ID))
        If dt.Rows.Count = 0 Then Exit Sub
        ' The expiry is written only when the caller passed a Date in fechaExpiracion; otherwise
        ' it is left as it was.
        If TypeOf fechaExpiracion Is Date Then fechaExpiracion = dt.Rows(0)(0)
        paquete = Texto(dt.Rows(0), "Nombre")
    End Sub

    ' Pensioners (clients with a meal plan) and students for the pre-printed slips.
    Public Function DevolverPensionados(fecha As Date) As DataTable
        ' Active credit clients with no visit on that calendar day: e.g. fecha at 10:30 checks
        ' from midnight of that day up to, but not including, the next midnight. Seleccionar
        ' starts False for the form's check boxes.
        Return BD.ConsultaVer("SELECT Clientes.ID, Clientes.Codigo, Clientes.Nombre + ' ' + COALESCE(Clientes.Apellidos,'') AS Nombre, Clientes.Comentarios, CAST(0 AS bit) AS Seleccionar FROM Clientes WHERE Clientes.Activo=1 AND Clientes.FacturaCredito=1 AND NOT EXISTS (SELECT 1 FROM Visitas WHERE Visitas.ClienteID = Clientes.ID AND Visitas.Fecha >= @p0 AND Visitas.Fecha < @p1) ORDER BY Clientes.Nombre",
                              Prm(fecha.Date, fecha.Date.AddDays(1)))
    End Function
    Public Function DevolverAlumnosActivosPreimpresos() As DataTable
        ' Sorted by Comentarios first, the field read elsewhere as the course, so each group comes
        ' together.
        Return BD.ConsultaVer("SELECT Clientes.ID, Clientes.Codigo, Clientes.Nombre + ' ' + COALESCE(Clientes.Apellidos,'') AS Nombre, Clientes.Comentarios, CAST(0 AS bit) AS Seleccionar FROM Clientes WHERE Clientes.Activo=1 ORDER BY Clientes.Comentarios, Clientes.Nombre")
    End Function
    Public Function DevolverPensionadosMinimos(todos As Boolean) As DataTable
        Return BD.ConsultaVer("SELECT Clientes.ID, Clientes.Nombre + ' ' + COALESCE(Clientes.Apellidos,'') AS Nombre, Clientes.Saldo FROM Clientes WHERE Clientes.Activo=1 AND Clientes.FacturaCredito=1 AND (@p0=1 OR COALESCE(Clientes.Saldo,0) <= 0) ORDER BY Clientes.Nombre",
                              Prm(Bit(todos)))
    End Function
    Public Function DevolverCumpleañerosMes(mes As Integer) As DataTable
        ' mes is a month number, 1 to 12; clients are sorted by day of birth within the month.
        Return BD.ConsultaVer("SELECT ID, Nombre, Apellidos, Celular, FechaNacimiento FROM Clientes WHERE MONTH(FechaNacimiento)=@p0 ORDER BY DAY(FechaNacimiento)", Prm(mes))
    End Function

    ' Report data sets of an account and of a sale.
    Public Sub ReporteCuenta(ds As DataSet, tabla As String, visitaID As Integer)
        Dim d As New ctlDetalleCuenta
        d.DevolverDataSetNotaPedidos(ds, tabla, visitaID)
    End Sub
    Public Sub ReporteVenta(ds As DataSet, tabla As String, visitaID As Integer)
        Dim d As New ctlDetalleCuenta
        ' Both reports are built by ctlDetalleCuenta into the given DataSet table.
        d.ReturnCuentaTotalFromVisitaFacturacionGrande(ds, tabla, visitaID, 0)
    End Sub
End Class
