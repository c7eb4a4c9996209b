' Requests payment QR codes from a remote HTTPS payment API, records each one in the local
' CobrosQR table and polls its payment status. getQR and geStatus both load credentials through
' clsCredencialesAPI when Username is still empty, call getToken when TokenExpiracion is not after
' Now, and on an HTTP 401 get a new token and call themselves again. Before creating a code, getQR
' looks in CobrosQR for an earlier QR with the same amount and visit or delivery, and uses
' geStatus to decide whether to replace it, refuse or ask the user. Credentials and the bearer
' token live in instance fields, so they are kept between calls on the same instance.
Imports Newtonsoft.Json
Imports System.IO
Imports System.Drawing
Imports ConfigRennelor
Public Class clsQRmsc
    ''' <summary>
    ''' Stays -1 until the credential load fills it; getQR puts it before the local row ID to build
    ''' qrID, e.g. company 12 and row 345 give "12-345".
    ''' </summary>
    Private CompanyIdRennelor As Integer = -1
    Private Username As String = ""
    Private Pwd As String = ""
    Private ApiKey As String = ""
    ''' <summary>
    ''' Starts at today's midnight, which is never after Now, so the first call requests a token
    ''' unless the credential load replaces this value.
    ''' </summary>
    Private TokenExpiracion As Date = Today
    Private Token As String = ""
    Private ApiKeyCuenta As String = ""
    Private IncluirDelivery As Boolean = False

    ''' <summary>
    ''' Posts username and password as JSON with the apiKey header, then keeps the returned token
    ''' and expiry in the fields and in CredencialesMSC. Returns True only when the response carries
    ''' an objeto. On an HTTP error with a response it only writes to the console and leaves Error1
    ''' unchanged.
    ''' </summary>
    Function getToken(ByRef Error1 As String) As Boolean
        Try
            Dim credenciales As New Dictionary(Of String, Object)
            credenciales.Add("username", Username)
            credenciales.Add("password", Pwd)
            Dim Client As New Net.WebClient
            Client.Headers("apiKey") = ApiKey
            Client.Headers("content-type") = "application/json"
            Dim jsonBytes = System.Text.Encoding.Default.GetBytes(Newtonsoft.Json.JsonConvert.SerializeObject(credenciales))

            Dim response = Client.UploadData("https://sip.mc4.com.bo:8443/autenticacion/v1/generarToken", "post", jsonBytes)
            Dim repString As String = System.Text.Encoding.Default.GetString(response)

            Dim jsonResponse As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(repString)

            Dim respuestaExito As RespuestaTokenExito = Newtonsoft.Json.JsonConvert.DeserializeObject(Of RespuestaTokenExito)(repString)

            ' Success is decided by whether objeto is present, not by codigo.
            If respuestaExito.objeto Is Nothing = False Then
                Token = respuestaExito.objeto.token
                If respuestaExito.objeto.fechaExpiracion Is Nothing Then
                    ' With no expiry from the server, a lifetime of 4 hours less a 2 minute margin
                    ' is assumed, e.g. a token taken at 10:00 is treated as valid until 13:58.
                    TokenExpiracion = DateTime.Now.AddHours(4).AddMinutes(-2)
                Else
                    TokenExpiracion = respuestaExito.objeto.fechaExpiracion.Value
                End If
                ' Stores the token and expiry so the next credential load can reuse them; TextoSQL
                ' doubles any quote in the token.
                BD.ConsultaModificar("CredencialesMSC", "token='" + TextoSQL(respuestaExito.objeto.token) + "', TokenExpiracion=" + VariableGeneral.ArmarFecha(TokenExpiracion))
                Client.Dispose()
                Return True
            Else
                ' On a rejected login the stored token is cleared and its expiry set to today, so
                ' a later load sees it as expired.
                BD.ConsultaModificar("CredencialesMSC", "token='', TokenExpiracion=" + VariableGeneral.ArmarFecha(Today))
                Error1 = respuestaExito.mensaje
                Client.Dispose()
                Return False
            End If
        Catch ex As Net.WebException When ex.Response IsNot Nothing
            Dim httpWebResponse As Net.HttpWebResponse = DirectCast(ex.Response, Net.HttpWebResponse)
            If httpWebResponse.StatusCode = Net.HttpStatusCode.Unauthorized Then
                Console.WriteLine("Error 401: No autorizado. Verifica tus credenciales y permisos.")
            Else
                Console.WriteLine("Código de error HTTP: " & httpWebResponse.StatusCode)
            End If
        Catch ex As Exception
            Error1 = ex.Message
        End Try

        Return False
    End Function
    ''' <summary>
    ''' Doubles single quotes for a SQL string literal, e.g. O'Brien becomes O''Brien;
    ''' Convert.ToString turns Nothing into an empty string.
    ''' </summary>
    Private Shared Function TextoSQL(valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function
    ''' <summary>
    ''' Also doubles backslashes, since MySQL treats them as escapes inside literals, e.g. a\b'
    ''' becomes a\\b''.
    ''' </summary>
    Private Shared Function TextoMysql(valor As Object) As String
        Return Convert.ToString(valor).Replace("\", "\\").Replace("'", "''")
    End Function
    Class RespuestaTokenExito
        Public Property codigo As String
        Public Property mensaje As String
        Public Property objeto As TokenObjeto
        Public Property pageInfo As Object
    End Class
    Class TokenObjeto
        Public Property fechaExpiracion As Date?
        Public Property token As String
    End Class

#Region "Generar QR"
    ''' <summary>
    ''' Fills imageQR, qrID (the "company-row" text) and NombreArchivo (the remote idQr). Returns
    ''' True only when the API returns a QR and the local insert produced a row ID. A manual charge
    ''' with neither visit nor delivery skips the duplicate check.
    ''' </summary>
    Function getQR(monto As Double, visitaID As Integer, DeliveryID As Integer, ByRef imageQR As Image, ByRef qrID As String, ByRef NombreArchivo As String, ByRef error1 As String, esManual As Boolean) As Boolean
        If visitaID = 0 And DeliveryID = 0 And esManual = True Then

        Else
            ' Finds earlier QRs for the same amount tied to this visit or this delivery, newest
            ' first; only the newest row is checked.
            Dim dtCobros As DataTable = BD.ConsultaVer("qrID", "CobrosQR", "Monto= " & Str(monto) & " and (VisitaID=" & visitaID & " or DeliveryId=" & DeliveryID & ")", "qrID desc")
            If dtCobros.Rows.Count > 0 Then
                qrID = dtCobros.Rows(0).Item(0)
                Dim status As Integer
                ' If geStatus fails it leaves status at 0, which falls into the pending branch
                ' below and prompts the user.
                geStatus(qrID, NombreArchivo, status, error1, monto)
                ' An expired QR does not stop the flow: a new one is created and error1 carries
                ' this note even when the call succeeds.
                If status = 3 Then
                    error1 = "Tenia un QR que ya expiró, se genero uno nuevo"
                ElseIf status = 2 Then
                    error1 = "Ya tiene un QR que fue pagado"
                    Return False
                Else
                    ' Any code other than 2 or 3, including 4, 5, 6 or the 0 from a failed check,
                    ' is treated as pending.
                    status = 1
                    Dim resp As MsgBoxResult = MsgBox("Ya tiene un QR pendiente de pago, desea generar uno nuevo?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, " QR ")
                    If resp = MsgBoxResult.Yes Then
                        ' The old row is set to estado 4, the same code geStatus uses for
                        ' INHABILITADO, before a replacement is created.
                        BD.ConsultaModificar("CobrosQR", "estado=4", "qrID='" & TextoSQL(dtCobros.Rows(0).Item(0)) & "'")
                    Else
                        error1 = "ya tiene un QR generado"
                        Return False
                    End If
                End If
            End If
        End If

        If Username.Length = 0 Then
            Dim cnApi As New clsCredencialesAPI
            cnApi.DevolverDataQRMSC(Username, Pwd, ApiKey, TokenExpiracion, Token, ApiKeyCuenta, IncluirDelivery, CompanyIdRennelor)
        End If
        If Username.Length > 0 Then
        Else
            error1 = "No hay credenciales"
            Return False
        End If
        ' The result of getToken is not used here; the Token length check below decides whether to
        ' go on.
        If TokenExpiracion > Now Then
        Else
            getToken(error1)
        End If

        If Token.Length > 0 Then
            Try
                Dim OrdenQRid As Integer = 0
                'Grabar lo siguiente (y obtener el ID del item insertado) en la tablita creada para esto 
                'Id OrdenQRid 
                'monto
                'Fecha-hora
                'Estado:_ iniciado
                Dim ins As String = "NULL,1," & VariableGeneral.ArmarFecha(Now) & "," & Str(monto) & "," & If(visitaID = 0, "NULL", visitaID) & "," & If(DeliveryID = 0, "NULL", DeliveryID) & "," & VariableGeneral.armarBolean(esManual) & ",2"
                Dim campos As String = "CobrosQR(qrID,Estado,fecha,monto,visitaID,DeliveryID,esManual, Proveedor)"
                Dim errstr As String = ""
                BD.ConsultaInsertar3(ins, campos, OrdenQRid, errstr)
                'Para nuestro uso (fuera del QR y para imprimir en el ticket, concatenar el Id-suc, ese sera el numero de QR)
                qrID = CompanyIdRennelor & "-" & OrdenQRid.ToString
                ' Writes the composed qrID back onto the row just inserted, found by its
                ' OrdenesQRid.
                BD.ConsultaModificar("CobrosQR", "qrID='" & TextoSQL(qrID) & "'", "OrdenesQRid= " & OrdenQRid)
                Dim descripcion As String = ""
                ' A description is added to the glosa only in these two styles.
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.restobol Or configuration.gStyleBoliches1 = configuration.styleBolichesId.RestoExpress Then
                    Dim ctlConf As New ctlConfiguraciones
                    descripcion = ctlConf.devolverDescripcion()
                End If
                ' alias is the local qrID, which geStatus later sends to query the same code. The
                ' glosa names the visit if there is one, otherwise the delivery, otherwise only
                ' the prefix; Trim removes the trailing space when the description is empty. The
                ' due date is tomorrow in dd/MM/yyyy and the code is single use.
                Dim objJSON As New QRsolicitudClase With {.alias = qrID, .moneda = "BOB", .detalleGlosa = ((If(visitaID > 0, "Welravio VentaID " & visitaID, If(DeliveryID > 0, "Welravio DeliveryID " & DeliveryID, "Welravio ")) & " " & descripcion).Trim), .monto = monto, .unicoUso = True, .fechaVencimiento = Today.AddDays(1).ToString("dd/MM/yyyy")}
                Dim Client As New Net.WebClient
                Client.Headers("apiKeyServicio") = ApiKeyCuenta
                Client.Headers("Authorization") = "Bearer " + Token
                Client.Headers("content-type") = "application/json"
                Dim jsonBytes = System.Text.Encoding.Default.GetBytes(Newtonsoft.Json.JsonConvert.SerializeObject(objJSON))
                Dim response = Client.UploadData("https://sip.mc4.com.bo:8443/api/v1/generaQr", "post", jsonBytes)
                Dim repString As String = System.Text.Encoding.Default.GetString(response)
                Dim jsonResponse As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(repString)
                Dim jsonProperties = jsonResponse.Children().ToList()
                Dim exito As Boolean = False
                Dim mensaje As String = ""
                Dim imagen As String = ""
                Dim respuestaExito As RespuestaQRRegistro = Newtonsoft.Json.JsonConvert.DeserializeObject(Of RespuestaQRRegistro)(repString)
                ' Failure is decided by a missing objeto, and the server's mensaje is then
                ' returned in error1.
                If respuestaExito.objeto Is Nothing Then
                    mensaje = respuestaExito.mensaje
                Else
                    exito = True
                    NombreArchivo = respuestaExito.objeto.idQr
                    imagen = respuestaExito.objeto.imagenQr
                End If

                If exito Then
                    ' One fixed file in the working folder is overwritten on every call.
                    If File.Exists("QR_Cobro.jpg") Then File.Delete("QR_Cobro.jpg")
                    Dim imag As Image = stringToImage(imagen)

                    ' A failed save is swallowed, so the decoded image is still returned to the
                    ' caller.
                    Try
                        imag.Save("QR_Cobro.jpg")

                    Catch ex As Exception

                    End Try
                    ' Only non-manual QRs are uploaded through clsUploadFilesCloudinary, named by
                    ' the remote idQr.
                    If esManual = False Then
                        Dim cloud1 As New clsUploadFilesCloudinary
                        cloud1.UploadQRToCloudinary("QR_Cobro.jpg", NombreArchivo)
                    End If

                    ' Clone makes a separate copy, so the decoded image can be disposed while the
                    ' caller keeps the copy.
                    imageQR = imag.Clone
                    imag.Dispose()
                    Client.Dispose()
                    Return OrdenQRid > 0
                Else
                    error1 = mensaje
                    Client.Dispose()
                    Token = ""
                    Return False
                End If
            Catch ex As Net.WebException When ex.Response IsNot Nothing
                Dim httpWebResponse As Net.HttpWebResponse = DirectCast(ex.Response, Net.HttpWebResponse)
                If httpWebResponse.StatusCode = Net.HttpStatusCode.Unauthorized Then
                    If getToken(error1) Then
                        Return getQR(monto, visitaID, DeliveryID, imageQR, qrID, NombreArchivo, error1, esManual)
                    Else
                        Return False
                    End If
                Else
                    Console.WriteLine("Código de error HTTP: " & httpWebResponse.StatusCode)
                    Return False
                End If
            Catch ex As Exception
                error1 = ex.Message
                Return False
            End Try
        Else
            error1 = "QR no obtuvo token"
            Return False
        End If
    End Function
    ''' <summary>
    ''' The brackets let the property keep the name alias, which is a Visual Basic keyword, so it is
    ''' serialized as "alias".
    ''' </summary>
    Class QRsolicitudClase
        Public Property [alias] As String
        Public Property detalleGlosa As String
        Public Property monto As Double
        Public Property moneda As String
        Public Property fechaVencimiento As String
        Public Property unicoUso As Boolean
    End Class

    Class RespuestaQRRegistro
        Public Property codigo As String
        Public Property mensaje As String
        Public Property objeto As DetalleQRObjeto
    End Class
    Class DetalleQRObjeto
        Public Property imagenQr As String
        Public Property idQr As String
        Public Property fechaVencimiento As String
        Public Property bancoDestino As String
        Public Property cuentaDestino As String
        Public Property idTransaccion As Integer
    End Class
    ''' <summary>
    ''' Decodes base64 text into an image. The MemoryStream is left open because GDI+ needs its
    ''' source stream for as long as the image exists.
    ''' </summary>
    Function stringToImage(inputString As String) As Bitmap
        Dim imageBytes As Byte() = Convert.FromBase64String(inputString)
        Dim ms As New MemoryStream(imageBytes)
        Dim image1 As Image = Image.FromStream(ms)
        Return image1
    End Function
#End Region

#Region "Status"
    Class RespuestaStatusExito
        Public Property codigo As String
        Public Property mensaje As String
        Public Property objeto As StatusDetalleObjeto
        Public Property pageInfo As Object
    End Class
    Class StatusDetalleObjeto
        Public Property [alias] As String
        Public Property estadoActual As String
        Public Property fechaProcesamiento As String
        Public Property fechaRegistro As String
        Public Property numeroOrdenOriginante As String
        Public Property monto As Decimal?
        Public Property idQr As String
        Public Property moneda As String
        Public Property cuentaCliente As String
        Public Property nombreCliente As String
        Public Property documentoCliente As String
    End Class

    ''' <summary>
    ''' Queries the API by alias and maps estadoActual to local codes: 1 pending, 2 paid, 3 expired,
    ''' 4 disabled, 5 error or unknown, and 6 when the local row already showed the payment. Returns
    ''' True when a state was determined; every code except 1 and 6 is written to CobrosQR.
    ''' </summary>
    Function geStatus(qrID As String, ByRef NombreArchivo As String, ByRef estado As Integer, ByRef error1 As String, monto As Double) As Boolean
        If Username.Length = 0 Then
            Dim cnApi As New clsCredencialesAPI
            cnApi.DevolverDataQRMSC(Username, Pwd, ApiKey, TokenExpiracion, Token, ApiKeyCuenta, IncluirDelivery, CompanyIdRennelor)
        End If
        If Username.Length > 0 Then
        Else
            error1 = "No hay credenciales"
            Return False
        End If
        If TokenExpiracion > Now Then
        Else
            getToken(error1)
        End If

        If Token.Length > 0 Then
            Try
                Dim objJSON As New Dictionary(Of String, Object)
                objJSON.Add("alias", qrID)
                Dim Client As New Net.WebClient
                Client.Headers("apiKeyServicio") = ApiKeyCuenta
                Client.Headers("Authorization") = "Bearer " + Token
                Client.Headers("content-type") = "application/json"
                Dim jsonBytes = System.Text.Encoding.Default.GetBytes(Newtonsoft.Json.JsonConvert.SerializeObject(objJSON))
                Dim response = Client.UploadData("https://sip.mc4.com.bo:8443/api/v1/estadoTransaccion", "post", jsonBytes)
                Dim repString As String = System.Text.Encoding.Default.GetString(response)
                Dim exito As Boolean = False
                Dim mensaje As String = ""
                Dim respuestaExito As RespuestaStatusExito = Newtonsoft.Json.JsonConvert.DeserializeObject(Of RespuestaStatusExito)(repString)
                If respuestaExito.objeto Is Nothing = False Then
                    exito = True
                    NombreArchivo = respuestaExito.objeto.idQr
                    ' NZ turns a missing state into an empty string, which falls to Case Else and
                    ' gives 5.
                    Select Case VariableGeneral.NZ(respuestaExito.objeto.estadoActual, "").ToString.ToUpper
                        Case "PAGADO"
                            estado = 2
                        Case "PENDIENTE"
                            estado = 1
                        Case "INHABILITADO"
                            estado = 4
                        Case "ERROR"
                            estado = 5
                        Case "EXPIRADO"
                            estado = 3
                        Case Else
                            estado = 5
                            mensaje = respuestaExito.objeto.alias
                    End Select
                End If
                ' Code 9999 is read as expired even when no objeto came back.
                If respuestaExito.codigo = "9999" Then
                    exito = True
                    estado = 3
                End If
                If exito Then
                    ' estado0 is read only for a paid result. If the local row is already 2, the
                    ' result becomes 6 and both the update and the MySQL insert are skipped. For
                    ' example, a first PAGADO poll with the local row at 1 stores 2 and inserts
                    ' the MySQL row; a second poll finds 2 and returns 6.
                    Dim estado0 As Integer = 0
                    If estado = 2 Then
                        Dim dtSt As DataTable = BD.ConsultaVer("Estado", "CobrosQR", "qrID='" & TextoSQL(qrID) & "'")
                        If dtSt.Rows.Count > 0 Then
                            estado0 = VariableGeneral.NZ(dtSt.Rows(0).Item(0), 0)
                        End If
                    End If
                    If estado0 = 2 Then
                        estado = 6
                    Else
                        ' A pending result leaves the row as it is.
                        If estado <> 1 Then
                            BD.ConsultaModificar("CobrosQR", "Estado=" & estado, "qrID='" & TextoSQL(qrID) & "'")
                        End If
                        If estado = 2 Then
                            Try
                                Dim ctlConf As New ctlConfiguraciones
                                Dim suc As String = ctlConf.devolverDescripcion()
                                Dim campos As String = ""
                                ' The MySQL row gets CompanyID 0, the current time, the amount,
                                ' the branch description and the qrID; any insert result other
                                ' than 1 is logged.
                                Dim ins As String = 0 & "," & VariableGeneral.ArmarFechaMysql(Now) & "," & Str(monto) & ",'" & TextoMysql(ctlConf.devolverDescripcion()) & "','" & TextoMysql(qrID) & "'"
                                Dim campo As String = "QR(CompanyID, fecha, Monto, Suc, qrIDstr)"
                                Dim Cnt As Integer = 0
                                Dim Result As Integer = BD_Mysql.ConsultaInsertar(ins, campo, Cnt, campos)
                                If Result = 1 Then
                                Else
                                    ' Logging is skipped in the ControlConsumo style, here and in
                                    ' the failure paths below.
                                    If Not configuration.gStyleBoliches1 = configuration.styleBolichesId.ControlConsumo Then
                                        Dim clsLg As New clsLogg
                                        clsLg.Insertar("Mysql QR", "error subiendo " & campos, 0)
                                    End If
                                End If
                            Catch ex As Exception
                                If Not configuration.gStyleBoliches1 = configuration.styleBolichesId.ControlConsumo Then
                                    Dim clsLg As New clsLogg
                                    clsLg.Insertar("Mysql QR", "error subiendo " & ex.Message, 0)
                                End If
                            End Try
                        End If
                    End If
                    Client.Dispose()
                    Return True
                Else
                    If Not configuration.gStyleBoliches1 = configuration.styleBolichesId.ControlConsumo Then
                        Dim clsLg As New clsLogg
                        clsLg.Insertar("CobrosQR", "error verificando " & mensaje, 0)
                    End If
                    If mensaje = "QR id does not exist" Then
                        BD.ConsultaModificar("CobrosQR", "Estado=" & 5 & ",flagSync=NULL", "qrID='" & TextoSQL(qrID) & "'")
                    End If
                    Client.Dispose()
                    error1 = mensaje
                    Return False
                End If
            Catch ex As Net.WebException When ex.Response IsNot Nothing
                Dim httpWebResponse As Net.HttpWebResponse = DirectCast(ex.Response, Net.HttpWebResponse)
                If httpWebResponse.StatusCode = Net.HttpStatusCode.Unauthorized Then
                    If getToken(error1) Then
                        Return geStatus(qrID, NombreArchivo, estado, error1, monto)
                    Else
                        Return False
                    End If
                Else
                    Console.WriteLine("Código de error HTTP: " & httpWebResponse.StatusCode)
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If
    End Function
#End Region
End Class
