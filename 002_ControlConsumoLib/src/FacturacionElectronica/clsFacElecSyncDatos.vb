' Pulls the tax office's synchronisation lists into local tables and checks the PC's clock. Every
' public method goes through Pedir, which first obtains a CUIS for the configured point of sale.
' It then builds one request from clsFactElecConfig, calls the given operation through Llamar, and
' hands back the typed response only when its transaction flag is set. Catalogue results then go
' to Reemplazar, which deletes this configuration's rows and inserts the received ones, so a sync
' replaces rather than merges. Parametric lists share one table and are told apart by Tipo, while
' SyncMetodoPago and checkFechaHora write nothing to the database.
Imports ControlConsumoLib.FactElectSync

''' <summary>
''' Synchronises the tax office's catalogues of this taxpayer (activities, invoice legends, units,
''' products and services) into the FactElect tables, and checks the PC's clock against its time.
''' </summary>
Public Class clsFacElecSyncDatos
    ''' <summary>
    ''' The configuration row is read when this object is built. Requests take the NIT, branch,
    ''' point of sale and system code from it, but the environment comes from the constructor
    ''' argument, not from the row's CodigoAmbiente.
    ''' </summary>
    Private ReadOnly cfg As New clsFactElecConfig
    Private ReadOnly codigoAmbiente As Integer

    Public Sub New(codigoAmbiente As Integer)
        Me.codigoAmbiente = codigoAmbiente
    End Sub

    ''' <summary>
    ''' Generic over the response type so each sync gets its own typed list back; T must derive from
    ''' respuestaConfiguracion, which supplies transaccion and mensajesList. Returns Nothing on any
    ''' failure: no CUIS, an exception, a Nothing response or transaccion False. Failures show a
    ''' message box only when mostrarMensajes is True; otherwise they are silent.
    ''' </summary>
    Private Function Pedir(Of T As respuestaConfiguracion)(operacion As Func(Of ServicioFacturacionSincronizacionClient, solicitudSincronizacion, T), mostrarMensajes As Boolean) As T
        Try
            Dim cuis As String = ""
            ' ObtenerCUIS runs before every request; without a CUIS no request is sent and Nothing
            ' is returned.
            If Not New clsFactElecObtencionCodigos(codigoAmbiente).ObtenerCUIS(cuis, cfg.CodigoPuntoVenta) Then Return Nothing
            Dim sol As New solicitudSincronizacion With {.codigoAmbiente = codigoAmbiente, .codigoPuntoVenta = cfg.CodigoPuntoVenta, .codigoPuntoVentaSpecified = True,
                .codigoSistema = cfg.CodigoSistema, .codigoSucursal = cfg.codigoSucursal, .cuis = cuis, .nit = cfg.NIT}
            Dim cli As New ServicioFacturacionSincronizacionClient(cfg.Enlace, cfg.Direccion("FacturacionSincronizacion"))
            ' The lambda closes over cli and sol so Llamar can run the call inside the operation
            ' scope where the apikey header is attached.
            Dim resp As T = cfg.Llamar(cli.InnerChannel, Function() operacion(cli, sol))
            If resp IsNot Nothing AndAlso resp.transaccion Then Return resp
            ' Reached only when the response is missing or not a transaction; the null-conditional
            ' keeps a Nothing response from throwing here.
            If mostrarMensajes AndAlso resp?.mensajesList IsNot Nothing Then MsgBox(String.Join(vbCrLf, resp.mensajesList.Select(Function(m) m.descripcion)))
        Catch ex As Exception
            If mostrarMensajes Then MsgBox(ex.Message)
        End Try
        Return Nothing
    End Function

    ' Replaces this configuration's rows of the table (of the kind tipo, in FactElectParametricas) with the ones received.
    Private Shared Sub Reemplazar(tabla As String, columnas As String, filas As IEnumerable(Of Object()), Optional tipo As String = Nothing)
        ' One dictionary serves the delete and every insert, and each row overwrites the column
        ' entries by name. Tipo is added even when Nothing because the SQL only refers to it when
        ' a kind is given.
        Dim p As New Dictionary(Of String, Object) From {{"conf", VariableGeneral.gConfiguracionID}, {"Tipo", tipo}}
        ' With tipo "TipoMoneda" the statement becomes "delete from FactElectParametricas where
        ' ConfiguracionID = @conf and Tipo = @Tipo", so other kinds in the shared table are kept.
        BD.ConsultWithOutAlerts("delete from " & tabla & " where ConfiguracionID = @conf" & If(tipo Is Nothing, "", " and Tipo = @Tipo"), p)
        ' The names serve both as the insert's column list and as its parameter names, so each
        ' row's array must follow this order; "Codigo,Descripcion" binds @Codigo to fila(0) and
        ' @Descripcion to fila(1).
        Dim nombres As String() = columnas.Split(","c)
        ' An empty list leaves the table with no rows for this configuration, because the delete
        ' has already run.
        For Each fila In filas
            For i As Integer = 0 To nombres.Length - 1
                p(nombres(i)) = fila(i)
            Next
            ' For FactElectLeyes this reads "insert into FactElectLeyes (ConfiguracionID,
            ' CodigoActividad,Descripcion) values (@conf, @CodigoActividad, @Descripcion)".
            BD.ConsultWithOutAlerts("insert into " & tabla & " (ConfiguracionID, " & If(tipo Is Nothing, "", "Tipo, ") & columnas & ") values (@conf, " & If(tipo Is Nothing, "", "@Tipo, ") & "@" & String.Join(", @", nombres) & ")", p)
        Next
    End Sub

    ''' <summary>
    ''' When Pedir fails this returns False before Reemplazar runs, so the previous catalogue
    ''' survives a failed call; the same holds for the other sync methods.
    ''' </summary>
    Public Function SyncActividades(Optional mostrarMensajes As Boolean = False) As Boolean
        Dim resp = Pedir(Function(c, s) c.sincronizarActividades(s), mostrarMensajes)
        If resp Is Nothing Then Return False
        Reemplazar("FactElectActividades", "Codigo,Descripcion,TipoActividad", resp.listaActividades.Select(Function(a) New Object() {a.codigoCaeb, a.descripcion, a.tipoActividad}))
        Return True
    End Function

    Public Function SyncLeyes(Optional mostrarMensajes As Boolean = False) As Boolean
        Dim resp = Pedir(Function(c, s) c.sincronizarListaLeyendasFactura(s), mostrarMensajes)
        If resp Is Nothing Then Return False
        Reemplazar("FactElectLeyes", "CodigoActividad,Descripcion", resp.listaLeyendas.Select(Function(l) New Object() {l.codigoActividad, l.descripcionLeyenda}))
        Return True
    End Function

    Public Function SyncUnidadMedida(Optional mostrarMensajes As Boolean = False) As Boolean
        Dim resp = Pedir(Function(c, s) c.sincronizarParametricaUnidadMedida(s), mostrarMensajes)
        If resp Is Nothing Then Return False
        ' codigoClasificador is converted with CInt here, while the parametric lists store it as
        ' received.
        Reemplazar("FactElectUnidadesMedidas", "Codigo,Descripcion", resp.listaCodigos.Select(Function(u) New Object() {CInt(u.codigoClasificador), u.descripcion}))
        Return True
    End Function

    Public Function SyncCodigoProductos(Optional mostrarMensajes As Boolean = False) As Boolean
        Dim resp = Pedir(Function(c, s) c.sincronizarListaProductosServicios(s), mostrarMensajes)
        If resp Is Nothing Then Return False
        Reemplazar("FactElectProductosServicios", "CodigoActividad,CodigoProducto,Descripcion", resp.listaCodigos.Select(Function(p) New Object() {p.codigoActividad, p.codigoProducto, p.descripcionProducto}))
        Return True
    End Function

    ''' <summary>Fills metodos (Codigo, Descripcion) with the tax office's payment methods.</summary>
    Public Function SyncMetodoPago(metodos As DataTable, mostrarMensajes As Boolean) As Boolean
        ' Rows are appended to the caller's table, which must already have two columns in the
        ' order code, description. Nothing is cleared first, so filling the same table twice
        ' duplicates every method.
        Dim resp = Pedir(Function(c, s) c.sincronizarParametricaTipoMetodoPago(s), mostrarMensajes)
        If resp Is Nothing Then Return False
        For Each m In resp.listaCodigos
            metodos.Rows.Add(CInt(m.codigoClasificador), m.descripcion)
        Next
        Return True
    End Function

    ''' <summary>1: the PC's clock is within 5 minutes of the tax office's; 0: it is not (sMsgReturn says by how much); -1: no answer.</summary>
    Public Function checkFechaHora(ByRef sMsgReturn As String) As Integer
        ' Passes False so no message box appears; a failure is reported only through sMsgReturn
        ' and -1.
        Dim resp = Pedir(Function(c, s) c.sincronizarFechaHora(s), False)
        If resp Is Nothing Then
            sMsgReturn = "No se pudo obtener la fecha y hora de Impuestos"
            Return -1
        End If
        ' Parsing with the invariant culture keeps the result independent of the PC's regional
        ' date settings. Text that does not parse throws out of this method, since it has no
        ' handler.
        Dim siat As Date = Date.Parse(resp.fechaHora, Globalization.CultureInfo.InvariantCulture)
        ' The gap is taken in absolute value, so a clock ahead or behind is treated alike. A tax
        ' office time of 10:00:00 against a local 10:04:59 gives 4.98 minutes and returns 1;
        ' against 10:05:30 it gives 5.5 and returns 0.
        If Math.Abs((siat - Now).TotalMinutes) <= 5 Then Return 1
        ' Both times are reported rather than the gap. Now is read again here, so the local time
        ' shown can differ slightly from the one compared above.
        sMsgReturn = "Impuestos: " & siat.ToString("dd/MM/yyyy HH:mm:ss") & ", esta computadora: " & Now.ToString("dd/MM/yyyy HH:mm:ss")
        Return 0
    End Function

    ' One of the tax office's parametric lists, kept in FactElectParametricas under its kind.
    Private Function Parametrica(tipo As String, operacion As Func(Of ServicioFacturacionSincronizacionClient, solicitudSincronizacion, respuestaListaParametricas)) As Boolean
        Dim resp = Pedir(operacion, False)
        If resp Is Nothing Then Return False
        Reemplazar("FactElectParametricas", "Codigo,Descripcion", resp.listaCodigos.Select(Function(c) New Object() {c.codigoClasificador, c.descripcion}), tipo)
        Return True
    End Function

    Public Function SyncEventos() As Boolean
        Return Parametrica("EventosSignificativos", Function(c, s) c.sincronizarParametricaEventosSignificativos(s))
    End Function

    Public Function SyncMensajesServicio() As Boolean
        Return Parametrica("MensajesServicios", Function(c, s) c.sincronizarListaMensajesServicios(s))
    End Function

    Public Function SyncMotivosAnulacion() As Boolean
        Return Parametrica("MotivoAnulacion", Function(c, s) c.sincronizarParametricaMotivoAnulacion(s))
    End Function

    Public Function SyncPaises() As Boolean
        Return Parametrica("PaisOrigen", Function(c, s) c.sincronizarParametricaPaisOrigen(s))
    End Function

    Public Function SyncTipoDocumentoSector() As Boolean
        Return Parametrica("TipoDocumentoSector", Function(c, s) c.sincronizarParametricaTipoDocumentoSector(s))
    End Function

    Public Function SyncTipoHabitacion() As Boolean
        Return Parametrica("TipoHabitacion", Function(c, s) c.sincronizarParametricaTipoHabitacion(s))
    End Function

    Public Function SyncTipoMoneda() As Boolean
        Return Parametrica("TipoMoneda", Function(c, s) c.sincronizarParametricaTipoMoneda(s))
    End Function

    Public Function SyncTipoPuntoVenta() As Boolean
        Return Parametrica("TipoPuntoVenta", Function(c, s) c.sincronizarParametricaTipoPuntoVenta(s))
    End Function

    Public Function SyncTiposDocumentosIdentidad() As Boolean
        Return Parametrica("TipoDocumentoIdentidad", Function(c, s) c.sincronizarParametricaTipoDocumentoIdentidad(s))
    End Function

    Public Function SyncTiposEmision() As Boolean
        Return Parametrica("TipoEmision", Function(c, s) c.sincronizarParametricaTipoEmision(s))
    End Function

    Public Function SyncTiposFactura() As Boolean
        Return Parametrica("TiposFactura", Function(c, s) c.sincronizarParametricaTiposFactura(s))
    End Function

    Public Function SyncActvividadDocumentoSectores() As Boolean
        ' Unlike the other catalogues, this one stores three columns, including the sector's type,
        ' in a table of its own.
        Dim resp = Pedir(Function(c, s) c.sincronizarListaActividadesDocumentoSector(s), False)
        If resp Is Nothing Then Return False
        Reemplazar("FactElectActividadesDocumentoSector", "CodigoActividad,CodigoDocumentoSector,TipoDocumentoSector",
                   resp.listaActividadesDocumentoSector.Select(Function(a) New Object() {a.codigoActividad, a.codigoDocumentoSector, a.tipoDocumentoSector}))
        Return True
    End Function
End Class
