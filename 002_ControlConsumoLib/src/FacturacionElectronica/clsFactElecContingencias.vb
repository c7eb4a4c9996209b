' Tracks invoices issued offline as contingency rows and later reports them to the tax office.
' CrearContingenciaFueraDeLinea opens a contingency, and checkFacturasSinContigencia opens one for
' unsent invoices that have none. checkearContingenciaFueraDeLinea finds the open one.
' EventoFueraLinea closes it by first registering the significant event through
' clsFacElecOperaciones, which stores the event code and end, then sending the invoices' XML files
' as one tar.gz package per document sector for reception and validation. VerificarFacturas and
' the two check queries find what is still pending.
Imports System.IO
Imports System.IO.Compression
Imports ICSharpCode.SharpZipLib.Tar

''' <summary>
''' Contingencies (FactElectFueraLinea): invoices issued while the tax office could not be reached,
''' kept as XML under Xml\(event), and sent afterwards as a significant event with their package.
''' </summary>
Public Class clsFactElecContingencias

    ''' <summary>
    ''' Builds query parameters from alternating name and value arguments, always starting with
    ''' conf, so P("id", 7) gives conf and id = 7. A later pair with the same name, such as conf,
    ''' replaces the earlier value, and an odd count throws on the missing value.
    ''' </summary>
    Private Shared Function P(ParamArray pares() As Object) As Dictionary(Of String, Object)
        Dim d As New Dictionary(Of String, Object) From {{"conf", VariableGeneral.gConfiguracionID}}
        For i As Integer = 0 To pares.Length - 1 Step 2
            d(pares(i)) = pares(i + 1)
        Next
        Return d
    End Function

    ''' <summary>
    ''' The new row is inserted without Final, so it counts as open for
    ''' checkearContingenciaFueraDeLinea until its event is registered.
    ''' </summary>
    Public Function CrearContingenciaFueraDeLinea(inicio As Date, motivo As Integer, codigoCUFD As String, cafc As String, cufdID As Integer, sinMensajes As Boolean) As Integer
        Dim id As Integer, err As String = ""
        BD.ConsultaInsertar3("@conf, @inicio, @motivo, @cufd, @cufdID, @cafc", "FactElectFueraLinea(ConfiguracionID, inicio, Motivo, CodigoCUFD, FactElectCUFDID, CAFC)", id, err,
                             P("inicio", inicio, "motivo", motivo, "cufd", codigoCUFD, "cufdID", cufdID, "cafc", cafc))
        Return id
    End Function

    ''' <summary>
    ''' The open contingency of this configuration (contingenciaID when above 0): its ID, or 0 when
    ''' there is none; codigoCUFD, inicio, cafc and motivo return its CUFD, start, CAFC and motive.
    ''' </summary>
    Public Function checkearContingenciaFueraDeLinea(ByRef codigoCUFD As String, ByRef inicio As Date, ByRef cafc As String, ByRef motivo As Integer, descripcion As String, contingenciaID As Integer) As Integer
        ' With contingenciaID 0, the @id = 0 test matches any open row (Final null) and the newest
        ' by inicio wins; with an ID, only that row, and only while it is still open.
        Dim dt As DataTable = BD.ConsultaVer("select FactElectFueraLineaID, CodigoCUFD, CAFC, Motivo, inicio from FactElectFueraLinea where ConfiguracionID = @conf and Final is null and (@id = 0 or FactElectFueraLineaID = @id) order by inicio desc limit 1",
                                             P("id", contingenciaID))
        ' 0 means no open contingency, and the ByRef outputs are left unchanged.
        If dt.Rows.Count = 0 Then Return 0
        codigoCUFD = VariableGeneral.NZ(dt.Rows(0)("CodigoCUFD"), "")
        cafc = VariableGeneral.NZ(dt.Rows(0)("CAFC"), "")
        ' A null motive defaults to 1, the same default EventoFueraLinea uses when registering.
        motivo = VariableGeneral.NZ(dt.Rows(0)("Motivo"), 1)
        inicio = dt.Rows(0)("inicio")
        Return dt.Rows(0)(0)
    End Function

    ''' <summary>Contingencies that started between desde and hasta and were never registered with the tax office.</summary>
    Public Function checkContingenciasSInCerrar(desde As Date, hasta As Date) As DataTable
        ' Unclosed here means no event code stored, whatever Final holds; between includes both
        ' ends of the range.
        Return BD.ConsultaVer("select FactElectFueraLineaID, inicio from FactElectFueraLinea where ConfiguracionID = @conf and CodigoRecepcionEvento is null and inicio between @desde and @hasta order by inicio",
                              P("desde", desde, "hasta", hasta))
    End Function

    ''' <summary>Registered contingencies that still have invoices the tax office has not validated.</summary>
    Public Function checkContingenciasFacturasSinEnviar(desde As Date, hasta As Date) As DataTable
        ' Takes only contingencies already registered (event code present) that have invoices not
        ' yet valid (EstadoSiat other than 1, with null taken as 0) and not cancelled. distinct
        ' gives one row per contingency, however many invoices it has.
        Return BD.ConsultaVer("select distinct f.fueraLineaid from Facturas f inner join FactElectFueraLinea c on c.FactElectFueraLineaID = f.fueraLineaid " &
                              "where c.ConfiguracionID = @conf and c.CodigoRecepcionEvento is not null and coalesce(f.EstadoSiat, 0) <> 1 and coalesce(f.Anulada, 0) = 0 and f.FechaEmision between @desde and @hasta",
                              P("desde", desde, "hasta", hasta))
    End Function

    ''' <summary>
    ''' Invoices left unsent (EstadoSiat 3) outside any contingency get one, starting just before the
    ''' first of them, under its CUFD.
    ''' </summary>
    Public Sub checkFacturasSinContigencia(configuracionID As Integer)
        ' Only the earliest such invoice is read, and its CUFD and time seed the new contingency.
        ' P("conf", configuracionID) replaces the global configuration that P adds by default.
        Dim dt As DataTable = BD.ConsultaVer("select f.FechaEmision, f.cufdID, c.CodigoCUFD from Facturas f inner join FactElectCUFD c on c.FactElectCUFDID = f.cufdID " &
                                             "where c.ConfiguracionID = @conf and f.EstadoSiat = 3 and coalesce(f.fueraLineaid, 0) = 0 order by f.FechaEmision limit 1", P("conf", configuracionID))
        If dt.Rows.Count = 0 Then Return
        ' The start is set one second before the first invoice so that its emission time falls
        ' inside the event; an invoice at 14:30:00 gives inicio 14:29:59. Motive 1 and an empty
        ' CAFC are used.
        Dim id As Integer = CrearContingenciaFueraDeLinea(CDate(dt.Rows(0)("FechaEmision")).AddSeconds(-1), 1, dt.Rows(0)("CodigoCUFD"), "", dt.Rows(0)("cufdID"), True)
        ' Attaches only the unsent invoices of that same CUFD; unsent invoices under other CUFDs
        ' stay outside any contingency until a later call finds them as the earliest.
        BD.ConsultWithOutAlerts("update Facturas set fueraLineaid = @id where EstadoSiat = 3 and coalesce(fueraLineaid, 0) = 0 and cufdID = @cufdID", P("id", id, "cufdID", dt.Rows(0)("cufdID")))
    End Sub

    ''' <summary>
    ''' Closes the contingency: registers it with the tax office as a significant event (once), then
    ''' sends the XML of its invoices not yet validated, one package a document sector, and marks
    ''' them valid (EstadoSiat 1) when the tax office validates the package.
    ''' </summary>
    Public Function EventoFueraLinea(ByRef err As String, usuarioID As Integer, contingenciaID As Integer) As Boolean
        Dim dt As DataTable = BD.ConsultaVer("select * from FactElectFueraLinea where FactElectFueraLineaID = @id", P("id", contingenciaID))
        ' Messages are appended with a line break, so one err string can gather the failures of
        ' several contingencies.
        If dt.Rows.Count = 0 Then err &= "No existe la contingencia " & contingenciaID & vbCrLf : Return False
        Dim ev As DataRow = dt.Rows(0)
        Dim cfg As New clsFactElecConfig
        Dim cod As New clsFactElecObtencionCodigos(cfg.CodigoAmbiente)
        Dim cuis As String = "", cufd As String = "", control As String = ""
        ' The event and the packages go out under the current CUIS and CUFD, while the
        ' contingency's own CUFD is passed as cufdEvento.
        If Not cod.ObtenerCUIS(cuis, cfg.CodigoPuntoVenta) OrElse Not cod.ObtenerCUFD(cufd, control, Now, 0, False, True) Then
            err &= "Sin CUIS/CUFD para la contingencia " & contingenciaID & vbCrLf
            Return False
        End If

        Dim codigoEvento As String = VariableGeneral.NZ(ev("CodigoRecepcionEvento"), "")
        ' Registration happens only once; if a previous run stored the event code and then failed
        ' on the packages, this step is skipped and the invoices are sent again.
        If codigoEvento.Length = 0 Then
            ' An open contingency ends at the current time; RegistroEventoSignificativo writes
            ' this end and the event code to the row.
            Dim fin As Date = If(IsDBNull(ev("Final")), Now, ev("Final"))
            If Not New clsFacElecOperaciones(cfg.CodigoAmbiente).RegistroEventoSignificativo(codigoEvento, VariableGeneral.NZ(ev("Motivo"), 1), cuis, cufd, ev("CodigoCUFD"), ev("inicio"), fin, "Contingencia " & contingenciaID, contingenciaID) Then
                err &= "Impuestos no registro el evento de la contingencia " & contingenciaID & vbCrLf
                Return False
            End If
        End If

        ' Validated and cancelled invoices are left out, so a retry resends only what has not been
        ' validated.
        Dim facturas As DataTable = BD.ConsultaVer("select FacturaID, NroFactura, DocumentoSector from Facturas where fueraLineaid = @id and coalesce(EstadoSiat, 0) <> 1 and coalesce(Anulada, 0) = 0", P("id", contingenciaID))
        Dim todas As Boolean = True
        ' Invoices are grouped by document sector, with null counting as 1, because each package
        ' carries a single sector.
        For Each grupo In facturas.AsEnumerable.GroupBy(Function(f) CInt(VariableGeneral.NZ(f("DocumentoSector"), 1)))
            Dim sector As Integer = grupo.Key
            ' Sector 8 is sent as document type 2, sector 24 as type 3 and every other sector as
            ' type 1, so a Hotel invoice (16) goes as type 1.
            Dim tipoFacturaDocumento As Integer = If(sector = 8, 2, If(sector = 24, 3, 1))
            ' Invoices whose XML file is missing are skipped and stay unsent; a sector with no
            ' files at all sends nothing.
            Dim enviadas = grupo.Where(Function(f) File.Exists(Archivo(contingenciaID, f("NroFactura")))).ToList
            If enviadas.Count = 0 Then Continue For
            Dim compraVenta As New clsFactElecSectorCompraVenta(cfg.CodigoAmbiente, sector, cfg.CodigoModalidad)
            Dim recepcion As String = "", mensaje As String = "", estado As String = ""
            Dim paquete() As Byte = Me.Paquete(contingenciaID, enviadas)
            ' The hash is computed over the exact compressed bytes that are sent.
            Dim hash As String = New ctlFacturaElectronicaAlgoritmo().getAlgoritmoHashSHA256(paquete)
            ' Validation runs only after reception succeeds and uses the reception code it
            ' returned; the same leading argument 2 goes to both calls.
            If compraVenta.RecepcionFacturaPaqueteFueraLinea(2, cufd, cuis, tipoFacturaDocumento, sector, paquete, hash, VariableGeneral.NZ(ev("CAFC"), ""), enviadas.Count, codigoEvento, recepcion, mensaje, Now, estado) AndAlso
               compraVenta.ValidacionFacturaPaqueteFueraLinea(2, cufd, cuis, tipoFacturaDocumento, sector, recepcion, codigoEvento, mensaje, estado) Then
                ' With several sectors, each successful package overwrites the stored reception
                ' code, so only the last one remains.
                BD.ConsultWithOutAlerts("update FactElectFueraLinea set CodigoEventoRespuesta = @rec where FactElectFueraLineaID = @id", P("rec", recepcion, "id", contingenciaID))
                For Each f In enviadas
                    BD.ConsultWithOutAlerts("update Facturas set EstadoSiat = 1 where FacturaID = @id", P("id", f("FacturaID")))
                Next
            Else
                err &= mensaje & vbCrLf
                ' A failed sector does not stop the others; the result is True only when every
                ' sector that was sent succeeded.
                todas = False
            End If
        Next
        ' With no pending invoices the loop does nothing and True is returned.
        Return todas
    End Function

    ''' <summary>Asks the tax office the state of each invoice issued between desde and hasta not yet known valid, and stores it.</summary>
    Public Sub VerificarFacturas(desde As Date, hasta As Date)
        Dim cfg As New clsFactElecConfig
        Dim cod As New clsFactElecObtencionCodigos(cfg.CodigoAmbiente)
        Dim cuis As String = "", cufd As String = "", control As String = ""
        ' Returns without doing anything when no CUIS or CUFD can be obtained.
        If Not cod.ObtenerCUIS(cuis, cfg.CodigoPuntoVenta) OrElse Not cod.ObtenerCUFD(cufd, control, Now, 0, False, True) Then Return
        ' Takes invoices tied to a CUFD of this configuration that are not yet valid (a null
        ' EstadoSiat is included), have no CodigoID and were issued within the range.
        Dim dt As DataTable = BD.ConsultaVer("select f.FacturaID, f.Codigo, f.DocumentoSector from Facturas f inner join FactElectCUFD c on c.FactElectCUFDID = f.cufdID " &
                                             "where c.ConfiguracionID = @conf and coalesce(f.EstadoSiat, 0) <> 1 and f.CodigoID is null and f.FechaEmision between @desde and @hasta", P("desde", desde, "hasta", hasta))
        For Each f As DataRow In dt.Rows
            Dim sector As Integer = VariableGeneral.NZ(f("DocumentoSector"), 1)
            Dim estado As Integer, err As String = ""
            ' Uses the same sector to document type rule as EventoFueraLinea. The state the tax
            ' office returns is stored as given, and a failed query leaves the invoice untouched.
            If New clsFactElecSectorCompraVenta(cfg.CodigoAmbiente, sector, cfg.CodigoModalidad).ValidacionFactura1(1, cufd, cuis, If(sector = 8, 2, If(sector = 24, 3, 1)), sector, f("Codigo"), estado, err) Then
                BD.ConsultWithOutAlerts("update Facturas set EstadoSiat = @estado where FacturaID = @id", P("estado", estado, "id", f("FacturaID")))
            End If
        Next
    End Sub

    ' The XML the invoice form wrote for a contingency invoice: Xml\(event)\Factura(number).xml
    Private Shared Function Archivo(contingenciaID As Integer, nroFactura As Object) As String
        ' The path is relative, so it resolves against the process's current directory;
        ' contingency 12 and invoice 345 give Xml\12\Factura345.xml.
        Return Path.Combine("Xml", contingenciaID.ToString, "Factura" & nroFactura.ToString & ".xml")
    End Function

    Private Function Paquete(contingenciaID As Integer, facturas As IEnumerable(Of DataRow)) As Byte()
        ' ms.ToArray runs after the tar and gzip streams are disposed, which writes the tar
        ' trailer and the gzip footer into ms; ToArray still works on a MemoryStream that has been
        ' closed.
        Using ms As New MemoryStream
            Using gz As New GZipStream(ms, CompressionMode.Compress), tar As New TarOutputStream(gz, Text.Encoding.UTF8)
                For Each f In facturas
                    Dim datos() As Byte = File.ReadAllBytes(Archivo(contingenciaID, f("NroFactura")))
                    ' Each entry is named by file name only, such as Factura345.xml, with no
                    ' folder.
                    Dim entrada As TarEntry = TarEntry.CreateTarEntry(Path.GetFileName(Archivo(contingenciaID, f("NroFactura"))))
                    ' The size must be set before PutNextEntry, because the entry's header records
                    ' it.
                    entrada.Size = datos.Length
                    tar.PutNextEntry(entrada)
                    tar.Write(datos, 0, datos.Length)
                    tar.CloseEntry()
                Next
            End Using
            Return ms.ToArray
        End Using
    End Function
End Class
