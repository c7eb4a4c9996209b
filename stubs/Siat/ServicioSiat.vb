' Stand-in for the Bolivian tax office's (SIN) SIAT web services: an HTTP listener on this machine
' answering the SOAP operations the program calls (codes, synchronisation, invoice and adjustment-note
' reception, state and voiding). Everything it answers is worked out from the requests it gets.
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading
Imports System.Xml

Namespace Siat
    ''' <summary>
    ''' Answers SIAT SOAP calls from in-memory tables, taking each request on the listener thread
    ''' and serving it on a thread-pool item. Unlike SIAT, everything it records is gone when the
    ''' process ends, and nothing is checked against the tax registry.
    ''' </summary>
    Public Class ServicioSiat
        Private Const NS As String = "https://siat.impuestos.gob.bo/"
        Private Const SOAP As String = "http://schemas.xmlsoap.org/soap/envelope/"
        Private Shared listener As HttpListener
        ' Documents received, by CUF: True while valid, False once voided.
        Private Shared ReadOnly documentos As New Dictionary(Of String, Boolean)
        Private Shared ReadOnly bloqueo As New Object
        ' CUFDs handed out, significant events registered (number and the CUFD they were issued under) and packages received.
        Private Shared ReadOnly cufds As New HashSet(Of String)
        Private Shared ReadOnly eventos As New Dictionary(Of Long, String)
        Private Shared ReadOnly detalleEventos As New Dictionary(Of Long, String)
        Private Shared ReadOnly paquetes As New HashSet(Of String)
        Private Shared puntosVenta As Integer

        ''' <summary>Starts listening on http://127.0.0.1:puerto/ (every path); a second call does nothing.</summary>
        Public Shared Sub Iniciar(puerto As Integer)
            If listener IsNot Nothing Then Return
            listener = New HttpListener
            listener.Prefixes.Add("http://127.0.0.1:" & puerto & "/")
            listener.Start()
            Dim hilo As New Thread(AddressOf Escuchar) With {.IsBackground = True}
            hilo.Start()
        End Sub

        Public Shared Sub Detener()
            If listener Is Nothing Then Return
            listener.Close()
            listener = Nothing
        End Sub

        Private Shared Sub Escuchar()
            Dim l = listener
            While l.IsListening
                Dim ctx As HttpListenerContext
                Try
                    ctx = l.GetContext()
                Catch ex As Exception
                    Return
                End Try
                ThreadPool.QueueUserWorkItem(Sub() Atender(ctx))
            End While
        End Sub

        Private Shared Sub Atender(ctx As HttpListenerContext)
            Dim cuerpo As String
            Try
                Dim doc As New XmlDocument
                doc.Load(ctx.Request.InputStream)
                Dim ns As New XmlNamespaceManager(doc.NameTable)
                ns.AddNamespace("s", SOAP)
                Dim op As XmlElement = doc.SelectSingleNode("/s:Envelope/s:Body/*", ns)
                Dim sol As XmlElement = op.SelectSingleNode("*")
                Dim token As String = If(ctx.Request.Headers("apikey"), "")
                cuerpo = Responder(op.LocalName, sol, token)
            Catch ex As Exception
                cuerpo = "<s:Fault xmlns:s=""" & SOAP & """><faultcode>s:Client</faultcode><faultstring>" & Escapar(ex.Message) & "</faultstring></s:Fault>"
                ctx.Response.StatusCode = 500
            End Try
            Dim bytes = Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""UTF-8""?><s:Envelope xmlns:s=""" & SOAP & """><s:Body>" & cuerpo & "</s:Body></s:Envelope>")
            ctx.Response.ContentType = "text/xml; charset=utf-8"
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        End Sub

        Private Shared Function Escapar(texto As String) As String
            Return System.Security.SecurityElement.Escape(texto)
        End Function

        Private Shared Function Valor(sol As XmlElement, nombre As String) As String
            Return If(sol?.SelectSingleNode(nombre)?.InnerText, "")
        End Function

        Private Shared Function Huella(texto As String, largo As Integer) As String
            Using sha = SHA256.Create
                Return String.Concat(sha.ComputeHash(Encoding.UTF8.GetBytes(texto)).Select(Function(b) b.ToString("X2"))).Substring(0, largo)
            End Using
        End Function

        Private Shared Function Mensaje(codigo As Integer, descripcion As String, Optional etiqueta As String = "mensajesList") As String
            Return "<" & etiqueta & "><codigo>" & codigo & "</codigo><descripcion>" & Escapar(descripcion) & "</descripcion></" & etiqueta & ">"
        End Function

        Private Shared Function Respuesta(op As String, etiqueta As String, contenido As String) As String
            Return "<ns2:" & op & "Response xmlns:ns2=""" & NS & """><" & etiqueta & ">" & contenido & "</" & etiqueta & "></ns2:" & op & "Response>"
        End Function

        Private Shared Function Fecha(d As Date) As String
            Return d.ToString("yyyy-MM-ddTHH:mm:ss.fff")
        End Function

        Private Shared Function Responder(op As String, sol As XmlElement, token As String) As String
            ' Any apikey that starts with "TokenApi " and has more text after it passes here,
            ' whereas SIAT checks the token itself.
            If Not token.StartsWith("TokenApi ") OrElse token.Length <= 9 Then
                Return Respuesta(op, "return", "<transaccion>false</transaccion>" & Mensaje(995, "TOKEN INVALIDO"))
            End If
            Dim sistema = Valor(sol, "nit") & "|" & Valor(sol, "codigoSistema") & "|" & Valor(sol, "codigoSucursal") & "|" & Valor(sol, "codigoPuntoVenta") & "|" & Valor(sol, "codigoAmbiente")
            Select Case op
                Case "verificarComunicacion"
                    Return Respuesta(op, "return", Mensaje(926, "COMUNICACION EXITOSA") & "<transaccion>true</transaccion>")
                Case "cuis"
                    Return Respuesta(op, "RespuestaCuis", "<codigo>" & Huella("CUIS|" & sistema, 8) & "</codigo><fechaVigencia>" & Fecha(Today.AddYears(1)) & "</fechaVigencia><transaccion>true</transaccion>")
                Case "cufd"
                    If Valor(sol, "cuis") <> Huella("CUIS|" & sistema, 8) Then Return Respuesta(op, "RespuestaCufd", Mensaje(989, "CUIS INVALIDO") & "<transaccion>false</transaccion>")
                    Dim semilla = sistema & "|" & Fecha(Now) & "|" & Guid.NewGuid.ToString
                    Dim cufd = Convert.ToBase64String(Encoding.ASCII.GetBytes(Huella("CUFD|" & semilla, 24))).TrimEnd("="c)
                    SyncLock bloqueo
                        cufds.Add(cufd)
                    End SyncLock
                    Return Respuesta(op, "RespuestaCufd", "<codigo>" & cufd & "</codigo><codigoControl>" & Huella("CTRL|" & semilla, 15) &
                                     "</codigoControl><direccion>" & Valor(sol, "codigoSucursal") & "</direccion><fechaVigencia>" & Fecha(Now.AddDays(1)) & "</fechaVigencia><transaccion>true</transaccion>")
                Case "verificarNit"
                    Dim nit = Valor(sol, "nitParaVerificacion")
                    ' A NIT counts as active when it has five or more characters, all of them
                    ' digits; SIAT looks it up in its registry instead.
                    Dim existe = nit.Length >= 5 AndAlso nit.All(AddressOf Char.IsDigit)
                    Return Respuesta(op, "RespuestaVerificarNit", If(existe, Mensaje(986, "NIT ACTIVO"), Mensaje(994, "NIT INEXISTENTE")) & "<transaccion>" & existe.ToString.ToLower & "</transaccion>")
                Case "sincronizarFechaHora"
                    Return Respuesta(op, "RespuestaFechaHora", "<transaccion>true</transaccion><fechaHora>" & Fecha(Now) & "</fechaHora>")
                Case "registroEventoSignificativo"
                    Return Respuesta(op, "RespuestaListaEventos", Evento(sol))
                Case "registroPuntoVenta"
                    SyncLock bloqueo
                        puntosVenta += 1
                        Return Respuesta(op, "RespuestaRegistroPuntoVenta", "<codigoPuntoVenta>" & puntosVenta & "</codigoPuntoVenta><transaccion>true</transaccion>")
                    End SyncLock
                Case "cierreOperacionesSistema"
                    Dim valido = Valor(sol, "cuis") = Huella("CUIS|" & sistema, 8)
                    Return Respuesta(op, "RespuestaCierreSistemas", "<codigoSistema>" & Escapar(Valor(sol, "codigoSistema")) & "</codigoSistema>" & If(valido, "", Mensaje(989, "CUIS INVALIDO")) & "<transaccion>" & valido.ToString.ToLower & "</transaccion>")
                Case "consultaEventoSignificativo"
                    Dim dia = Date.Parse(Valor(sol, "fechaEvento")).Date
                    SyncLock bloqueo
                        Dim filas = detalleEventos.Where(Function(ev) ev.Value.StartsWith(Valor(sol, "nit") & "|") AndAlso Date.Parse(ev.Value.Split("|"c)(4)).Date = dia).
                            Select(Function(ev) ev.Value.Split("|"c)(1) & "|" & ev.Key & "|" & String.Join("|", ev.Value.Split("|"c).Skip(2))).ToArray
                        Return Respuesta(op, "RespuestaListaEventos", Lista("listaCodigos", {"codigoEvento", "codigoRecepcionEventoSignificativo", "descripcion", "fechaFin", "fechaInicio"}, filas) & "<transaccion>true</transaccion>")
                    End SyncLock
                Case "recepcionPaqueteFactura"
                    Return Respuesta(op, "RespuestaServicioFacturacion", RecepcionPaquete(sol))
                Case "validacionRecepcionPaqueteFactura"
                    SyncLock bloqueo
                        ' Any package this service has accepted reads as validated when queried,
                        ' while SIAT can instead report it as observed, with errors for each
                        ' invoice.
                        If paquetes.Contains(Valor(sol, "codigoRecepcion")) Then Return Respuesta(op, "RespuestaServicioFacturacion", "<codigoDescripcion>VALIDADA</codigoDescripcion><codigoEstado>908</codigoEstado><codigoRecepcion>" & Valor(sol, "codigoRecepcion") & "</codigoRecepcion><transaccion>true</transaccion>")
                    End SyncLock
                    Return Respuesta(op, "RespuestaServicioFacturacion", "<codigoDescripcion>RECHAZADA</codigoDescripcion><codigoEstado>902</codigoEstado>" & Mensaje(902, "NO EXISTE EL PAQUETE") & "<transaccion>false</transaccion>")
                Case "recepcionFactura", "recepcionDocumentoAjuste"
                    Return Respuesta(op, "RespuestaServicioFacturacion", Recepcion(sol))
                Case "verificacionEstadoFactura", "verificacionEstadoDocumentoAjuste"
                    SyncLock bloqueo
                        Dim cuf = Valor(sol, "cuf")
                        If Not documentos.ContainsKey(cuf) Then Return Respuesta(op, "RespuestaServicioFacturacion", "<codigoDescripcion>NO EXISTE</codigoDescripcion><codigoEstado>0</codigoEstado>" & Mensaje(1000, "NO EXISTE EL DOCUMENTO " & cuf) & "<transaccion>false</transaccion>")
                        Return Respuesta(op, "RespuestaServicioFacturacion", If(documentos(cuf), "<codigoDescripcion>VALIDADA</codigoDescripcion><codigoEstado>690</codigoEstado>", "<codigoDescripcion>ANULADA</codigoDescripcion><codigoEstado>691</codigoEstado>") & "<transaccion>true</transaccion>")
                    End SyncLock
                Case "anulacionFactura", "anulacionDocumentoAjuste"
                    SyncLock bloqueo
                        Dim cuf = Valor(sol, "cuf")
                        Dim motivo = Val(Valor(sol, "codigoMotivo"))
                        Dim problema As String = If(Not documentos.ContainsKey(cuf), "NO EXISTE EL DOCUMENTO " & cuf, If(Not documentos(cuf), "EL DOCUMENTO YA ESTA ANULADO", If(motivo < 1 Or motivo > 4, "MOTIVO DE ANULACION INVALIDO", "")))
                        If problema.Length > 0 Then Return Respuesta(op, "RespuestaServicioFacturacion", "<codigoDescripcion>ANULACION RECHAZADA</codigoDescripcion><codigoEstado>906</codigoEstado>" & Mensaje(906, problema) & "<transaccion>false</transaccion>")
                        documentos(cuf) = False
                        Return Respuesta(op, "RespuestaServicioFacturacion", "<codigoDescripcion>ANULACION CONFIRMADA</codigoDescripcion><codigoEstado>905</codigoEstado><transaccion>true</transaccion>")
                    End SyncLock
                Case "reversionAnulacionFactura", "reversionAnulacionDocumentoAjuste"
                    SyncLock bloqueo
                        Dim cuf = Valor(sol, "cuf")
                        If Not documentos.ContainsKey(cuf) OrElse documentos(cuf) Then Return Respuesta(op, "RespuestaServicioFacturacion", "<codigoDescripcion>REVERSION RECHAZADA</codigoDescripcion><codigoEstado>906</codigoEstado>" & Mensaje(906, "EL DOCUMENTO NO ESTA ANULADO") & "<transaccion>false</transaccion>")
                        documentos(cuf) = True
                        Return Respuesta(op, "RespuestaServicioFacturacion", "<codigoDescripcion>REVERSION CONFIRMADA</codigoDescripcion><codigoEstado>907</codigoEstado><transaccion>true</transaccion>")
                    End SyncLock
                Case "sincronizarActividades"
                    ' These are fixed lists, the same for any NIT or system, where SIAT returns
                    ' the taxpayer's own registered activities.
                    Return Respuesta(op, "RespuestaListaActividades", "<transaccion>true</transaccion>" & Lista("listaActividades", {"codigoCaeb", "descripcion", "tipoActividad"}, {"561000|ACTIVIDADES DE RESTAURANTES|P", "563000|ACTIVIDADES DE SERVICIO DE BEBIDAS|S"}))
                Case "sincronizarListaLeyendasFactura"
                    Return Respuesta(op, "RespuestaListaParametricasLeyendas", "<transaccion>true</transaccion>" & Lista("listaLeyendas", {"codigoActividad", "descripcionLeyenda"},
                        {"561000|Ley N° 453: Tienes derecho a recibir información sobre las características y contenidos de los servicios que utilices.", "561000|Ley N° 453: El proveedor debe brindar atención sin discriminación, con respeto, calidez y cordialidad a los usuarios y consumidores.", "563000|Ley N° 453: Está prohibido importar, distribuir o comercializar productos prohibidos o retirados en el país de origen por atentar a la integridad física y a la salud."}))
                Case "sincronizarListaActividadesDocumentoSector"
                    Return Respuesta(op, "RespuestaListaActividadesDocumentoSector", "<transaccion>true</transaccion>" & Lista("listaActividadesDocumentoSector", {"codigoActividad", "codigoDocumentoSector", "tipoDocumentoSector"}, {"561000|1|FACTURA COMPRA VENTA", "563000|1|FACTURA COMPRA VENTA"}))
                Case "sincronizarListaProductosServicios"
                    Return Respuesta(op, "RespuestaListaProductos", "<transaccion>true</transaccion>" & Lista("listaCodigos", {"codigoActividad", "codigoProducto", "descripcionProducto"}, {"561000|99100|SERVICIO DE COMIDAS", "563000|99200|SERVICIO DE BEBIDAS"}))
                Case Else
                    If op.StartsWith("sincronizar") Then Return Respuesta(op, "RespuestaListaParametricas", Catalogo(op))
                    Throw New InvalidOperationException("Operacion desconocida: " & op)
            End Select
        End Function

        ''' <summary>
        ''' Takes a document: the gzip file must match its SHA-256 hash, and its header the CUFD and NIT
        ''' of the request. Accepted documents get a reception code of their own.
        ''' </summary>
        Private Shared Function Recepcion(sol As XmlElement) As String
            Dim archivo = Convert.FromBase64String(Valor(sol, "archivo"))
            Dim problema As String = ""
            Dim cuf As String = ""
            Using sha = SHA256.Create
                If String.Concat(sha.ComputeHash(archivo).Select(Function(b) b.ToString("x2"))) <> Valor(sol, "hashArchivo").ToLower Then problema = "EL HASH DEL ARCHIVO NO CORRESPONDE"
            End Using
            ' Only the hash, the CUF, the CUFD and the issuer NIT are checked here; SIAT also
            ' validates the invoice XML against its schema and, under electronic billing, its
            ' signature.
            If problema.Length = 0 Then
                Dim xml As New XmlDocument
                Using gz As New GZipStream(New MemoryStream(archivo), CompressionMode.Decompress)
                    xml.Load(gz)
                End Using
                Dim cab = xml.DocumentElement.SelectSingleNode("cabecera")
                cuf = If(cab?.SelectSingleNode("cuf")?.InnerText, "")
                If cuf.Length = 0 Then
                    problema = "EL DOCUMENTO NO TIENE CUF"
                ElseIf cab.SelectSingleNode("cufd")?.InnerText <> Valor(sol, "cufd") Then
                    problema = "EL CUFD DEL DOCUMENTO NO CORRESPONDE"
                ElseIf cab.SelectSingleNode("nitEmisor")?.InnerText <> Valor(sol, "nit") Then
                    problema = "EL NIT DEL EMISOR NO CORRESPONDE"
                End If
            End If
            If problema.Length > 0 Then Return "<codigoDescripcion>RECHAZADA</codigoDescripcion><codigoEstado>902</codigoEstado>" & Mensaje(902, problema) & "<transaccion>false</transaccion>"
            SyncLock bloqueo
                If documentos.ContainsKey(cuf) Then Return "<codigoDescripcion>RECHAZADA</codigoDescripcion><codigoEstado>902</codigoEstado>" & Mensaje(902, "DOCUMENTO YA RECIBIDO") & "<transaccion>false</transaccion>"
                documentos(cuf) = True
            End SyncLock
            Return "<codigoDescripcion>VALIDADA</codigoDescripcion><codigoEstado>908</codigoEstado><codigoRecepcion>" & Guid.NewGuid.ToString & "</codigoRecepcion><transaccion>true</transaccion>"
        End Function

        ''' <summary>
        ''' Registers a significant event: it must have been issued under a CUFD of this service, be
        ''' reported under another (the current one), and end after it starts and not in the future.
        ''' </summary>
        Private Shared Function Evento(sol As XmlElement) As String
            Dim inicio = Date.Parse(Valor(sol, "fechaHoraInicioEvento"))
            Dim fin = Date.Parse(Valor(sol, "fechaHoraFinEvento"))
            Dim problema As String = ""
            SyncLock bloqueo
                If Not cufds.Contains(Valor(sol, "cufdEvento")) Then
                    problema = "CUFD DEL EVENTO INEXISTENTE"
                ElseIf Not cufds.Contains(Valor(sol, "cufd")) OrElse Valor(sol, "cufd") = Valor(sol, "cufdEvento") Then
                    problema = "EL CUFD VIGENTE DEBE SER DISTINTO AL DEL EVENTO"
                ElseIf fin <= inicio OrElse fin > Now.AddMinutes(1) Then
                    problema = "FECHAS DEL EVENTO INVALIDAS"
                End If
                If problema.Length > 0 Then Return Mensaje(981, problema) & "<transaccion>false</transaccion>"
                Dim codigo As Long = eventos.Count + 1001
                eventos(codigo) = Valor(sol, "cufdEvento")
                detalleEventos(codigo) = Valor(sol, "nit") & "|" & Valor(sol, "codigoMotivoEvento") & "|" & Valor(sol, "descripcion") & "|" & Fecha(fin) & "|" & Fecha(inicio)
                Return "<codigoRecepcionEventoSignificativo>" & codigo & "</codigoRecepcionEventoSignificativo><transaccion>true</transaccion>"
            End SyncLock
        End Function

        ''' <summary>
        ''' Takes a contingency package: a tar.gz matching its hash, of a registered event, holding as
        ''' many invoices as declared, each issued under the event's CUFD by the NIT of the request.
        ''' </summary>
        Private Shared Function RecepcionPaquete(sol As XmlElement) As String
            Dim archivo = Convert.FromBase64String(Valor(sol, "archivo"))
            Dim problema As String = ""
            Dim cufs As New List(Of String)
            Dim cufdEvento As String = Nothing
            SyncLock bloqueo
                eventos.TryGetValue(CLng(Val(Valor(sol, "codigoEvento"))), cufdEvento)
            End SyncLock
            Using sha = SHA256.Create
                If String.Concat(sha.ComputeHash(archivo).Select(Function(b) b.ToString("x2"))) <> Valor(sol, "hashArchivo").ToLower Then problema = "EL HASH DEL ARCHIVO NO CORRESPONDE"
            End Using
            If problema.Length = 0 AndAlso cufdEvento Is Nothing Then problema = "EVENTO SIGNIFICATIVO NO REGISTRADO"
            If problema.Length = 0 Then
                For Each contenido In Tar(archivo)
                    Dim xml As New XmlDocument
                    xml.LoadXml(Encoding.UTF8.GetString(contenido).TrimStart(ChrW(&HFEFF)))
                    Dim cab = xml.DocumentElement.SelectSingleNode("cabecera")
                    If cab?.SelectSingleNode("cufd")?.InnerText <> cufdEvento Then problema = "FACTURA FUERA DEL EVENTO" : Exit For
                    If cab.SelectSingleNode("nitEmisor")?.InnerText <> Valor(sol, "nit") Then problema = "EL NIT DEL EMISOR NO CORRESPONDE" : Exit For
                    cufs.Add(cab.SelectSingleNode("cuf").InnerText)
                Next
                If problema.Length = 0 AndAlso cufs.Count.ToString <> Valor(sol, "cantidadFacturas") Then problema = "LA CANTIDAD DE FACTURAS NO CORRESPONDE"
            End If
            If problema.Length > 0 Then Return "<codigoDescripcion>RECHAZADA</codigoDescripcion><codigoEstado>902</codigoEstado>" & Mensaje(902, problema) & "<transaccion>false</transaccion>"
            Dim recepcion = Guid.NewGuid.ToString
            SyncLock bloqueo
                For Each cuf In cufs
                    documentos(cuf) = True
                Next
                paquetes.Add(recepcion)
            End SyncLock
            Return "<codigoDescripcion>PENDIENTE</codigoDescripcion><codigoEstado>901</codigoEstado><codigoRecepcion>" & recepcion & "</codigoRecepcion><transaccion>true</transaccion>"
        End Function

        ' The files of a gzipped tar: 512-byte headers (size in octal at 124), data padded to 512.
        Private Shared Function Tar(archivo As Byte()) As List(Of Byte())
            Dim datos As Byte()
            Using gz As New GZipStream(New MemoryStream(archivo), CompressionMode.Decompress), ms As New MemoryStream
                gz.CopyTo(ms)
                datos = ms.ToArray
            End Using
            Dim archivos As New List(Of Byte())
            Dim pos As Integer = 0
            While pos + 512 <= datos.Length AndAlso datos(pos) <> 0
                Dim tamano = Convert.ToInt64(Encoding.ASCII.GetString(datos, pos + 124, 12).Trim(ChrW(0), " "c), 8)
                If datos(pos + 156) = AscW("0"c) OrElse datos(pos + 156) = 0 Then archivos.Add(datos.Skip(pos + 512).Take(CInt(tamano)).ToArray)
                pos += 512 + CInt((tamano + 511) \ 512) * 512
            End While
            Return archivos
        End Function

        ' The tax office's catalogues are its own data: a short list for each parametric one.
        Private Shared Function Catalogo(op As String) As String
            Dim filas As String()
            Select Case op
                Case "sincronizarParametricaTipoMoneda" : filas = {"1|BOLIVIANO", "2|DOLAR"}
                Case "sincronizarParametricaTipoMetodoPago" : filas = {"1|EFECTIVO", "2|TARJETA", "7|TRANSFERENCIA BANCARIA"}
                Case "sincronizarParametricaUnidadMedida" : filas = {"57|BOTELLAS", "58|UNIDAD (SERVICIOS)", "62|OTRO"}
                Case "sincronizarParametricaMotivoAnulacion" : filas = {"1|FACTURA MAL EMITIDA", "3|DATOS DE EMISION INCORRECTOS", "4|FACTURA O NOTA DE CREDITO-DEBITO DEVUELTA"}
                Case "sincronizarParametricaEventosSignificativos" : filas = {"1|CORTE DEL SERVICIO DE INTERNET", "2|INACCESIBILIDAD AL SERVICIO WEB DE LA ADMINISTRACION TRIBUTARIA", "5|VENTA EN LUGARES SIN INTERNET"}
                Case "sincronizarParametricaTipoDocumentoIdentidad" : filas = {"1|CI - CEDULA DE IDENTIDAD", "5|NIT - NUMERO DE IDENTIFICACION TRIBUTARIA"}
                ' Any other parametric catalogue comes back empty with transaccion true, where
                ' SIAT returns its rows.
                Case Else : filas = {}
            End Select
            Return "<transaccion>true</transaccion>" & Lista("listaCodigos", {"codigoClasificador", "descripcion"}, filas)
        End Function

        Private Shared Function Lista(etiqueta As String, campos As String(), filas As String()) As String
            Return String.Concat(filas.Select(Function(f) "<" & etiqueta & ">" & String.Concat(f.Split("|"c).Select(Function(v, i) "<" & campos(i) & ">" & Escapar(v) & "</" & campos(i) & ">")) & "</" & etiqueta & ">"))
        End Function
    End Class
End Namespace
