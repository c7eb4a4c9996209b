' Drives the electronic-invoicing classes end to end against the local Siat service, which the
' shared field initializer starts on a free loopback port before any test builds its URL. Each
' test first calls Preparar. Preparar stores a configuration row under a random ID that points at
' that port, then adds order lines to a visit numbered like the configuration. The invoice tests
' keep the order the classes need: get CUIS and CUFD, take the next number, build the CUF, write
' and validate the XML, gzip and hash it, send it, then validate, annul or revert by CUF.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports ControlConsumoLib

' E-invoicing (SIAT) through the program's own classes, against the tax office's stand-in in stubs/Siat.
Public Class SiatTests
    ''' <summary>
    ''' Shared, so the port is found and the service started once for the class; every test's
    ''' UrlServicios reuses this number.
    ''' </summary>
    Private Shared ReadOnly puerto As Integer = PuertoLibre()
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own configuration ID, visit
    ''' number and product names.
    ''' </summary>
    Private ReadOnly configuracionID As Integer = New Random().Next(100000, 999999)

    ''' <summary>
    ''' Binding to port 0 lets the system pick a free port, and the listener is used only to learn
    ''' that number. It is stopped before Siat.ServicioSiat.Iniciar opens the same port.
    ''' </summary>
    Private Shared Function PuertoLibre() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim p As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Siat.ServicioSiat.Iniciar(p)
        Return p
    End Function

    ''' <summary>
    ''' Turns alternating name and value arguments into a parameter dictionary, so P("id", 5, "url",
    ''' u) gives id=5 and url=u. An odd count makes pares(i + 1) run past the end. Keys carry no "@"
    ''' here, unlike Insertar in VentasTests.
    ''' </summary>
    Private Shared Function P(ParamArray pares() As Object) As Dictionary(Of String, Object)
        Dim d As New Dictionary(Of String, Object)
        For i As Integer = 0 To pares.Length - 1 Step 2
            d(pares(i)) = pares(i + 1)
        Next
        Return d
    End Function

    ' A configuration of its own, pointed at the stand-in, with an order of two lines.
    Private Function Preparar() As Integer
        ' Made the current configuration; the test bodies build clsFactElecConfig and the other
        ' SIAT classes only after Preparar returns.
        VariableGeneral.gConfiguracionID = configuracionID
        ' The token's validity is 30 days ahead, which is what devolverDatosSiTokenActivo1 is
        ' asserted on. 'SIS' || @id joins text in SQL, so ID 123456 gives the system code
        ' SIS123456.
        BD.ConsultWithOutAlerts("insert into FactElectConfiguracion (ConfiguracionID, Nit, CodigoAmbiente, CodigoModalidad, codigoPuntoVenta, CodigoSucursal, CodigoSistema, Token, TokenVigencia, UrlServicios, RazonSocial, Municipio, Telefono, Direccion, NroFactura) " &
                                "values (@id, '1234567019', '2', 2, '0', 0, 'SIS' || @id, 'tok', @vig, @url, 'Resto Prueba', 'La Paz', '2222222', 'Calle 1', 0)",
                                P("id", configuracionID, "vig", Now.AddDays(30), "url", "http://127.0.0.1:" & puerto & "/v2/"))
        ' The visit number reuses the configuration ID, so this test's detail lines sit on a visit
        ' no other instance uses.
        Dim visita As Integer = configuracionID
        ' Two lines, 2 x 12.5 + 1 x 8 = 33, the amount the invoice tests pass to the XML builders.
        For Each linea In {New Object() {"Salteña " & configuracionID, 2, 12.5}, New Object() {"Refresco " & configuracionID, 1, 8}}
            Dim idProducto As Integer, err As String = ""
            ' ConsultaInsertar3 takes the values list and the table with its columns separately,
            ' and returns the new key in idProducto. The product name carries the configuration ID
            ' so it stays unique.
            BD.ConsultaInsertar3("@n, '561000', '99100', 58", "Productos(Nombre, ActividadSIN, CodigoSIN, unidadSIN)", idProducto, err, P("n", linea(0)))
            BD.ConsultWithOutAlerts("insert into DetalleCuenta (VisitaID, ProductoID, Cantidad, PrecioUnit, Borrada) values (@v, @p, @c, @pu, 0)",
                                    P("v", visita, "p", idProducto, "c", linea(1), "pu", linea(2)))
        Next
        Return visita
    End Function

    <Fact>
    Public Sub FacturaCompraVentaSeEnviaYSeAnula()
        Dim visita As Integer = Preparar()
        Dim cfg As New clsFactElecConfig
        ' Reads the row Preparar inserted; it holds only while the stored token validity is in the
        ' future.
        Assert.True(cfg.devolverDatosSiTokenActivo1())
        Dim cod As New clsFactElecObtencionCodigos(cfg.CodigoAmbiente)
        Dim cuis As String = "", cufd As String = "", control As String = "", cufdID As Integer
        Assert.True(cod.ObtenerCUIS(cuis, cfg.CodigoPuntoVenta))
        ' Besides the CUFD, this returns the control code that GenerarCUF needs and the cufdID.
        Assert.True(cod.ObtenerCUFD(cufd, control, Now, cufdID))

        Dim ahora As Date = Now
        ' Taken before the CUF is built, because the same number goes into both the CUF and the
        ' XML.
        Dim nro As Integer = cfg.obtenerSgteNroFactura()
        Dim alg As New ctlFacturaElectronicaAlgoritmo
        ' ahora is captured once and passed to both GenerarCUF and the XML builder, so both carry
        ' the same emission time.
        Dim cuf As String = alg.GenerarCUF(cfg.NIT, ahora, cfg.codigoSucursal, cfg.CodigoModalidad, 1, 1, 1, nro, cfg.CodigoPuntoVenta, control)
        Dim xml As New clsCreateXMLFactura
        Dim ms As MemoryStream = Nothing, archivo As String = "", err As String = ""
        ' The amount 33 equals the visit's two lines. The call returns the document in ms and its
        ' path in archivo, and err becomes the assertion message.
        Assert.True(xml.crearXMLcompraVentaComputarizada(1, cfg.CodigoModalidad, ms, archivo, cuf, cufd, cfg.codigoSucursal, cfg.NIT, ahora, "Perez", "4189179", "",
            33, 0, nro, 0, visita, Nothing, 0, False, cfg.CodigoPuntoVenta, "", 0, "", 0, 1, False, "Ley 453", False, err, False), err)
        ' Validation reads the file written to archivo, not the stream.
        Assert.True(xml.validarXML(archivo, err, 1, cfg.CodigoModalidad, False), err)

        Dim comprimido() As Byte = Nothing
        ' The hash sent with the invoice is computed over these compressed bytes, not the raw XML.
        Assert.True(alg.CompressGZIPmemory(ms.ToArray, comprimido))
        Dim sector As New clsFactElecSectorCompraVenta(cfg.CodigoAmbiente, 1, cfg.CodigoModalidad)
        Dim tipoError As Integer, recepcion As String = ""
        Assert.True(sector.RecepcionFactura1(1, cufd, cuis, 1, 1, comprimido, alg.getAlgoritmoHashSHA256(comprimido), ahora, tipoError, err, recepcion), err)
        Assert.NotEmpty(recepcion)

        Dim estado As Integer
        ' The validation state reports 1 for a received invoice and 2 after annulment; a second
        ' annulment then returns False.
        Assert.True(sector.ValidacionFactura1(1, cufd, cuis, 1, 1, cuf, estado, err))
        Assert.Equal(1, estado)
        Dim anulada As Boolean
        Assert.True(sector.AnularFactura1(1, 1, cufd, cuis, 1, 1, cuf, anulada, err), err)
        Assert.True(anulada)
        ' Only the state is checked here; the call's return value is ignored.
        sector.ValidacionFactura1(1, cufd, cuis, 1, 1, cuf, estado, err)
        Assert.Equal(2, estado)
        Assert.False(sector.AnularFactura1(1, 1, cufd, cuis, 1, 1, cuf, anulada, err))
    End Sub

    <Fact>
    Public Sub NotaDeCreditoSeEnviaAnulaYRevierte()
        Dim visita As Integer = Preparar()
        Dim cfg As New clsFactElecConfig
        Dim cod As New clsFactElecObtencionCodigos(cfg.CodigoAmbiente)
        Dim cuis As String = "", cufd As String = "", control As String = "", cufdID As Integer, err As String = ""
        cod.ObtenerCUIS(cuis, cfg.CodigoPuntoVenta)
        Assert.True(cod.ObtenerCUFD(cufd, control, Now, cufdID))
        ' min(ID) picks one detail line of the visit; the credit-note row inserted next returns 1
        ' unit at 12.5.
        Dim linea As Integer = BD.ConsultaVer("select min(ID) from DetalleCuenta where VisitaID = @v", P("v", visita)).Rows(0)(0)
        ' DebitoCreditoID reuses configuracionID, which is passed again as the second-to-last
        ' argument of crearXMLnotaDebitoCredito.
        BD.ConsultWithOutAlerts("insert into DebitoCreditoDetalle (DebitoCreditoID, DetalleCuentaID, Cantidad, SubTotal, Descuento) values (@n, @d, 1, 12.5, 0)", P("n", configuracionID, "d", linea))

        Dim ahora As Date = Now
        ' Notes take their number from a separate sequence from invoices.
        Dim nro As Integer = cfg.obtenerSgteNroNotaDebito()
        Dim alg As New ctlFacturaElectronicaAlgoritmo
        ' Branch and point of sale are 0 here, and the codes 3 and 24 recur in the reception,
        ' validation, annul and revert calls below.
        Dim cuf As String = alg.GenerarCUF(cfg.NIT, ahora, 0, cfg.CodigoModalidad, 1, 3, 24, nro, 0, control)
        Dim xml As New clsCreateXMLFactura
        Dim ms As MemoryStream = Nothing, archivo As String = ""
        ' The original invoice's CUF is built from the visit number, and its date is one day
        ' before the note.
        Assert.True(xml.crearXMLnotaDebitoCredito(1, cfg.CodigoModalidad, ms, archivo, cuf, "CUFFACTURA" & visita, cufd, 0, cfg.NIT, ahora.AddDays(-1), ahora, "Perez", "4189179", "",
            33, 12.5, 7, nro, 0, visita, Nothing, 0, 0, "", 0, 1, False, "Ley 453", True, configuracionID, err), err)
        Assert.True(xml.validarXML(archivo, err, 24, cfg.CodigoModalidad, False), err)
        Dim comprimido() As Byte = Nothing
        alg.CompressGZIPmemory(ms.ToArray, comprimido)

        Dim nota As New clsFactElecSectorDoctoAjuste(cfg.CodigoAmbiente)
        Dim codigoEstado As Integer, recepcion As String = "", estado As Integer, hecho As Boolean
        Assert.True(nota.RecepcionDocumentoAjuste(1, cufd, cuis, 3, comprimido, alg.getAlgoritmoHashSHA256(comprimido), 24, ahora, codigoEstado, err, recepcion), err)
        Assert.NotEmpty(recepcion)
        Assert.True(nota.AnularDocumentoAjuste(1, 1, cufd, cuis, 3, 24, cuf, hecho))
        Assert.True(hecho)
        nota.ValidacionDocumentoAjuste(1, cufd, cuis, 3, 24, cuf, estado, err)
        Assert.Equal(2, estado)
        ' After the revert, validation reports state 1 again, the same as a note that was never
        ' annulled.
        Assert.True(nota.revertirAnulacionDocumentoAjuste(1, cufd, cuis, 3, 24, cuf, hecho))
        nota.ValidacionDocumentoAjuste(1, cufd, cuis, 3, 24, cuf, estado, err)
        Assert.Equal(1, estado)
    End Sub

    <Fact>
    Public Sub ContingenciaSeRegistraYSusFacturasSeEnvian()
        Dim visita As Integer = Preparar()
        Dim cfg As New clsFactElecConfig
        Dim cod As New clsFactElecObtencionCodigos(cfg.CodigoAmbiente)
        Dim cufd As String = "", control As String = "", cufdID As Integer
        Assert.True(cod.ObtenerCUFD(cufd, control, Now, cufdID))
        Dim cont As New clsFactElecContingencias
        ' Returns the event ID. The event starts five minutes back, so the invoice dated one
        ' minute ago falls inside it.
        Dim evento As Integer = cont.CrearContingenciaFueraDeLinea(Now.AddMinutes(-5), 1, cufd, "", cufdID, False)
        ' While the event is open, the check returns its ID; after it is closed, the check returns
        ' 0.
        Assert.Equal(evento, cont.checkearContingenciaFueraDeLinea("", Now, "", 0, "", 0))

        Dim ahora As Date = Now.AddMinutes(-1)
        Dim nro As Integer = cfg.obtenerSgteNroFactura()
        Dim cuf As String = New ctlFacturaElectronicaAlgoritmo().GenerarCUF(cfg.NIT, ahora, 0, cfg.CodigoModalidad, 2, 1, 1, nro, 0, control)
        Dim ms As MemoryStream = Nothing, archivo As String = "", err As String = ""
        ' With evento 500 and nro 8, the path argument is "500\Factura8".
        Assert.True(New clsCreateXMLFactura().crearXMLcompraVentaComputarizada(1, cfg.CodigoModalidad, ms, archivo, cuf, cufd, 0, cfg.NIT, ahora, "Perez", "4189179", "",
            33, 0, nro, 0, visita, Nothing, 0, False, 0, evento & "\Factura" & nro, 0, "", 0, 1, True, "Ley 453", False, err, False), err)
        Dim factura As Integer
        ' The invoice is stored with fueraLineaid set to the event and EstadoSiat 3. After the
        ' event is closed, the test expects EstadoSiat 1.
        BD.ConsultaInsertar3("@v, @nro, @cuf, @cufd, @ev, 3, 1, 0, @f, 33", "Facturas(VisitaID, NroFactura, Codigo, cufdID, fueraLineaid, EstadoSiat, DocumentoSector, Anulada, FechaEmision, Monto)", factura, err,
                             P("v", visita, "nro", nro, "cuf", cuf, "cufd", cufdID, "ev", evento, "f", ahora))
        ' Sets the CUFD's end date to now before the event is closed.
        Call New clsCufd().modificarFechaHastaCUFD(cufd, Now)

        err = ""
        Assert.True(cont.EventoFueraLinea(err, 0, evento), err)
        Assert.Equal(1, CInt(BD.ConsultaVer("select EstadoSiat from Facturas where FacturaID = @id", P("id", factura)).Rows(0)(0)))
        Assert.Equal(0, cont.checkearContingenciaFueraDeLinea("", Now, "", 0, "", evento))
    End Sub

    <Fact>
    Public Sub SincronizaActividadesYLeyes()
        Preparar()
        ' 2 is the same value as CodigoAmbiente in the configuration Preparar stores.
        Dim sync As New clsFacElecSyncDatos(2)
        Assert.True(sync.SyncActividades())
        Assert.True(sync.SyncLeyes())
        Assert.True(sync.SyncEventos())
        Assert.NotEqual(0, New ctlFactElectSyncActividades().Devolver().Rows.Count)
        Dim ley As Integer, texto As String = ""
        ' 561000 is the ActividadSIN that Preparar gives its products.
        Call New ctlFactElectLeyes().DevolverRandomLey("561000", ley, texto, 2)
        Assert.StartsWith("Ley", texto)
        Assert.Equal(1, sync.checkFechaHora(""))
    End Sub

    <Fact>
    Public Sub ElCufdVigenteSeReutiliza()
        Preparar()
        Dim cod As New clsFactElecObtencionCodigos(2)
        Dim cufd1 As String = "", cufd2 As String = "", control As String = "", id1 As Integer, id2 As Integer
        Assert.True(cod.ObtenerCUFD(cufd1, control, Now, id1))
        Assert.True(cod.ObtenerCUFD(cufd2, control, Now, id2))
        ' The second request returns the same CUFD and ID while the first is still valid.
        Assert.Equal(cufd1, cufd2)
        Assert.Equal(id1, id2)
        ' A date three days back yields no CUFD.
        Assert.False(cod.ObtenerCUFD(cufd2, control, Now.AddDays(-3), id2))
    End Sub

    <Fact>
    Public Sub ElXmlCuyoDetalleNoDaElTotalNoSeValida()
        Dim visita As Integer = Preparar()
        Dim xml As New clsCreateXMLFactura
        Dim ms As MemoryStream = Nothing, archivo As String = "", err As String = ""
        ' The total 40 does not match the lines' 33. The XML is still written, but validarXML must
        ' reject it.
        Assert.True(xml.crearXMLcompraVentaComputarizada(1, 2, ms, archivo, "CUF" & visita, "CUFD", 0, 1234567019, Now, "Perez", "4189179", "",
            40, 0, 1, 0, visita, Nothing, 0, False, 0, "", 0, "", 0, 1, False, "Ley 453", False, err, False), err)
        Assert.False(xml.validarXML(archivo, err, 1, 2, False))
    End Sub

    <Fact>
    Public Sub CodigoDeControlDeLaDosificacion()
        Dim cc As New CodigoControl
        ' Fixed inputs with their expected code, so any change to generar1's steps shows up here.
        Assert.Equal("6A-DC-53-05-14", cc.generar1("29040011007", "1503", "4189179011", "20070702", "2500", "9rCB7Sv4X29d)5k7N%3ab89p-3(5[A"))
    End Sub
End Class
