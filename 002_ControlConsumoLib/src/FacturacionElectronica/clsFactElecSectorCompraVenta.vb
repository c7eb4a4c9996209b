' Wraps the tax office's purchase-sale invoicing web service. Each public method builds a request
' through Solicitud, which fills the shared header from the constructor values and cfg, then adds
' the operation's own fields, sends it through a fresh client and cfg.Llamar, and maps the answer
' onto ByRef results. The CUFD and CUIS arrive as arguments, so callers obtain them beforehand.
' Single invoices go through RecepcionFactura1, ValidacionFactura1, AnularFactura1 and
' reversionAnulacionFactura; contingency packages are sent with RecepcionFacturaPaqueteFueraLinea
' and then checked with ValidacionFacturaPaqueteFueraLinea, using the reception code it returned.
' Every public method catches exceptions and returns False with the message in err.
Imports ControlConsumoLib.FactElectCompraVenta

''' <summary>
''' The tax office's purchase-sale invoicing service: reception of an invoice, its state (1 valid,
''' 2 voided, 3 unknown) and its voiding.
''' </summary>
Public Class clsFactElecSectorCompraVenta
    ''' <summary>
    ''' Supplies point of sale, system code, branch, NIT, binding and address; environment and
    ''' modality come from the constructor instead.
    ''' </summary>
    Private ReadOnly cfg As New clsFactElecConfig
    Private ReadOnly codigoAmbiente As Integer
    Private ReadOnly codigoDocumentoSector As Integer
    Private ReadOnly codigoModalidad As Integer

    ''' <summary>
    ''' The three codes are fixed for the life of the instance; this class never uses cfg's
    ''' modality, only the one given here.
    ''' </summary>
    Public Sub New(codigoAmbiente As Integer, codigoDocumentoSector As Integer, codigoModalidad As Integer)
        Me.codigoAmbiente = codigoAmbiente
        Me.codigoDocumentoSector = codigoDocumentoSector
        Me.codigoModalidad = codigoModalidad
    End Sub

    ''' <summary>
    ''' A new client per call, pointed at the address stored under the
    ''' ServicioFacturacionCompraVenta key.
    ''' </summary>
    Private Function Cliente() As ServicioFacturacionClient
        Return New ServicioFacturacionClient(cfg.Enlace, cfg.Direccion("ServicioFacturacionCompraVenta"))
    End Function

    ''' <summary>
    ''' T must derive from solicitudRecepcion and have a parameterless constructor, so one
    ''' initializer fills the header shared by the reception, state, voiding, reversal and package
    ''' requests; callers then set only the operation's own fields. codigoPuntoVentaSpecified is set
    ''' True so the point of sale is marked as present.
    ''' </summary>
    Private Function Solicitud(Of T As {solicitudRecepcion, New})(codigoEmision As Integer, cufd As String, cuis As String, tipoFacturaDocumento As Integer, docSector As Integer) As T
        Return New T With {.codigoAmbiente = codigoAmbiente, .codigoDocumentoSector = docSector, .codigoEmision = codigoEmision, .codigoModalidad = codigoModalidad,
            .codigoPuntoVenta = cfg.CodigoPuntoVenta, .codigoPuntoVentaSpecified = True, .codigoSistema = cfg.CodigoSistema, .codigoSucursal = cfg.codigoSucursal,
            .cufd = cufd, .cuis = cuis, .nit = cfg.NIT, .tipoFacturaDocumento = tipoFacturaDocumento}
    End Function

    ''' <summary>
    ''' Error text for err: without a message list it is the service's codigoDescripcion, or an
    ''' empty string; otherwise one "codigo: descripcion" line per message, so two messages give two
    ''' lines joined by CRLF.
    ''' </summary>
    Private Shared Function Mensajes(resp As respuestaRecepcion) As String
        If resp.mensajesList Is Nothing Then Return If(resp.codigoDescripcion, "")
        Return String.Join(vbCrLf, resp.mensajesList.Select(Function(m) m.codigo & ": " & m.descripcion))
    End Function

    ''' <summary>
    ''' err is written only when the call throws; a reply with transaccion False, or no reply, gives
    ''' False with err unchanged.
    ''' </summary>
    Public Function verificarComunicacion(ByRef err As String) As Boolean
        Try
            Dim cli = Cliente()
            Dim resp As respuestaComunicacion = cfg.Llamar(cli.InnerChannel, Function() cli.verificarComunicacion())
            Return resp IsNot Nothing AndAlso resp.transaccion
        Catch ex As Exception
            err = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends the compressed invoice XML (archivo, with its SHA-256 hash). tipoError: 1 no answer,
    ''' 2 refused by the tax office.
    ''' </summary>
    Public Function RecepcionFactura1(codigoEmision As Integer, cufd As String, cuis As String, tipoFacturaDocumento As Integer, docSector As Integer,
                                      archivo() As Byte, hashArchivo As String, fechaEnvio As Date, ByRef tipoError As Integer, ByRef err As String, ByRef codigoRecepcion As String) As Boolean
        Try
            Dim sol = Solicitud(Of solicitudRecepcionFactura)(codigoEmision, cufd, cuis, tipoFacturaDocumento, docSector)
            sol.archivo = archivo
            sol.hashArchivo = hashArchivo
            ' The send time is formatted to milliseconds in 24-hour form, with the T copied
            ' literally between date and time, so 1:05:09.123 PM becomes 13:05:09.123.
            sol.fechaEnvio = fechaEnvio.ToString("yyyy-MM-ddTHH:mm:ss.fff")
            Dim cli = Cliente()
            Dim resp As respuestaRecepcion = cfg.Llamar(cli.InnerChannel, Function() cli.recepcionFactura(sol))
            ' Success needs both transaccion True and a non-empty codigoRecepcion; only then is
            ' codigoRecepcion written, and tipoError is left untouched.
            If resp.transaccion AndAlso Not String.IsNullOrEmpty(resp.codigoRecepcion) Then
                codigoRecepcion = resp.codigoRecepcion
                Return True
            End If
            ' Any other answer is a refusal: tipoError 2, with the service's messages in err.
            tipoError = 2
            err = Mensajes(resp)
            Return False
        Catch ex As Exception
            ' tipoError 1 covers every exception, whether from the network call or from reading
            ' the answer.
            tipoError = 1
            err = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>The invoice's state at the tax office: 1 valid, 2 voided, 3 unknown.</summary>
    Public Function ValidacionFactura1(codigoEmision As Integer, cufd As String, cuis As String, tipoFacturaDocumento As Integer, docSector As Integer,
                                       cuf As String, ByRef estado As Integer, ByRef err As String) As Boolean
        Try
            Dim sol = Solicitud(Of solicitudVerificacionEstado)(codigoEmision, cufd, cuis, tipoFacturaDocumento, docSector)
            sol.cuf = cuf
            Dim cli = Cliente()
            Dim resp As respuestaRecepcion = cfg.Llamar(cli.InnerChannel, Function() cli.verificacionEstadoFactura(sol))
            ' estado is set from codigoEstado even when transaccion is False: 690 gives 1, 691
            ' gives 2, any other code gives 3.
            Select Case resp.codigoEstado
                Case 690 : estado = 1
                Case 691 : estado = 2
                Case Else : estado = 3
            End Select
            ' err is written only for a failed transaction; the return value is transaccion, not
            ' the state.
            If Not resp.transaccion Then err = Mensajes(resp)
            Return resp.transaccion
        Catch ex As Exception
            err = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Voids the invoice cuf for codigoMotivo; anulada tells whether the tax office confirmed it.</summary>
    Public Function AnularFactura1(codigoEmision As Integer, codigoMotivo As Integer, cufd As String, cuis As String, tipoFacturaDocumento As Integer, docSector As Integer,
                                   cuf As String, ByRef anulada As Boolean, ByRef err As String) As Boolean
        Try
            Dim sol = Solicitud(Of solicitudAnulacion)(codigoEmision, cufd, cuis, tipoFacturaDocumento, docSector)
            sol.codigoMotivo = codigoMotivo
            sol.cuf = cuf
            Dim cli = Cliente()
            Dim resp As respuestaRecepcion = cfg.Llamar(cli.InnerChannel, Function() cli.anulacionFactura(sol))
            ' The return value only says the service accepted the transaction; anulada is True
            ' only when it also reports state 905. err receives the service's messages in both
            ' cases.
            anulada = resp.transaccion AndAlso resp.codigoEstado = 905
            err = Mensajes(resp)
            Return resp.transaccion
        Catch ex As Exception
            err = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends a contingency package (tar.gz of invoice XMLs, with its hash) of the registered event
    ''' codigoEvento; codigoRecepcion and mensajeRecepcion return the tax office's answer.
    ''' </summary>
    Public Function RecepcionFacturaPaqueteFueraLinea(codigoEmision As Integer, cufd As String, cuis As String, tipoFacturaDocumento As Integer, docSector As Integer,
            archivo() As Byte, hashArchivo As String, cafc As String, cantidadFacturas As Integer, codigoEvento As String, ByRef codigoRecepcion As String,
            ByRef err As String, fechaEnvio As Date, ByRef mensajeRecepcion As String) As Boolean
        Try
            Dim sol = Solicitud(Of solicitudRecepcionPaquete)(codigoEmision, cufd, cuis, tipoFacturaDocumento, docSector)
            sol.archivo = archivo
            sol.hashArchivo = hashArchivo
            sol.fechaEnvio = fechaEnvio.ToString("yyyy-MM-ddTHH:mm:ss.fff")
            ' An empty CAFC is sent as Nothing rather than as an empty string.
            sol.cafc = If(String.IsNullOrEmpty(cafc), Nothing, cafc)
            sol.cantidadFacturas = cantidadFacturas
            ' CLng throws for a non-numeric event code, which the Catch reports as False with the
            ' message in err.
            sol.codigoEvento = CLng(codigoEvento)
            Dim cli = Cliente()
            Dim resp As respuestaRecepcion = cfg.Llamar(cli.InnerChannel, Function() cli.recepcionPaqueteFactura(sol))
            ' mensajeRecepcion is filled before the success check, so the caller sees the
            ' service's description even on refusal.
            mensajeRecepcion = resp.codigoDescripcion
            ' On refusal codigoRecepcion keeps its old value; on success it holds the code to pass
            ' to ValidacionFacturaPaqueteFueraLinea.
            If Not resp.transaccion Then err = Mensajes(resp) : Return False
            codigoRecepcion = resp.codigoRecepcion
            Return True
        Catch ex As Exception
            err = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>True when the tax office has validated every invoice of the package codigoRecepcion.</summary>
    Public Function ValidacionFacturaPaqueteFueraLinea(codigoEmision As Integer, cufd As String, cuis As String, tipoFacturaDocumento As Integer, docSector As Integer,
            codigoRecepcion As String, codigoEvento As String, ByRef err As String, ByRef mensajeRecepcion As String) As Boolean
        Try
            Dim sol = Solicitud(Of solicitudValidacionRecepcion)(codigoEmision, cufd, cuis, tipoFacturaDocumento, docSector)
            sol.codigoRecepcion = codigoRecepcion
            Dim cli = Cliente()
            Dim resp As respuestaRecepcion = cfg.Llamar(cli.InnerChannel, Function() cli.validacionRecepcionPaqueteFactura(sol))
            mensajeRecepcion = resp.codigoDescripcion
            If Not resp.transaccion Then err = Mensajes(resp)
            ' True only for state 908. When transaccion is True but the state is anything else,
            ' the result is False with err unchanged, so mensajeRecepcion is the caller's only
            ' explanation.
            Return resp.transaccion AndAlso resp.codigoEstado = 908
        Catch ex As Exception
            err = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Reverts the voiding of the invoice cuf; revertida tells whether the tax office confirmed it.</summary>
    Public Function reversionAnulacionFactura(codigoEmision As Integer, cufd As String, cuis As String, tipoFacturaDocumento As Integer, docSector As Integer,
                                              cuf As String, ByRef revertida As Boolean, ByRef err As String) As Boolean
        Try
            Dim sol = Solicitud(Of solicitudReversionAnulacion)(codigoEmision, cufd, cuis, tipoFacturaDocumento, docSector)
            sol.cuf = cuf
            Dim cli = Cliente()
            Dim resp As respuestaRecepcion = cfg.Llamar(cli.InnerChannel, Function() cli.reversionAnulacionFactura(sol))
            ' As with voiding, the return value is transaccion alone; revertida also needs state
            ' 907.
            revertida = resp.transaccion AndAlso resp.codigoEstado = 907
            err = Mensajes(resp)
            Return resp.transaccion
        Catch ex As Exception
            err = ex.Message
            Return False
        End Try
    End Function
End Class
