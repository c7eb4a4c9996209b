Imports ControlConsumoLib.FactElectCodigos

''' <summary>The tax office's operations service: registration of a significant event (a contingency).</summary>
Public Class clsFacElecOperaciones
    Private ReadOnly cfg As New clsFactElecConfig
    Private ReadOnly codigoAmbiente As Integer

    Public Sub New(codigoAmbiente As Integer)
        Me.codigoAmbiente = codigoAmbiente
    End Sub

    ''' <summary>
    ''' Registers the event (motive, the CUFD it was issued under, its start and end) while cufd is
    ''' the current one; codigoEvento returns the tax office's number of the event, also stored with
    ''' its end in the contingency contingenciaID.
    ''' </summary>
    Public Function RegistroEventoSignificativo(ByRef codigoEvento As String, codigoMotivo As Integer, cuis As String, cufd As String, cufdEvento As String,
                                                inicio As Date, fin As Date, descripcion As String, contingenciaID As Integer) As Boolean
        Try
            Dim sol As New solicitudEventoSignificativo With {.codigoAmbiente = codigoAmbiente, .codigoMotivoEvento = codigoMotivo, .codigoPuntoVenta = cfg.CodigoPuntoVenta,
                .codigoPuntoVentaSpecified = True, .codigoSistema = cfg.CodigoSistema, .codigoSucursal = cfg.codigoSucursal, .cufd = cufd, .cufdEvento = cufdEvento, .cuis = cuis,
                .descripcion = descripcion, .fechaHoraInicioEvento = inicio, .fechaHoraFinEvento = fin, .nit = cfg.NIT}
            Dim cli As New ServicioFacturacionOperacionesClient(cfg.Enlace, cfg.Direccion("FacturacionOperaciones"))
            Dim resp As respuestaListaEventos = cfg.Llamar(cli.InnerChannel, Function() cli.registroEventoSignificativo(sol))
            If Not resp.transaccion Then Return False
            codigoEvento = resp.codigoRecepcionEventoSignificativo.ToString
            BD.ConsultWithOutAlerts("update FactElectFueraLinea set Final = @fin, CodigoRecepcionEvento = @codigo where FactElectFueraLineaID = @id",
                                    New Dictionary(Of String, Object) From {{"fin", fin}, {"codigo", codigoEvento}, {"id", contingenciaID}})
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Looks among the events the tax office holds for the day of inicio for the one of this motive
    ''' that started at inicio, and stores its number and end in the contingency.
    ''' </summary>
    Public Function consultaEventoSignificativo1(ByRef mensaje As String, codigoMotivo As Integer, cuis As String, cufd As String, inicio As Date, contingenciaID As Integer) As Boolean
        Try
            Dim sol As New solicitudConsultaEvento With {.codigoAmbiente = codigoAmbiente, .codigoPuntoVenta = cfg.CodigoPuntoVenta, .codigoPuntoVentaSpecified = True,
                .codigoSistema = cfg.CodigoSistema, .codigoSucursal = cfg.codigoSucursal, .cufd = cufd, .cuis = cuis, .fechaEvento = inicio, .nit = cfg.NIT}
            Dim cli As New ServicioFacturacionOperacionesClient(cfg.Enlace, cfg.Direccion("FacturacionOperaciones"))
            Dim resp As respuestaListaEventos = cfg.Llamar(cli.InnerChannel, Function() cli.consultaEventoSignificativo(sol))
            Dim evento = If(resp.listaCodigos, {}).FirstOrDefault(Function(ev) ev.codigoEvento = codigoMotivo AndAlso Math.Abs((ev.fechaInicio - inicio).TotalSeconds) < 1)
            If evento Is Nothing Then
                mensaje = "Impuestos no tiene registrado el evento"
                Return False
            End If
            BD.ConsultWithOutAlerts("update FactElectFueraLinea set CodigoRecepcionEvento = @codigo, Final = @fin where FactElectFueraLineaID = @id",
                                    New Dictionary(Of String, Object) From {{"codigo", evento.codigoRecepcionEventoSignificativo.ToString}, {"fin", evento.fechaFin}, {"id", contingenciaID}})
            Return True
        Catch ex As Exception
            mensaje = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Registers a new point of sale of the branch; mensaje returns its code, or the tax office's messages.</summary>
    Public Function RegistroPuntoVenta(ByRef mensaje As String, cuis As String, nombre As String, descripcion As String, codigoTipoPuntoVenta As Integer) As Boolean
        Try
            Dim sol As New solicitudRegistroPuntoVenta With {.codigoAmbiente = codigoAmbiente, .codigoModalidad = cfg.CodigoModalidad, .codigoSistema = cfg.CodigoSistema,
                .codigoSucursal = cfg.codigoSucursal, .codigoTipoPuntoVenta = codigoTipoPuntoVenta, .cuis = cuis, .descripcion = descripcion, .nit = cfg.NIT, .nombrePuntoVenta = nombre}
            Dim cli As New ServicioFacturacionOperacionesClient(cfg.Enlace, cfg.Direccion("FacturacionOperaciones"))
            Dim resp As respuestaRegistroPuntoVenta = cfg.Llamar(cli.InnerChannel, Function() cli.registroPuntoVenta(sol))
            mensaje = If(resp.transaccion, resp.codigoPuntoVenta.ToString, String.Join(vbCrLf, If(resp.mensajesList, {}).Select(Function(m) m.descripcion)))
            Return resp.transaccion
        Catch ex As Exception
            mensaje = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Closes the system's operations at this point of sale (after suspending activities).</summary>
    Public Function CierreOperaciones(ByRef mensaje As String, cuis As String) As Boolean
        Try
            Dim sol As New solicitudOperaciones With {.codigoAmbiente = codigoAmbiente, .codigoModalidad = cfg.CodigoModalidad, .codigoPuntoVenta = cfg.CodigoPuntoVenta,
                .codigoPuntoVentaSpecified = True, .codigoSistema = cfg.CodigoSistema, .codigoSucursal = cfg.codigoSucursal, .cuis = cuis, .nit = cfg.NIT}
            Dim cli As New ServicioFacturacionOperacionesClient(cfg.Enlace, cfg.Direccion("FacturacionOperaciones"))
            Dim resp As respuestaCierreSistemas = cfg.Llamar(cli.InnerChannel, Function() cli.cierreOperacionesSistema(sol))
            mensaje = String.Join(vbCrLf, If(resp.mensajesList, {}).Select(Function(m) m.descripcion))
            Return resp.transaccion
        Catch ex As Exception
            mensaje = ex.Message
            Return False
        End Try
    End Function
End Class
