''' <summary>
''' The keys the program keeps for the payment, delivery and loyalty services (one Credenciales*
''' table each). The courier service calls (QuestTag) have no service here: they report that
''' nothing was done.
''' </summary>
Public Class clsCredencialesAPI
    ''' <summary>
    ''' Message that the courier calls below hand back in their text argument. Those calls do
    ''' nothing else.
    ''' </summary>
    Private Const SinServicio As String = "No hay conexion con el servicio de motos"

    ''' <summary>
    ''' Builds SELECT * on the table, with an optional WHERE clause and LIMIT 1, and returns the
    ''' first row or Nothing. The where text is appended right after WHERE, so it may also carry an
    ''' ORDER BY, as DevolverDataPedidosYa1 does.
    ''' </summary>
    Private Shared Function Fila(tabla As String, Optional where As String = "", Optional parametros As Dictionary(Of String, Object) = Nothing) As DataRow
        Dim dt As DataTable = BD.ConsultaVer("SELECT * FROM " & tabla & If(where.Length > 0, " WHERE " & where, "") & " LIMIT 1", parametros)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
    End Function
    ''' <summary>
    ''' A null column becomes "".
    ''' </summary>
    Private Shared Function Texto(r As DataRow, columna As String) As String
        Return VariableGeneral.NZ(r(columna), "").ToString
    End Function
    ''' <summary>
    ''' Nonzero is True. A null reads as 0, so it gives False.
    ''' </summary>
    Private Shared Function Bool(r As DataRow, columna As String) As Boolean
        Return CInt(VariableGeneral.NZ(r(columna), 0)) <> 0
    End Function

    ''' <summary>
    ''' Each DevolverData* function fills its ByRef arguments from the first row of its own
    ''' credentials table and returns True. When the table has no rows it returns False and leaves
    ''' the arguments as they were.
    ''' </summary>
    Public Function DevolverDataQRbnb(ByRef companyID As Integer, ByRef accountId As String, ByRef authorizationId As String, ByRef incluirDelivery As Boolean, ByRef destinationAccountId As Integer) As Boolean
        Dim r As DataRow = Fila("CredencialesQR")
        If r Is Nothing Then Return False
        companyID = VariableGeneral.NZ(r("CompanyID"), 0)
        accountId = Texto(r, "AccountID")
        authorizationId = Texto(r, "AuthorizationID")
        incluirDelivery = Bool(r, "IncluirDelivery")
        destinationAccountId = VariableGeneral.NZ(r("DestinationAccountID"), 0)
        Return True
    End Function
    Public Function DevolverDataQRMSC(ByRef usuario As String, ByRef pwd As String, ByRef apiKey As String, ByRef tokenExpiracion As Date, ByRef token As String, ByRef apiKeyCuenta As String, ByRef incluirDelivery As Boolean, ByRef companyID As Integer) As Boolean
        Dim r As DataRow = Fila("CredencialesMSC")
        If r Is Nothing Then Return False
        usuario = Texto(r, "Username")
        pwd = Texto(r, "Pwd")
        apiKey = Texto(r, "ApiKey")
        ' A null expiry becomes today's date.
        tokenExpiracion = VariableGeneral.NZ(r("TokenExpiracion"), Today)
        token = Texto(r, "token")
        apiKeyCuenta = Texto(r, "ApiKeyCuenta")
        incluirDelivery = Bool(r, "IncluirDelivery")
        companyID = VariableGeneral.NZ(r("CompanyID"), 0)
        Return True
    End Function
    Public Function DevolverDataEconomico(ByRef companyID As Integer, ByRef usuario As String, ByRef pwd As String, ByRef cuenta As String, ByRef incluirDelivery As Boolean) As Boolean
        Dim r As DataRow = Fila("CredencialesEconomico")
        If r Is Nothing Then Return False
        companyID = VariableGeneral.NZ(r("CompanyID"), 0)
        usuario = Texto(r, "Username")
        pwd = Texto(r, "Pwd")
        cuenta = Texto(r, "Cuenta")
        incluirDelivery = Bool(r, "IncluirDelivery")
        Return True
    End Function
    Public Function DevolverDataPagotodo(ByRef idEmpresa As Integer, ByRef apiUser As String, ByRef apiPassword As String, ByRef incluirDelivery As Boolean) As Boolean
        Dim r As DataRow = Fila("CredencialesPagaTodo")
        If r Is Nothing Then Return False
        idEmpresa = VariableGeneral.NZ(r("IdEmpresa"), 0)
        apiUser = Texto(r, "ApiUser")
        apiPassword = Texto(r, "ApiPassword")
        incluirDelivery = Bool(r, "IncluirDelivery")
        Return True
    End Function
    ''' <summary>
    ''' Reads only an active row (Activo=1). As a Sub it gives no sign when there is none: the
    ''' caller's arguments simply keep their values.
    ''' </summary>
    Public Sub DevolverDataQRupones(ByRef sucursalID As Integer, ByRef clienteSecret As String, ByRef clientUser As String, ByRef password As String, ByRef marcasID As String)
        Dim r As DataRow = Fila("CredencialesQRupones", "Activo=1")
        If r Is Nothing Then Exit Sub
        sucursalID = VariableGeneral.NZ(r("SucursalID"), 0)
        clienteSecret = Texto(r, "ClienteSecret")
        clientUser = Texto(r, "ClientUser")
        password = Texto(r, "Password")
        marcasID = Texto(r, "MarcasID")
    End Sub
    ''' <summary>
    ''' Like the Sub above, it returns no result flag. With no row, the arguments are left
    ''' unchanged.
    ''' </summary>
    Public Sub DevolverDataFidelizacionLatam(ByRef clientID As String, ByRef secretKey As String, ByRef apiKey As String)
        Dim r As DataRow = Fila("CredencialesFidelizacion")
        If r Is Nothing Then Exit Sub
        clientID = Texto(r, "ClientID")
        secretKey = Texto(r, "SecretKey")
        apiKey = Texto(r, "ApiKey")
    End Sub
    ''' <summary>The keys of the PedidosYa office (the configuration's first when oficinaID is 0); False when there are none.</summary>
    Public Function DevolverDataPedidosYa1(ByRef clientID As String, ByRef clientSecret As String, ByRef usuario As String, ByRef password As String, ByRef environment As String, ByRef shopperUserID As String, ByRef oficinaID As Integer) As Boolean
        ' With oficinaID above 0, the row with that PedidosYaID is taken. Otherwise it takes the
        ' lowest PedidosYaID among rows of the current configuration or of no configuration. Both
        ' parameters are always passed, though each filter uses one. Example: oficinaID 0 under
        ' configuration 3 picks the lowest PedidosYaID among rows whose ConfiguracionID is 3 or
        ' null.
        Dim r As DataRow = Fila("CredencialesPedidosYa", If(oficinaID > 0, "PedidosYaID=@o", "ConfiguracionID=@c OR ConfiguracionID IS NULL") & " ORDER BY PedidosYaID", Parametros("@o", oficinaID, "@c", VariableGeneral.gConfiguracionID))
        If r Is Nothing Then Return False
        clientID = Texto(r, "ClientID")
        clientSecret = Texto(r, "ClientSecret")
        usuario = Texto(r, "Username")
        password = Texto(r, "Password")
        environment = Texto(r, "Environment")
        shopperUserID = Texto(r, "ShopperUserID")
        ' Writes back the id of the office actually chosen, so a caller that passed 0 learns which
        ' office was used.
        oficinaID = VariableGeneral.NZ(r("PedidosYaID"), 0)
        Return True
    End Function
    Public Function DevolverPedidosYa() As DataTable
        ' Lists all offices ordered by PedidosYaID. The secret and password columns are not
        ' selected.
        Return BD.ConsultaVer("PedidosYaID, NombreLocal, ClientID, Environment, ImprimirTicket", "CredencialesPedidosYa", "", "PedidosYaID")
    End Function
    ''' <summary>The offices integrated through the platform's API.</summary>
    Public Function DevolverPedidosYaRemoteIDAPI() As DataTable
        ' Only offices whose Environment is exactly 'API'.
        Return BD.ConsultaVer("PedidosYaID, NombreLocal, RemoteID", "CredencialesPedidosYa", "Environment='API'", "PedidosYaID")
    End Function
    Public Function DevolverDataPatio(ByRef remoteID As String, ByRef keyRestaurant As String) As Boolean
        ' There is no ORDER BY, so with several rows the database decides which one comes back.
        ' DevolverPatios lists them all.
        Dim r As DataRow = Fila("CredencialesPatio")
        If r Is Nothing Then Return False
        remoteID = Texto(r, "RemoteID")
        keyRestaurant = Texto(r, "KeyRestaurant")
        Return True
    End Function
    Public Function DevolverPatios() As DataTable
        Return BD.ConsultaVer("ID, Descripcion, RemoteID, KeyRestaurant", "CredencialesPatio", "", "ID")
    End Function
    Public Function DevolverDataTapeke(ByRef keyRestaurant As String, ByRef authHead As String) As Boolean
        Dim r As DataRow = Fila("CredencialesTapeke")
        If r Is Nothing Then Return False
        keyRestaurant = Texto(r, "KeyRestaurant")
        authHead = Texto(r, "AuthHead")
        Return True
    End Function
    ''' <summary>
    ''' The only place in this class that reads the QuestTag column. The courier methods below do
    ''' not take or use it.
    ''' </summary>
    Public Function DevolverDataRestomenu(ByRef clientID As String, ByRef clientSecret As String, ByRef credenciales As String, ByRef tamanoEsProd As Boolean, ByRef datosBancarios As String, ByRef questTag As String) As Boolean
        Dim r As DataRow = Fila("CredencialesRestomenu")
        If r Is Nothing Then Return False
        clientID = Texto(r, "ClientID")
        clientSecret = Texto(r, "ClientSecret")
        credenciales = Texto(r, "Credenciales")
        tamanoEsProd = Bool(r, "TamanoEsProd")
        datosBancarios = Texto(r, "DatosBancarios")
        questTag = Texto(r, "QuestTag")
        Return True
    End Function

    ''' <summary>Logs in to the courier service: there is none here.</summary>
    Public Sub DevolverDataTelbeTec()
    End Sub
    ''' <summary>Refreshes the courier state of the open delivery orders; returns the service's answer ("" without service).</summary>
    Public Function getQuestTagOrdenesActivas() As String
        Return ""
    End Function
    ''' <summary>
    ''' Always False, and repartidorQtID is left unchanged.
    ''' </summary>
    Public Function asignarRepartidorAPedido(qtID As String, ByRef repartidorQtID As Object) As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Always fails and puts the no-service message in mensaje.
    ''' </summary>
    Public Function cancelarOrden(qtID As Object, ByRef mensaje As String) As Boolean
        mensaje = SinServicio
        Return False
    End Function
    ''' <summary>
    ''' Always False; nombre and telefono are not set.
    ''' </summary>
    Public Function getRepartidorInfo(repartidorID As Integer, ByRef nombre As String, ByRef telefono As String) As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Ignores every argument and always fails, with the no-service message in errores.
    ''' </summary>
    Public Function crearNuevaCarrera(ordenNro As Integer, carrera As Integer, nombre As String, telefono As String, direccion As String, montoPedido As String, montoDelivery As String,
                                      hora As Date, lat As String, lon As String, factura As String, nit As String, ByRef errores As String) As Boolean
        errores = SinServicio
        Return False
    End Function
End Class
