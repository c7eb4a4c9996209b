' Wraps the tax office's adjustment-document service for credit and debit notes, following the
' same pattern as the purchase-sale class. Solicitud fills the common request header, and each
' public method adds its own fields, sends through a fresh client and cfg.Llamar, and copies state
' codes into ByRef results. Here the modality comes from cfg rather than from the constructor, and
' the caller again supplies the CUFD and CUIS.
Imports ControlConsumoLib.FactElecNotaCredito

''' <summary>
''' The tax office's adjustment-document service (credit/debit notes): reception, state (1 valid,
''' 2 voided, 3 unknown), voiding and its reversal.
''' </summary>
Public Class clsFactElecSectorDoctoAjuste
    ''' <summary>
    ''' Supplies modality, point of sale, system code, branch, NIT, binding and address; only the
    ''' environment comes from the constructor.
    ''' </summary>
    Private ReadOnly cfg As New clsFactElecConfig
    Private ReadOnly codigoAmbiente As Integer

    Public Sub New(codigoAmbiente As Integer)
        Me.codigoAmbiente = codigoAmbiente
    End Sub

    Private Function Cliente() As ServicioFacturacionDocumentoAjusteClient
        Return New ServicioFacturacionDocumentoAjusteClient(cfg.Enlace, cfg.Direccion("ServicioFacturacionDocumentoAjuste"))
    End Function

    ''' <summary>
    ''' Same header as the purchase-sale requests, except that codigoModalidad is read from cfg.
    ''' </summary>
    Private Function Solicitud(Of T As {solicitudRecepcion, New})(codigoEmision As Integer, cufd As String, cuis As String, tipoFacturaDocumento As Integer, docSector As Integer) As T
        Return New T With {.codigoAmbiente = codigoAmbiente, .codigoDocumentoSector = docSector, .codigoEmision = codigoEmision, .codigoModalidad = cfg.CodigoModalidad,
            .codigoPuntoVenta = cfg.CodigoPuntoVenta, .codigoPuntoVentaSpecified = True, .codigoSistema = cfg.CodigoSistema, .codigoSucursal = cfg.codigoSucursal,
            .cufd = cufd, .cuis = cuis, .nit = cfg.NIT, .tipoFacturaDocumento = tipoFacturaDocumento}
    End Function

    ''' <summary>
    ''' Joins the service's messages as "codigo: descripcion" lines, or returns codigoDescripcion
    ''' (or an empty string) when there is no list.
    ''' </summary>
    Private Shared Function Mensajes(resp As respuestaRecepcion) As String
        If resp.mensajesList Is Nothing Then Return If(resp.codigoDescripcion, "")
        Return String.Join(vbCrLf, resp.mensajesList.Select(Function(m) m.codigo & ": " & m.descripcion))
    End Function

    ''' <summary>
    ''' err is set only when the call throws.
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

    ''' <summary>Sends the compressed note XML; codigoEstado and codigoRecepcion return the tax office's answer.</summary>
    Public Function RecepcionDocumentoAjuste(codigoEmision As Integer, cufd As String, cuis As String, tipoFacturaDocumento As Integer, archivo() As Byte, hashArchivo As String,
                                             docSector As Integer, fechaEnvio As Date, ByRef codigoEstado As Integer, ByRef err As String, ByRef codigoRecepcion As String) As Boolean
        Try
            Dim sol = Solicitud(Of solicitudRecepcionFactura)(codigoEmision, cufd, cuis, tipoFacturaDocumento, docSector)
            sol.archivo = archivo
            sol.hashArchivo = hashArchivo
            sol.fechaEnvio = fechaEnvio.ToString("yyyy-MM-ddTHH:mm:ss.fff")
            Dim cli = Cliente()
            Dim resp As respuestaRecepcion = cfg.Llamar(cli.InnerChannel, Function() cli.recepcionDocumentoAjuste(sol))
            ' codigoEstado is copied before the success test, so callers get it on refusal too.
            codigoEstado = resp.codigoEstado
            ' Success requires transaccion True and a non-empty codigoRecepcion; otherwise err
            ' gets the service's messages.
            If resp.transaccion AndAlso Not String.IsNullOrEmpty(resp.codigoRecepcion) Then
                codigoRecepcion = resp.codigoRecepcion
                Return True
            End If
            err = Mensajes(resp)
            Return False
        Catch ex As Exception
            err = ex.Message
            Return False
        End Try
    End Function

    Public Function ValidacionDocumentoAjuste(codigoEmision As Integer, cufd As String, cuis As String, tipoFacturaDocumento As Integer, docSector As Integer,
                                              cuf As String, ByRef estado As Integer, ByRef err As String) As Boolean
        Try
            Dim sol = Solicitud(Of solicitudVerificacionEstado)(codigoEmision, cufd, cuis, tipoFacturaDocumento, docSector)
            sol.cuf = cuf
            Dim cli = Cliente()
            Dim resp As respuestaRecepcion = cfg.Llamar(cli.InnerChannel, Function() cli.verificacionEstadoDocumentoAjuste(sol))
            ' 690 maps to 1, 691 to 2 and anything else to 3; estado is set even when transaccion
            ' is False, and err is written only in that case.
            Select Case resp.codigoEstado
                Case 690 : estado = 1
                Case 691 : estado = 2
                Case Else : estado = 3
            End Select
            If Not resp.transaccion Then err = Mensajes(resp)
            Return resp.transaccion
        Catch ex As Exception
            err = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' codigoMotivo comes before codigoEmision here, the reverse of AnularFactura1. There is no err
    ''' output: an exception gives False with nothing reported, and anulado keeps its previous
    ''' value.
    ''' </summary>
    Public Function AnularDocumentoAjuste(codigoMotivo As Integer, codigoEmision As Integer, cufd As String, cuis As String, tipoFacturaDocumento As Integer, docSector As Integer,
                                          cuf As String, ByRef anulado As Boolean) As Boolean
        Try
            Dim sol = Solicitud(Of solicitudAnulacion)(codigoEmision, cufd, cuis, tipoFacturaDocumento, docSector)
            sol.codigoMotivo = codigoMotivo
            sol.cuf = cuf
            Dim cli = Cliente()
            Dim resp As respuestaRecepcion = cfg.Llamar(cli.InnerChannel, Function() cli.anulacionDocumentoAjuste(sol))
            ' anulado needs state 905 as well as transaccion; the return value is transaccion
            ' alone.
            anulado = resp.transaccion AndAlso resp.codigoEstado = 905
            Return resp.transaccion
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Like voiding, there is no err parameter, so a thrown exception just returns False.
    ''' </summary>
    Public Function revertirAnulacionDocumentoAjuste(codigoEmision As Integer, cufd As String, cuis As String, tipoFacturaDocumento As Integer, docSector As Integer,
                                                     cuf As String, ByRef revertido As Boolean) As Boolean
        Try
            Dim sol = Solicitud(Of solicitudReversionAnulacion)(codigoEmision, cufd, cuis, tipoFacturaDocumento, docSector)
            sol.cuf = cuf
            Dim cli = Cliente()
            Dim resp As respuestaRecepcion = cfg.Llamar(cli.InnerChannel, Function() cli.reversionAnulacionDocumentoAjuste(sol))
            ' revertido needs state 907; the return value is transaccion alone.
            revertido = resp.transaccion AndAlso resp.codigoEstado = 907
            Return resp.transaccion
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
