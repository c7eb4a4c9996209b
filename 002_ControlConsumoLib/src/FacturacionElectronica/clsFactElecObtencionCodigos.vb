' Gets and caches the two codes every tax-office request needs: the system CUIS, kept with its
' validity in the FactElectConfiguracion row, and the CUFD, one row per request in FactElectCUFD
' with a FechaDesde/FechaHasta window. ObtenerCUFD first looks for a stored CUFD through Vigente
' and asks the service only when none covers the date. Asking needs a CUIS, so it calls
' ObtenerCUIS, which reuses the stored one until its validity passes. verificarNIT1 also goes
' through ObtenerCUIS. Each service call builds a fresh client from cfg and runs through
' cfg.Llamar inside a Try, so a failure comes back as False or -1.
Imports ControlConsumoLib.FactElectCodigos

''' <summary>
''' The tax office's codes: the system's CUIS (kept in FactElectConfiguracion) and the daily CUFD
''' (kept in FactElectCUFD with its validity), and the NIT check.
''' </summary>
Public Class clsFactElecObtencionCodigos
    ''' <summary>
    ''' Settings source for every request: binding, service address, modality, system code, branch,
    ''' point of sale and NIT are all read from it, while the environment code comes from the
    ''' constructor.
    ''' </summary>
    Private ReadOnly cfg As New clsFactElecConfig
    Private ReadOnly codigoAmbiente As Integer

    ''' <summary>
    ''' codigoAmbiente is copied into every request this instance builds; it is never read from cfg.
    ''' </summary>
    Public Sub New(codigoAmbiente As Integer)
        Me.codigoAmbiente = codigoAmbiente
    End Sub

    ''' <summary>
    ''' A new client per call, built from cfg's binding and the address stored under the
    ''' FacturacionCodigos key; no client is kept between calls.
    ''' </summary>
    Private Function Cliente() As ServicioFacturacionCodigosClient
        Return New ServicioFacturacionCodigosClient(cfg.Enlace, cfg.Direccion("FacturacionCodigos"))
    End Function

    ''' <summary>The stored CUIS while it is valid, else a new one from the tax office.</summary>
    Public Function ObtenerCUIS(ByRef cuis As String, codigoPuntoVenta As Integer) As Boolean
        ' Reuse check: the row must belong to the current configuration and CUISVigencia must be
        ' later than the local clock, so a CUIS that expires exactly now counts as expired.
        Dim dt As DataTable = BD.ConsultaVer("select CUIS from FactElectConfiguracion where ConfiguracionID = @id and CUISVigencia > @ahora",
                                             New Dictionary(Of String, Object) From {{"id", VariableGeneral.gConfiguracionID}, {"ahora", Now}})
        ' A row whose CUIS is NULL or empty falls through to a new request, the same as no row.
        If dt.Rows.Count > 0 AndAlso VariableGeneral.NZ(dt.Rows(0)(0), "") <> "" Then
            cuis = dt.Rows(0)(0)
            Return True
        End If
        Try
            ' Here the point of sale is the caller's argument, while the CUFD and NIT paths pass
            ' cfg.CodigoPuntoVenta.
            Dim sol As New solicitudCuis With {.codigoAmbiente = codigoAmbiente, .codigoModalidad = cfg.CodigoModalidad, .codigoPuntoVenta = codigoPuntoVenta,
                .codigoPuntoVentaSpecified = True, .codigoSistema = cfg.CodigoSistema, .codigoSucursal = cfg.codigoSucursal, .nit = cfg.NIT}
            Dim cli = Cliente()
            Dim resp As respuestaCuis = cfg.Llamar(cli.InnerChannel, Function() cli.cuis(sol))
            ' An answer without a code leaves cuis untouched and stores nothing.
            If resp Is Nothing OrElse String.IsNullOrEmpty(resp.codigo) Then Return False
            cuis = resp.codigo
            ' The new code and the service's fechaVigencia replace the stored pair, so the next
            ' call within that validity returns without a request.
            BD.ConsultWithOutAlerts("update FactElectConfiguracion set CUIS = @cuis, CUISVigencia = @hasta where ConfiguracionID = @id",
                                    New Dictionary(Of String, Object) From {{"cuis", cuis}, {"hasta", resp.fechaVigencia}, {"id", VariableGeneral.gConfiguracionID}})
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The CUFD valid at fecha: the stored one, or (for the present time, or when forzarNuevo) a new
    ''' one asked of the tax office and stored from now until its validity ends.
    ''' </summary>
    Public Function ObtenerCUFD(ByRef codigoCUFD As String, ByRef codigoControl As String, fecha As Date, Optional ByRef cufdID As Integer = 0, Optional forzarNuevo As Boolean = False, Optional sinMensaje As Boolean = False) As Boolean
        ' forzarNuevo skips both the stored lookup and the one-hour window and always asks for a
        ' new code.
        If Not forzarNuevo Then
            Dim dt As DataTable = Vigente(fecha)
            ' The newest stored row covering fecha wins; cufdID is filled from the table only on
            ' this path.
            If dt.Rows.Count > 0 Then
                codigoCUFD = dt.Rows(0)("CodigoCUFD")
                codigoControl = dt.Rows(0)("CodigoControl")
                cufdID = dt.Rows(0)("FactElectCUFDID")
                Return True
            End If
            ' No stored CUFD covers fecha, so a new one is requested only when fecha lies within
            ' 60 minutes of now, before or after. Example: fecha three hours ago gives False
            ' without contacting the service; fecha twenty minutes ago asks for a new code, which
            ' is stored from Now onward.
            If Math.Abs((fecha - Now).TotalMinutes) > 60 Then Return False
        End If
        Dim cuis As String = ""
        ' The CUFD request must carry a CUIS, so failing to get one ends here with False and no
        ' message.
        If Not ObtenerCUIS(cuis, cfg.CodigoPuntoVenta) Then Return False
        Try
            Dim sol As New solicitudCufd With {.codigoAmbiente = codigoAmbiente, .codigoModalidad = cfg.CodigoModalidad, .codigoPuntoVenta = cfg.CodigoPuntoVenta,
                .codigoPuntoVentaSpecified = True, .codigoSistema = cfg.CodigoSistema, .codigoSucursal = cfg.codigoSucursal, .cuis = cuis, .nit = cfg.NIT}
            Dim cli = Cliente()
            Dim resp As respuestaCufd = cfg.Llamar(cli.InnerChannel, Function() cli.cufd(sol))
            ' With sinMensaje False, the service's messages are shown one per line in a message
            ' box before returning False; a Nothing answer shows nothing.
            If resp Is Nothing OrElse String.IsNullOrEmpty(resp.codigo) Then
                If Not sinMensaje AndAlso resp IsNot Nothing AndAlso resp.mensajesList IsNot Nothing Then MsgBox(String.Join(vbCrLf, resp.mensajesList.Select(Function(m) m.descripcion)))
                Return False
            End If
            Dim err As String = ""
            ' The new row starts at Now, not at fecha, and ends at the service's fechaVigencia;
            ' Vigente finds it for later dates inside that window. cufdID and err are passed along
            ' to ConsultaInsertar3.
            BD.ConsultaInsertar3("@conf, @pv, @cufd, @control, @desde, @hasta", "FactElectCUFD(ConfiguracionID, CodigoPuntoVenta, CodigoCUFD, CodigoControl, FechaDesde, FechaHasta)", cufdID, err,
                                 New Dictionary(Of String, Object) From {{"conf", VariableGeneral.gConfiguracionID}, {"pv", cfg.CodigoPuntoVenta}, {"cufd", resp.codigo},
                                 {"control", resp.codigoControl}, {"desde", Now}, {"hasta", resp.fechaVigencia}})
            codigoCUFD = resp.codigo
            codigoControl = resp.codigoControl
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same lookup as the stored path of ObtenerCUFD, without asking the service.
    ''' </summary>
    Public Function HayCUFDvigente(fecha As Date) As Boolean
        Return Vigente(fecha).Rows.Count > 0
    End Function

    ''' <summary>
    ''' fechaFin keeps its value when no row has that ID.
    ''' </summary>
    Public Sub obtenerFechaFinCUFD(cufdID As Integer, ByRef fechaFin As Date)
        Dim dt As DataTable = BD.ConsultaVer("select FechaHasta from FactElectCUFD where FactElectCUFDID = @id", New Dictionary(Of String, Object) From {{"id", cufdID}})
        If dt.Rows.Count > 0 Then fechaFin = dt.Rows(0)(0)
    End Sub

    ''' <summary>1: the tax office knows the NIT; 0: it answered that it doesn't (err says why); other: no answer.</summary>
    Public Function verificarNIT1(nit As String, ByRef err As String) As Integer
        Dim cuis As String = ""
        Try
            ' Without a CUIS the result is -1 and err is left unchanged.
            If Not ObtenerCUIS(cuis, cfg.CodigoPuntoVenta) Then Return -1
            ' CLng(nit) throws for an empty or non-numeric NIT; the Catch turns that into -1 with
            ' the conversion message in err.
            Dim sol As New solicitudVerificarNit With {.codigoAmbiente = codigoAmbiente, .codigoModalidad = cfg.CodigoModalidad, .codigoSistema = cfg.CodigoSistema,
                .codigoSucursal = cfg.codigoSucursal, .cuis = cuis, .nit = cfg.NIT, .nitParaVerificacion = CLng(nit)}
            Dim cli = Cliente()
            Dim resp As respuestaVerificarNit = cfg.Llamar(cli.InnerChannel, Function() cli.verificarNit(sol))
            ' transaccion True means the NIT was found; anything else is 0, with the service's
            ' descriptions joined by commas when it sent any.
            If resp.transaccion Then Return 1
            If resp.mensajesList IsNot Nothing Then err = String.Join(", ", resp.mensajesList.Select(Function(m) m.descripcion))
            Return 0
        Catch ex As Exception
            err = ex.Message
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Half-open window FechaDesde &lt;= fecha &lt; FechaHasta, filtered by configuration and cfg's
    ''' point of sale; sorting FechaDesde descending with limit 1 picks the most recent row when
    ''' windows overlap.
    ''' </summary>
    Private Function Vigente(fecha As Date) As DataTable
        Return BD.ConsultaVer("select FactElectCUFDID, CodigoCUFD, CodigoControl from FactElectCUFD where ConfiguracionID = @conf and CodigoPuntoVenta = @pv and FechaDesde <= @f and FechaHasta > @f order by FechaDesde desc limit 1",
                              New Dictionary(Of String, Object) From {{"conf", VariableGeneral.gConfiguracionID}, {"pv", cfg.CodigoPuntoVenta}, {"f", fecha}})
    End Function
End Class
