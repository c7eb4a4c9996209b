' Talks to a remote payment service over HTTP with JSON. It obtains a session token, registers a
' charge, checks the state of a charge, and searches transactions over a date range. getCobro is
' the main path. It looks for an earlier row in the CobrosPagaTodo table, asks geStatus for that
' row's remote state, inserts a new row, and posts the charge with that row's key as the receipt
' number. Credentials are read from clsCredencialesAPI on every call, and getCobro and getXfecha
' fetch a fresh token into the shared field before posting. The numeric states kept in the table's
' Estado column are set by getCobro and geStatus.
Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports ControlConsumoLib

Public Class clsPagaTodo
    ''' <summary>
    ''' Filled by getToken through ByRef from getCobro and getXfecha, and blanked again when their
    ''' post fails; geStatus queries without it.
    ''' </summary>
    Private token As String
    ''' <summary>
    ''' Base address set once in the constructor; each request appends its endpoint path to it.
    ''' </summary>
    Private ReadOnly url As String
    ''' <summary>
    ''' Shape of a search by company, state and date range; getXfecha builds the same fields as a
    ''' hand-written JSON string.
    ''' </summary>
    Public Class PagototalBusquedaClass
        Public Property idempresa As Integer
        Public Property estado As Integer
        Public Property fechaInicial As String
        Public Property fechaFinal As String
        Public Property token As String
    End Class
    ''' <summary>
    ''' Body that getCobro posts to /PagoRest. Property names have no JsonProperty mapping, so they
    ''' serialize exactly as written and must match the server's field names. nro_recibo carries the
    ''' local row key, which geStatus later sends back as nropedido.
    ''' </summary>
    Public Class PagototalClass
        Public Property apellido_materno As String
        Public Property apellido_paterno As String
        Public Property concepto_recibo As String
        Public Property correo As String
        Public Property descripcion_general As String
        Public Property detalle As PagototalDetalleClass()
        Public Property domicilio As String
        Public Property idempresa As String
        Public Property moneda As Integer
        Public Property monto As Single
        Public Property nit As Long
        Public Property nombres As String
        Public Property nro_recibo As Integer
        Public Property tipo_documento As Integer
        Public Property token As String
        Public Property valor_documento As Integer
    End Class
    ''' <summary>
    ''' One line item of a charge; getCobro always sends a single item with quantity 1 and unit
    ''' price and subtotal both equal to the amount.
    ''' </summary>
    Public Class PagototalDetalleClass
        Public Property cantidad As Integer
        Public Property descripcion_item As String
        Public Property item As String
        Public Property precio_unitario As Single
        Public Property sub_total As Single
    End Class


    ''' <summary>
    ''' JsonProperty maps response keys that contain spaces and accented letters to valid
    ''' identifiers. Of these fields, only estado is read, by geStatus.
    ''' </summary>
    Public Class TransactionData
        <JsonProperty("Fecha pedido")>
        Public Property Fecha_pedido As String

        <JsonProperty("Fecha vencimiento")>
        Public Property Fecha_vencimiento As String

        <JsonProperty("Fecha pago")>
        Public Property Fecha_pago As String

        <JsonProperty("Hora")>
        Public Property Hora As String

        <JsonProperty("Método de pago")>
        Public Property Metodo_de_pago As String

        <JsonProperty("estado")>
        Public Property estado As String
    End Class

    ''' <summary>
    ''' Envelope of a successful status lookup; geStatus reads HasError and Data.estado.
    ''' </summary>
    Public Class Response
        <JsonProperty("data")>
        Public Property Data As TransactionData

        <JsonProperty("error")>
        Public Property HasError As Boolean

        <JsonProperty("status")>
        Public Property Status As String
    End Class


    ''' <summary>
    ''' Envelope of an error body, where data is a plain message string; geStatus reads it from the
    ''' body of a failed request.
    ''' </summary>
    Public Class ErrorResponse
        Public Property data As String

        <JsonProperty("error")>
        Public Property HasError As Boolean

        Public Property status As String
    End Class
    Public Sub New()
        url = "https://lyon.pagatodo360.net:4000"

    End Sub
    ''' <summary>
    ''' Posts {pass, user} to /SessionRest and scans the top-level properties of the reply. The
    ''' presence of a "token" key, not its value, decides success, and the token is returned through
    ''' ByRef. A lowercase "mensaje" becomes the error text when no token comes back. Network or
    ''' parse exceptions return False with the exception message.
    ''' </summary>
    Public Function getToken(user As String, psw As String, ByRef Token As String, ByRef Error1 As String) As Boolean
        Try

            Dim obj = New Dictionary(Of String, Object)() From {
                {"pass", psw},
                {"user", user}
                }
            Dim WC As New WebClient()
            WC.Headers("content-type") = "application/json"
            Dim rawResponse As Byte()
            Dim rawdata = Encoding.Default.GetBytes(JsonConvert.SerializeObject(obj))
            rawResponse = WC.UploadData(url & "/SessionRest", "post", rawdata)
            Dim RawResp = Encoding.Default.GetString(rawResponse)
            Dim resultadoAlianza = JObject.Parse(RawResp)

            Dim ListaResuladoAlianza = resultadoAlianza.Children().ToList

            Dim valor = False
            Dim Mensaje = ""
            ' The children of a JObject are JProperty nodes, so this cast holds for any
            ' object-shaped reply; a reply that is not an object fails earlier in JObject.Parse.
            For Each Pi As JProperty In ListaResuladoAlianza
                Dim X = Pi.CreateReader
                Select Case Pi.Name
                    Case "token"
                        valor = True
                        Token = Pi.Value.ToString
                    Case "mensaje"
                        Mensaje = Pi.Value.ToString
                End Select
            Next

            If valor Then
                WC.Dispose()
                Return True
            Else
                WC.Dispose()
                ' Blanks the caller's token so a value from an earlier call is not kept after a
                ' refused login.
                Token = ""
                Error1 = Mensaje
                Return False
            End If
        Catch ex As Exception
            Token = ""
            Error1 = ex.Message
        End Try
        ' Reached only from the Catch block, since both branches above return.
        Return False
    End Function
    ''' <summary>
    ''' Returns True and the payment URL in urlResultado when the server accepts the charge. cobroId
    ''' ends up holding the key of the row sent as the receipt number. error1 can carry an
    ''' informational message even when True is returned.
    ''' </summary>
    Public Function getCobro(monto As Double, visitaID As Integer, DeliveryID As Integer, ByRef cobroId As Integer, ByRef error1 As String, esManual As Boolean, ByRef urlResultado As String) As Boolean
        ' Matches an earlier charge of the same amount for either the visit or the delivery. Str
        ' uses a period as the decimal separator and a leading space for positive values, so 25.5
        ' becomes " 25.5".
        Dim d = BD.ConsultaVer("ID", "CobrosPagaTodo", "Monto= " & Str(monto) & " and (VisitaID=" & visitaID & " or DeliveryId=" & DeliveryID & ")")
        If d.Rows.Count > 0 Then
            cobroId = d.Rows(0).Item(0)
            Dim estado As Integer
            ' If the lookup fails before mapping a state, estado keeps its default of 0 and falls
            ' into the pending branch below.
            geStatus(cobroId, estado, error1, monto)
            ' An expired charge (3) is replaced without asking, and the note stays in error1 while
            ' a new charge is created.
            If estado = 3 Then
                error1 = "Tenia un cobro que ya expiró, se genero uno nuevo"
            Else
                If estado = 2 Then
                    error1 = "Ya tiene un cobro que fue pagado"
                    Return False
                End If
                estado = 1
                ' DefaultButton2 makes No the default answer, so pressing Enter keeps the existing
                ' charge and returns False.
                Dim respuesta = MsgBox("Ya tiene un cobro pendiente de pago, desea generar uno nuevo?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, " QR ")

                If respuesta = MsgBoxResult.Yes Then
                    ' The old row is set to state 4 before the new row is inserted, so the
                    ' matching query above finds both rows afterwards.
                    BD.ConsultaModificar("CobrosPagaTodo", "estado=4", "ID=" & d.Rows(0).Item(0))
                Else
                    error1 = "ya tiene un cobro generado"
                    Return False
                End If
            End If
        End If
        Dim pagoTodoUserApi As String = ""
        Dim pagoTodoPasswordApi As String = ""
        Dim pagoTodoIdEmpresa As Integer = 0
        Dim apiCred As New ControlConsumoLib.clsCredencialesAPI
        Dim pagoTodoOpcion As Boolean = False
        ' Fills the company ID, user and password through ByRef; a company ID of 0 or less is
        ' treated as missing credentials.
        apiCred.DevolverDataPagotodo(pagoTodoIdEmpresa, pagoTodoUserApi, pagoTodoPasswordApi, pagoTodoOpcion)
        If pagoTodoIdEmpresa > 0 Then

        Else
            error1 = "No hay credenciales"
            Return False
        End If
        ' A new token is requested for every charge and stored in the shared field, which the
        ' document below embeds in its body.
        If getToken(pagoTodoUserApi, pagoTodoPasswordApi, token, error1) Then
            Try
                Dim descripcionConfig = ""
                ' Only when gStyleBoliches1 equals 172 is a configured description appended to the
                ' receipt concept.
                If ConfigRennelor.configuration.gStyleBoliches1 = 172 Then
                    Dim configBD As New ControlConsumoLib.ctlConfiguraciones
                    descripcionConfig = configBD.devolverDescripcion
                End If

                Dim errorInsertar As String = ""
                ' Inserts the local row with state 1, the current date, the amount, and NULL for a
                ' zero visit or delivery ID. cobroId is handed to the insert and then sent as
                ' nro_recibo, linking the remote charge to this row.
                BD.ConsultaInsertar3("1," + VariableGeneral.ArmarFecha(Now) + "," + Str(monto) + "," &
         IIf(visitaID = 0, "NULL", visitaID) & "," & IIf(DeliveryID = 0, "NULL", DeliveryID) & "," & VariableGeneral.armarBolean(esManual), "CobrosPagaTodo(Estado,fecha,monto,visitaID,DeliveryID,esManual)", cobroId, errorInsertar)

                Dim detalleData As New PagototalDetalleClass With {
        .cantidad = 1,
        .descripcion_item = "Cobranza",
        .item = "1",
        .precio_unitario = monto,
        .sub_total = monto
    }


                ' The concept names the visit first, then the delivery, then neither. For visitaID
                ' 0 and DeliveryID 8 it takes the delivery label followed by 8. Trim removes the
                ' trailing space when descripcionConfig is empty.
                Dim oDocumento As New PagototalClass With {
                    .nombres = "Welravio",
                    .apellido_materno = "Rennelor",
                    .apellido_paterno = "Rennelor",
    .concepto_recibo = (If(visitaID > 0, "Welravio VentaID " & visitaID, If(DeliveryID > 0, "Welravio DeliveryID " & DeliveryID, "Welravio ")) _
        & " " & descripcionConfig).Trim,
    .correo = "cobros@empresa.example",
    .descripcion_general = "Welravio",
    .domicilio = "Sin direccion",
    .idempresa = pagoTodoIdEmpresa,
    .moneda = 1,
    .monto = monto,
    .nit = 12345,
    .nro_recibo = cobroId,
    .tipo_documento = 1,
    .token = token,
    .valor_documento = 12345,
    .detalle = {detalleData}
}

                Dim WC As New WebClient()
                WC.Headers("content-type") = "application/json"
                Dim rawdata = Encoding.Default.GetBytes(JsonConvert.SerializeObject(oDocumento))
                Dim Realdata = Encoding.UTF8.GetString(rawdata)
                Dim valor = False
                Dim Mensaje = ""

                Try
                    ' Success requires an "error" property that is false. A reply without that key
                    ' leaves valor False. "Mensaje" is matched with a capital M here, unlike
                    ' getToken.
                    Dim rawResponse As Byte() = WC.UploadData(url & "/PagoRest", "POST", rawdata)
                    Dim RawResp = Encoding.Default.GetString(rawResponse)

                    ' Parse the response manually
                    Dim resultadoAlianza As JObject = JObject.Parse(RawResp)
                    Dim ListaResuladoAlianza As List(Of JToken) = resultadoAlianza.Children().ToList()

                    ' Process the properties manually
                    For Each Pi As JProperty In ListaResuladoAlianza
                        Dim X As JsonReader = Pi.CreateReader()
                        Select Case Pi.Name
                            Case "error"
                                ' Handle "error" property
                                If Pi.Value Then
                                    valor = False
                                Else
                                    valor = True
                                End If
                            Case "Mensaje"
                                ' Handle "Mensaje" property
                                Mensaje = Pi.Value.ToString()
                            Case "URL"
                                ' Handle "URL" property
                                urlResultado = Pi.Value.ToString()
                        End Select
                    Next

                Catch ex As WebException
                    ' Manejar errores relacionados con la solicitud web
                    If ex.Response IsNot Nothing Then
                        ' The user sees the HTTP status and body, while valor stays False, so
                        ' control continues to the failure branch that marks the row.
                        Dim errorResponse As HttpWebResponse = DirectCast(ex.Response, HttpWebResponse)
                        MsgBox("Error HTTP: " & errorResponse.StatusCode)

                        ' Leer y mostrar el contenido del cuerpo de la respuesta del servidor
                        Using responseStream As Stream = errorResponse.GetResponseStream()
                            Using reader As New StreamReader(responseStream)
                                Dim responseText As String = reader.ReadToEnd()
                                MsgBox("Detalles del error: " & responseText)
                            End Using
                        End Using
                    Else
                        MsgBox("Error de WebException: " & ex.Message)
                    End If
                Catch ex As Exception
                    ' Manejar otros tipos de excepciones
                    MsgBox("Error general: " & ex.Message)
                End Try


                ' On success the new row keeps state 1 until geStatus reports a later state.
                If valor Then
                    WC.Dispose()
                    Return True

                Else
                    ' A refused or failed post marks the newly inserted row with state 5 and
                    ' clears the token before returning the server message.
                    BD.ConsultaModificar("CobrosPagaTodo", "Estado=" & 5, "id=" & cobroId)
                    error1 = Mensaje
                    WC.Dispose()
                    token = ""
                    Return False
                End If
            Catch ex As Exception
                error1 = ex.Message
                Return False
            End Try
        Else
            error1 = "No obtuvo token"
            Return False
        End If

    End Function

    ''' <summary>
    ''' Queries a charge by receipt number and maps its text state: PAGADO gives 2, PENDIENTE gives
    ''' 1, EXPIRADO gives 3, and anything else gives 0. The code is written to the row, except that
    ''' a row already at 2 is left unchanged and 6 is returned instead. A message of "No existe el
    ''' Nro. de pedido de la empresa" in a failed reply marks the row 5.
    ''' </summary>
    Public Function geStatus(cobroID As Integer, ByRef estado As Integer, ByRef error1 As String, monto As Double) As Boolean
        Dim pagoTodoUserApi As String = ""
        Dim pagoTodoPasswordApi As String = ""
        Dim pagoTodoIdEmpresa As Integer = 0
        Dim apiCred As New ControlConsumoLib.clsCredencialesAPI
        Dim pagoTodoOpcion As Boolean = False
        apiCred.DevolverDataPagotodo(pagoTodoIdEmpresa, pagoTodoUserApi, pagoTodoPasswordApi, pagoTodoOpcion)
        If pagoTodoIdEmpresa > 0 Then

        Else
            error1 = "No hay credenciales"
            Return False
        End If
        Try


            Dim WC As New WebClient()
            WC.Headers("content-type") = "application/json"

            Dim rawResponse As Byte()
            ' The local row key travels as nropedido, for example idempresa=10&nropedido=55.
            Dim Buscador = "idempresa=" & pagoTodoIdEmpresa & "&nropedido=" & cobroID
            Dim urlBusqueda = url & "/TransaccionPago/buscar/nro-recibo?" & Buscador


            Dim valor = False
            Dim Mensaje = ""

            Try
                ' Realizar la solicitud GET
                rawResponse = WC.DownloadData(urlBusqueda)

                ' Convertir la respuesta a string
                Dim jsonString = Encoding.UTF8.GetString(rawResponse)

                ' Deserializar el JSON en el objeto Response
                Dim response = JsonConvert.DeserializeObject(Of Response)(jsonString)

                ' Acceder a los datos
                Dim tipoDeDeposito = ""

                ' valor only records the error flag; the state mapping below runs whether or not
                ' the server reported an error.
                If Not response.HasError Then

                    valor = True

                End If
                Select Case response.Data.estado
                    Case "PAGADO"
                        estado = 2
                    Case "PENDIENTE"
                        estado = 1
                    Case "EXPIRADO"
                        estado = 3
                    Case Else
                        estado = 0
                End Select

            Catch ex As WebException
                If ex.Response IsNot Nothing Then
                    Dim errorResponse As HttpWebResponse = DirectCast(ex.Response, HttpWebResponse)
                    Dim statusCode As Integer = CInt(errorResponse.StatusCode)

                    ' A 400 status sets the message to "400", but that is replaced by the body's
                    ' data field whenever the body parses as ErrorResponse.
                    If statusCode = 400 Then
                        Mensaje = "400"
                    End If

                    Using stream As Stream = ex.Response.GetResponseStream()
                        Using reader As New StreamReader(stream)
                            Dim errorText As String = reader.ReadToEnd()

                            Try
                                ' Deserializar el JSON en el objeto ErrorResponse
                                Dim errorResponse1 = JsonConvert.DeserializeObject(Of ErrorResponse)(errorText)

                                ' Personalizar el mensaje de error
                                Mensaje = errorResponse1.data

                            Catch jsonEx As JsonException
                                ' Ignorar errores de deserialización de JSON
                            End Try
                        End Using
                    End Using
                Else
                    ' Manejar el caso donde no hay respuesta del servidor
                    Console.WriteLine("No response received from the server.")
                End If
            Catch ex As Exception
                ' Manejar cualquier otra excepción
                Console.WriteLine("An error occurred: " & ex.Message)
            End Try


            ' For example, the remote state is PAGADO and the row already holds 2: estado becomes
            ' 6 and nothing is written. If the row held 1, the row is updated to 2 and 2 is
            ' returned, so callers can tell a newly seen payment from one already recorded.
            If valor Then
                Dim estadoAnterior = 0
                If estado = 2 Then


                    Dim tabla = BD.ConsultaVer("Estado", "CobrosPagaTodo", "ID=" & cobroID)
                    If tabla.Rows.Count > 0 Then
                        estadoAnterior = VariableGeneral.NZ(tabla.Rows(0).Item(0), 0)
                    End If
                End If

                If estadoAnterior = 2 Then
                    estado = 6

                Else
                    BD.ConsultaModificar("CobrosPagaTodo", "Estado=" & estado, "ID=" & cobroID)

                End If

                WC.Dispose()
                Return True
            Else
                ' Only this exact server text marks the row as state 5 and resets flagSync; any
                ' other failure leaves the row as it was.
                If Mensaje = "No existe el Nro. de pedido de la empresa" Then

                    BD.ConsultaModificar("CobrosPagaTodo", "Estado=" & 5 & ",flagSync=NULL", "ID=" & cobroID)
                End If

                WC.Dispose()
                error1 = Mensaje

                Return False
            End If
        Catch ex As Exception
            ' This outer handler returns False without setting error1.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Posts a one-year search for transactions in state 1 and returns any URL from the reply.
    ''' error1 is local here, so the caller only sees True or False, with no reason for a failure.
    ''' </summary>
    Public Function getXfecha(ByRef urlResultado As String) As Boolean
        Dim error1 As String = ""
        Dim pagoTodoUserApi As String = ""
        Dim pagoTodoPasswordApi As String = ""
        Dim pagoTodoIdEmpresa As Integer = 0

        Dim apiCred As New ControlConsumoLib.clsCredencialesAPI
        Dim pagoTodoOpcion As Boolean = False
        apiCred.DevolverDataPagotodo(pagoTodoIdEmpresa, pagoTodoUserApi, pagoTodoPasswordApi, pagoTodoOpcion)

        If pagoTodoIdEmpresa > 0 Then

        Else
            error1 = "No hay credenciales"
            Return False
        End If

        If getToken(pagoTodoUserApi, pagoTodoPasswordApi, token, error1) Then
            Try
                Dim WC As New WebClient()
                WC.Headers(HttpRequestHeader.ContentType) = "application/json"
                WC.Headers(HttpRequestHeader.Accept) = "*/*"


                Dim rawdata = "{""idempresa"": 276, ""estado"": 1, ""fechaInicial"": ""22/07/2023"", ""fechaFinal"": ""22/11/2025"", ""token"": ""<TOKEN>""}"
                Dim rawresponse As Byte()
                ' The window runs from one year before today up to today, both day-first with
                ' slashes and formatted with the invariant culture, so month names or separators
                ' do not follow the machine's locale.
                Dim bucarDesde = DateAndTime.Today.AddYears(-1).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                Dim bucarHasta = DateAndTime.Today.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                ' The body is built by concatenation, so the token is placed between quotes as is.
                ' The numeric company ID and state are written without quotes.
                rawdata = "{""idempresa"": " & pagoTodoIdEmpresa & ",
                ""estado"": 1,
                ""fechaInicial"": """ & bucarDesde & """,
                ""fechaFinal"": """ & bucarHasta & """,
                ""token"": """ & token & """}"

                Dim oUser As Byte() = Encoding.UTF8.GetBytes(rawdata)

                Dim valor = False
                Dim Mensaje = ""
                Dim RawResp = ""
                Try
                    rawresponse = WC.UploadData(url & "/TransaccionPago/buscar/fecha", "POST", oUser)
                    RawResp = Encoding.Default.GetString(rawresponse)

                    ' Parse the response manually
                    Dim resultadoAlianza As JObject = JObject.Parse(RawResp)
                    Dim ListaResuladoAlianza As List(Of JToken) = resultadoAlianza.Children().ToList()

                    ' Process the properties manually
                    For Each Pi As JProperty In ListaResuladoAlianza
                        Dim X As JsonReader = Pi.CreateReader()
                        Select Case Pi.Name
                            Case "error"
                                ' Handle "error" property
                                If Pi.Value Then
                                    valor = False
                                Else
                                    valor = True
                                End If
                            Case "Mensaje"
                                ' Handle "Mensaje" property
                                Mensaje = Pi.Value.ToString()
                            Case "URL"
                                ' Handle "URL" property
                                urlResultado = Pi.Value.ToString()
                        End Select
                    Next

                Catch ex As WebException
                    ' Manejar errores relacionados con la solicitud web
                    If ex.Response IsNot Nothing Then
                        Dim errorResponse As HttpWebResponse = DirectCast(ex.Response, HttpWebResponse)
                        MsgBox("Error HTTP: " & errorResponse.StatusCode)

                        ' Leer y mostrar el contenido del cuerpo de la respuesta del servidor
                        Using responseStream As Stream = errorResponse.GetResponseStream()
                            Using reader As New StreamReader(responseStream)
                                Dim responseText As String = reader.ReadToEnd()
                                MsgBox("Detalles del error: " & responseText)
                            End Using
                        End Using
                    Else
                        MsgBox("Error de WebException: " & ex.Message)
                    End If
                Catch ex As Exception
                    ' Manejar otros tipos de excepciones
                    MsgBox("Error general: " & ex.Message)
                End Try
                ' Uses the same success rule as getCobro: an "error" property that is false.
                ' Otherwise the message is set, the WebClient is disposed and the token is
                ' blanked.
                If valor Then
                    WC.Dispose()
                    Return True
                End If
                error1 = Mensaje
                WC.Dispose()
                token = ""
                Return False
            Catch ex As Exception
                error1 = ex.Message
                Return False
            End Try
        Else
            error1 = "No obtuvo token"
            Return False
        End If
    End Function

End Class
