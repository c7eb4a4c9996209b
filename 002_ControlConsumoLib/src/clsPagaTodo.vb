''' <summary>
''' Creates payment charges on a remote payment service, checks their status and lists charges by
''' date, keeping a local CobrosPagaTodo row for each charge. Each public call loads company
''' credentials through clsCredencialesAPI and refuses to go on unless the company id is positive.
''' getCobro first looks for an earlier charge with the same amount and visit or delivery id and
''' asks geStatus for its remote state; that state decides whether to stop, prompt the user or
''' create a new charge. Before creating a charge or querying by date, getToken opens a session and
''' stores its token in the shared token field, which is then copied into the JSON request body.
''' Remote states are mapped to integer codes: 1 pending, 2 paid, 3 expired, 0 unknown, 4 when the
''' user discards a pending charge, 5 when creation or lookup fails, and 6 when a payment was
''' already recorded locally.
''' </summary>
Public Class clsPagaTodo
    ''' <summary>
    ''' Session token shared by getCobro and getXfecha; getToken fills it through a ByRef argument,
    ''' it is copied into request bodies, and failures reset it to an empty string.
    ''' </summary>
    Dim token As String
    ''' <summary>
    ''' Base address that every endpoint path in this class is appended to.
    ''' </summary>
    Private ReadOnly url As String = "https://lyon.pagatodo360.net:4000"
    ''' <summary>
    ''' Posts the user and password as JSON to /SessionRest and returns True only when the reply has
    ''' a "token" property, else False with the reply's "mensaje" or the exception text in Error1.
    ''' Because VB names are case-insensitive, Token here means the parameter, not the field, so the
    ''' field changes only when a caller passes it in.
    ''' </summary>
    Public Function getToken(user As String, psw As String, ByRef Token As String, ByRef Error1 As String) As Boolean
        Try
            Dim oDic As New Dictionary(Of String, Object)
            oDic.Add("pass", psw)
            oDic.Add("user", user)

            Dim client As New Net.WebClient
            client.Headers("content-type") = "application/json"
            ' The dictionary serializes to a flat object {"pass":...,"user":...}; Encoding.Default
            ' is the system's active code page, not necessarily UTF-8.
            Dim data As Byte() = System.Text.Encoding.Default.GetBytes(Newtonsoft.Json.JsonConvert.SerializeObject(oDic, Newtonsoft.Json.Formatting.None))
            Dim result As Byte() = client.UploadData(Me.url & "/SessionRest", "post", data)
            Dim reply As String = System.Text.Encoding.Default.GetString(result)
            Dim jsonR As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(reply)
            Dim childrens As List(Of Newtonsoft.Json.Linq.JToken) = jsonR.Children.ToList
            Dim estado As Boolean = False
            Dim mensaje As String = ""
            ' Any property other than "token" or "mensaje" is ignored; a reply without "token"
            ' counts as a failed login even if it has no message.
            For Each item As Newtonsoft.Json.Linq.JProperty In childrens
                item.CreateReader()
                Select Case item.Name
                    Case "token"
                        estado = True
                        Token = item.Value.ToString
                    Case "mensaje"
                        mensaje = item.Value.ToString
                End Select

            Next
            If estado Then
                client.Dispose()
                Return True
            Else
                client.Dispose()
                Token = ""
                Error1 = mensaje
                Return False
            End If
        Catch ex As Exception
            Token = ""
            Error1 = ex.Message
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Creates a charge for a visit or delivery and returns True when the service accepts it,
    ''' giving the new local id in cobroId and the service's "URL" value in urlResultado. An earlier
    ''' charge with the same amount is checked first: paid stops with False, expired lets a new one
    ''' be made, and any other state asks the user whether to replace it.
    ''' </summary>
    Public Function getCobro(monto As Double, visitaID As Integer, DeliveryID As Integer, ByRef cobroId As Integer, ByRef error1 As String, esManual As Boolean, ByRef urlResultado As String) As Boolean
        ' Str always writes a period as decimal separator and a leading space for positive values,
        ' so 150.5 goes into the filter as " 150.5" whatever the culture; the match is on amount
        ' and either the visit or the delivery id.
        Dim dt2 As DataTable = BD.ConsultaVer("ID", "CobrosPagaTodo", "Monto= " & Str(monto) & " and (VisitaID=" & visitaID & " or DeliveryId=" & DeliveryID & ")")
        Dim estado As Integer
        If dt2.Rows.Count > 0 Then
            cobroId = dt2.Rows(0)(0)
            ' The Boolean result is ignored; if geStatus returns before setting a state, estado
            ' keeps its default 0 and the code falls into the pending branch and prompts the user.
            geStatus(cobroId, estado, error1, monto)
            ' Expired charges only set a message and go on to create a new one; later steps may
            ' overwrite this message.
            If estado = 3 Then
                error1 = "Tenia un cobro que ya expiró, se genero uno nuevo"
            Else
                If estado = 2 Then
                    error1 = "Ya tiene un cobro que fue pagado"
                    Return False
                Else
                    estado = 1
                    ' DefaultButton2 makes No the default, so pressing Enter keeps the existing
                    ' charge and returns False.
                    Dim resultadoMsg As MsgBoxResult = MsgBox("Ya tiene un cobro pendiente de pago, desea generar uno nuevo?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, " QR ")
                    If resultadoMsg = MsgBoxResult.Yes Then
                        BD.ConsultaModificar("CobrosQR", "estado=4", "ID=" & dt2.Rows(0)(0))
                    Else
                        error1 = "ya tiene un cobro generado"
                        Return False
                    End If
                End If
            End If

        End If
        Dim apiUser As String = ""
        Dim apiPassword As String = ""
        Dim api As New clsCredencialesAPI
        Dim idEmpresa As Integer
        Dim opcion As Boolean = False
        Call api.DevolverDataPagotodo(idEmpresa, apiUser, apiPassword, opcion)
        ' Only the positive case continues; zero or a negative id means no usable credentials.
        If idEmpresa > 0 Then
        Else
            error1 = "No hay credenciales"
            Return False
        End If
        'Inicio Codigo'
        If getToken(apiUser, apiPassword, token, error1) Then
            Try
                Dim conceptoAdd As String = ""
                ' Only under this configuration value is a description appended to the receipt
                ' concept.
                If ConfigRennelor.configuration.gStyleBoliches1 = 172 Then
                    Dim oControl As New ControlConsumoLib.ctlConfiguraciones
                    conceptoAdd = oControl.devolverDescripcion()
                End If
                ' Comma-separated values for the insert, in the order of the column list below; a
                ' zero id becomes NULL. With monto 150.5, visitaID 12 and DeliveryID 0 the text is
                ' "1,<date>, 150.5,12,NULL,<bool>", so the new row starts in state 1, pending.
                Dim ins As String = "1," & VariableGeneral.ArmarFecha(Now) & "," & Str(monto) & "," & IIf(visitaID = 0, "NULL", visitaID) & "," & IIf(DeliveryID = 0, "NULL", DeliveryID) & "," & VariableGeneral.armarBolean(esManual)
                ' cobroId is handed to the insert and afterwards serves both as nro_recibo in the
                ' request and as the row key in the failure update.
                BD.ConsultaInsertar3(ins, "CobrosPagaTodo(Estado,fecha,monto,visitaID,DeliveryID,esManual)", cobroId, "")
                ' A single line item whose unit price and subtotal both equal the total amount.
                Dim detalle As New PagototalDetalleClass
                detalle.cantidad = 1
                detalle.descripcion_item = "Cobranza"
                detalle.item = "1"
                detalle.precio_unitario = monto
                detalle.sub_total = monto

                Dim dataPedido As New PagototalClass
                dataPedido.nombres = "Welravio"
                dataPedido.apellido_materno = "Rennelor"
                dataPedido.apellido_paterno = "Rennelor"
                ' The concept names the visit id when positive, else the delivery id, else only
                ' the prefix; Trim removes the trailing space when conceptoAdd is empty.
                dataPedido.concepto_recibo = ((If(visitaID > 0, "Welravio VentaID " & visitaID, If(DeliveryID > 0, "Welravio DeliveryID " & DeliveryID, "Welravio ")) & " " & conceptoAdd).Trim())
                dataPedido.correo = "empresa@correo.example"
                dataPedido.descripcion_general = "Welravio"
                dataPedido.domicilio = "Sin direccion"
                ' idempresa is a String property, so the integer is converted and serialized as a
                ' JSON string.
                dataPedido.idempresa = idEmpresa 'ID Asignado
                dataPedido.moneda = 1
                ' monto is a Single property, so the Double amount is narrowed to single
                ' precision.
                dataPedido.monto = monto
                dataPedido.nit = 12345 'Nit del que paga
                dataPedido.nro_recibo = cobroId  'Numero que usamos ID variable para identificar Cobro
                dataPedido.tipo_documento = 1
                dataPedido.token = token
                dataPedido.valor_documento = 12345
                dataPedido.detalle = {detalle}


                Dim client As New Net.WebClient
                client.Headers("content-type") = "application/json"
                ' The body is built with the system code page, so any non-ASCII text in the
                ' concept is encoded with it.
                Dim data As Byte() = System.Text.Encoding.Default.GetBytes(Newtonsoft.Json.JsonConvert.SerializeObject(dataPedido, Newtonsoft.Json.Formatting.None))
                Dim jsonString As String = System.Text.Encoding.UTF8.GetString(data)
                Dim result As Byte()
                Dim reply As String
                Dim isSuccess As Boolean = False
                Dim mensajeError As String = ""
                Try
                    result = client.UploadData(Me.url & "/PagoRest", "POST", data)
                    reply = System.Text.Encoding.Default.GetString(result)

                    Dim json As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(reply)
                    Dim children As List(Of Newtonsoft.Json.Linq.JToken) = json.Children().ToList()
                    ' Success depends only on an "error" property holding false; if it is absent,
                    ' isSuccess stays False. "Mensaje" and "URL" are matched with this exact
                    ' casing, and urlResultado is set even when the reply reports an error.
                    For Each item As Newtonsoft.Json.Linq.JProperty In children
                        item.CreateReader()
                        Select Case item.Name
                            Case "error"
                                ' A JSON null converts to Nothing, which If treats as False, so a
                                ' null error field also counts as success.
                                If CType(item.Value, Boolean?) Then
                                    isSuccess = False
                                Else
                                    isSuccess = True
                                End If

                            Case "Mensaje"
                                mensajeError = item.Value.ToString()

                            Case "URL"
                                urlResultado = item.Value.ToString
                        End Select
                    Next

                Catch ex As Net.WebException
                    If ex.Response IsNot Nothing Then
                        Dim errorResponse As Net.HttpWebResponse = CType(ex.Response, Net.HttpWebResponse)
                        MsgBox("Error HTTP: " & errorResponse.StatusCode)

                        Using responseStream As IO.Stream = errorResponse.GetResponseStream()
                            Using reader As New IO.StreamReader(responseStream)
                                Dim errorContent As String = reader.ReadToEnd()
                                MsgBox("Detalles del error: " & errorContent)
                            End Using
                        End Using
                    Else
                        MsgBox("Error de WebException: " & ex.Message)
                    End If
                Catch ex As Exception
                    MsgBox("Error general: " & ex.Message)
                End Try

                If isSuccess Then
                    client.Dispose()
                    Return True

                Else

                    ' A charge the service did not accept is marked state 5 locally, and the
                    ' session token is cleared.
                    BD.ConsultaModificar("CobrosPagaTodo", "Estado=5", "id=" & cobroId)
                    error1 = mensajeError
                    client.Dispose()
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
        'Fin Codigo
    End Function

    ''' <summary>
    ''' Looks up a charge on the service by company id and receipt number, sets estado from the
    ''' remote state and writes it to the local row. Returns True when the reply has no error;
    ''' otherwise returns False with the server's error text in error1.
    ''' </summary>
    Public Function geStatus(cobroID As Integer, ByRef estado As Integer, ByRef error1 As String, monto As Double) As Boolean

        Dim apiUser As String = ""
        Dim apiPassword As String = ""
        Dim api As New clsCredencialesAPI
        Dim idEmpresa As Integer
        Dim opcion As Boolean = False
        Call api.DevolverDataPagotodo(idEmpresa, apiUser, apiPassword, opcion)
        If idEmpresa > 0 Then
        Else
            error1 = "No hay credenciales"
            Return False
        End If
        Try

            Dim client As New Net.WebClient
            client.Headers("content-type") = "application/json"
            ' cobroID goes in as nropedido, matching the nro_recibo that getCobro sends when it
            ' creates the charge.
            Dim str1 As String = "idempresa=" & idEmpresa & "&nropedido=" & cobroID
            Dim url As String = Me.url & "/TransaccionPago/buscar/nro-recibo?" & str1
            Dim result() As Byte
            Dim reply As String
            Dim estado1 As Boolean = False
            Dim errorRes As String = ""

            Try
                result = client.DownloadData(url)

                reply = System.Text.Encoding.UTF8.GetString(result)

                ' Unlike the other calls, the reply is decoded as UTF-8 and mapped onto the
                ' Response class.
                Dim respuesta As Response = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Response)(reply)
                Dim msgError As String = ""
                If respuesta.HasError Then
                Else
                    estado1 = True

                End If
                ' Remote text states map to codes: PAGADO 2, PENDIENTE 1, EXPIRADO 3, anything
                ' else 0.
                Select Case respuesta.Data.estado
                    Case "PAGADO"
                        estado = 2
                    Case "PENDIENTE"
                        estado = 1
                    Case "EXPIRADO"
                        estado = 3
                    Case Else
                        estado = 0
                End Select


            Catch ex As Net.WebException
                If ex.Response IsNot Nothing Then
                    Dim errorResponse As Net.HttpWebResponse = CType(ex.Response, Net.HttpWebResponse)
                    Dim statusCode As Integer = errorResponse.StatusCode

                    ' A 400 status sets "400" as the error text, which the body's data field
                    ' replaces when the body parses as ErrorResponse.
                    If statusCode = 400 Then
                        errorRes = "400"
                    End If

                    Using responseStream As IO.Stream = ex.Response.GetResponseStream()
                        Using reader As IO.StreamReader = New IO.StreamReader(responseStream)
                            Dim responseString As String = reader.ReadToEnd()
                            Try
                                Dim errorResponse1 As ErrorResponse = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ErrorResponse)(responseString)
                                errorRes = errorResponse1.data
                            Catch jsonEx As Newtonsoft.Json.JsonException
                                'Handle the case where Data is not a valid JSON string
                            End Try

                        End Using
                    End Using
                Else
                    ' No error text is set here, so error1 ends up empty when no response arrived.
                    Console.WriteLine("No response received from the server.")
                End If
            Catch ex As Exception
                'Handle other possible exceptions
                Console.WriteLine("An error occurred: " & ex.Message)

            End Try
            ' If the remote state is paid, the local state is read first: local 2 turns estado
            ' into 6 and skips the update, so a caller sees 6 for a payment already recorded and 2
            ' for one recorded now. For example remote PAGADO with local 1 writes Estado=2, while
            ' remote PAGADO with local 2 returns 6 and writes nothing.
            If estado1 Then
                Dim estadoActual As Integer = 0

                If estado = 2 Then
                    Dim dt As DataTable = BD.ConsultaVer("Estado", "CobrosPagaTodo", "ID=" & cobroID)
                    If dt.Rows.Count > 0 Then
                        estadoActual = VariableGeneral.NZ(dt.Rows(0)(0), 0)
                    End If
                End If

                If estadoActual = 2 Then
                    estado = 6
                Else
                    BD.ConsultaModificar("CobrosPagaTodo", "Estado=" & estado, "ID=" & cobroID)
                End If
                client.Dispose()
                Return True
            Else

                ' Only this exact server message marks the row state 5 and resets flagSync to
                ' NULL; other errors leave the row unchanged.
                If errorRes = "No existe el Nro. de pedido de la empresa" Then
                    BD.ConsultaModificar("CobrosPagaTodo", "Estado=" & 5 & ",flagSync=NULL", "ID=" & cobroID)
                End If

                client.Dispose()
                error1 = errorRes
                Return False
            End If
        Catch ex As Exception
            ' Errors caught here return False without setting error1.
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Queries the service for state-1 transactions dated from one year ago to today and returns
    ''' True when the reply's error flag is false. The error text stays local, so callers receive
    ''' only the Boolean and the "URL" value in urlResultado.
    ''' </summary>
    Public Function getXfecha(ByRef urlResultado As String) As Boolean

        Dim error1 As String = ""
        Dim apiUser As String = ""
        Dim apiPassword As String = ""
        Dim api As New clsCredencialesAPI
        Dim idEmpresa As Integer
        Dim opcion As Boolean = False
        Call api.DevolverDataPagotodo(idEmpresa, apiUser, apiPassword, opcion)
        If idEmpresa > 0 Then
        Else
            error1 = "No hay credenciales"
            Return False
        End If
        ' The token is requested again before each query, and the field receives it.
        If getToken(apiUser, apiPassword, Me.token, error1) Then
            Try

                Dim client As New Net.WebClient
                client.Headers(System.Net.HttpRequestHeader.ContentType) = "application/json"
                client.Headers(System.Net.HttpRequestHeader.Accept) = "*/*"

                Dim json As String = "{""idempresa"": 276, ""estado"": 1, ""fechaInicial"": ""22/07/2023"", ""fechaFinal"": ""22/11/2025"", ""token"": ""<TOKEN>""}"


                Dim fecha As Date = Date.Today
                fecha = fecha.AddYears(-1)
                ' The invariant culture fixes the two-digit day and month, four-digit year and
                ' slash separators, independent of machine settings.
                Dim fechaInicial As String = fecha.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                fecha = Date.Today
                Dim fechaFinal As String = fecha.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                ' The body is built by string concatenation; the token goes in between quotes as
                ' it was received.
                json = "{""idempresa"": " & idEmpresa & ",
                ""estado"": 1,
                ""fechaInicial"": """ & fechaInicial & """,
                ""fechaFinal"": """ & fechaFinal & """,
                ""token"": """ & Me.token & """}"
                Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(json)


                Dim result As Byte()
                Dim reply As String = ""
                Dim isSuccess As Boolean = False
                Dim mensajeError As String = ""
                Try
                    result = client.UploadData(Me.url & "/TransaccionPago/buscar/fecha", "POST", data)
                    reply = System.Text.Encoding.Default.GetString(result)

                    Dim jsonR As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(reply)
                    Dim children As List(Of Newtonsoft.Json.Linq.JToken) = jsonR.Children().ToList()

                    ' Same response handling as getCobro: success only when an "error" property is
                    ' false or null, with "Mensaje" and "URL" matched by exact casing.
                    For Each item As Newtonsoft.Json.Linq.JProperty In children
                        item.CreateReader()

                        Select Case item.Name
                            Case "error"
                                If CType(item.Value, Boolean?) Then
                                    isSuccess = False
                                Else
                                    isSuccess = True
                                End If

                            Case "Mensaje"
                                mensajeError = item.Value.ToString()
                            Case "URL"
                                urlResultado = item.Value.ToString
                        End Select
                    Next

                Catch ex As Net.WebException
                    If ex.Response IsNot Nothing Then
                        Dim errorResponse As Net.HttpWebResponse = CType(ex.Response, Net.HttpWebResponse)
                        MsgBox("Error HTTP: " & errorResponse.StatusCode)

                        Using responseStream As IO.Stream = errorResponse.GetResponseStream()
                            Using reader As New IO.StreamReader(responseStream)
                                Dim errorContent As String = reader.ReadToEnd()
                                MsgBox("Detalles del error: " & errorContent)
                            End Using
                        End Using
                    Else
                        MsgBox("Error de WebException: " & ex.Message)
                    End If
                Catch ex As Exception
                    MsgBox("Error general: " & ex.Message)
                End Try


                ' On failure the session token is cleared, just as getCobro does.
                If isSuccess Then
                    client.Dispose()
                    Return True

                Else
                    error1 = mensajeError
                    client.Dispose()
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
        'Fin Codigo
    End Function


    ''' <summary>
    ''' Shape of a date-range query body: company id, state filter, dd/MM/yyyy bounds and session
    ''' token.
    ''' </summary>
    Public Class PagototalBusquedaClass
        Public Property idempresa As Integer
        Public Property estado As Integer
        Public Property fechaInicial As String
        Public Property fechaFinal As String
        Public Property token As String
    End Class
    ''' <summary>
    ''' Request body for /PagoRest; with no JsonProperty attributes, the property names become the
    ''' JSON keys exactly as written.
    ''' </summary>
    Public Class PagototalClass
        Public Property apellido_materno As String
        Public Property apellido_paterno As String
        Public Property concepto_recibo As String
        Public Property correo As String
        Public Property descripcion_general As String
        ''' <summary>
        ''' getCobro fills this with a one-element array.
        ''' </summary>
        Public Property detalle As PagototalDetalleClass()
        Public Property domicilio As String
        Public Property idempresa As String
        Public Property moneda As Integer
        Public Property monto As Single
        ''' <summary>
        ''' Long, so getCobro's integer assignment widens without loss.
        ''' </summary>
        Public Property nit As Long
        Public Property nombres As String
        Public Property nro_recibo As Integer
        Public Property tipo_documento As Integer
        Public Property token As String
        Public Property valor_documento As Integer
    End Class
    ''' <summary>
    ''' One receipt line; getCobro sends quantity 1 with price and subtotal equal to the charge
    ''' total.
    ''' </summary>
    Public Class PagototalDetalleClass
        Public Property cantidad As Integer
        Public Property descripcion_item As String
        Public Property item As String 'string(100) NOT NULL,
        Public Property precio_unitario As Single
        Public Property sub_total As Single
    End Class

    ''' <summary>
    ''' JsonProperty maps reply keys that contain spaces or accents onto plain property names;
    ''' geStatus reads only estado.
    ''' </summary>
    Public Class TransactionData
        <Newtonsoft.Json.JsonProperty("Fecha pedido")>
        Public Property Fecha_pedido As String

        <Newtonsoft.Json.JsonProperty("Fecha vencimiento")>
        Public Property Fecha_vencimiento As String

        <Newtonsoft.Json.JsonProperty("Fecha pago")>
        Public Property Fecha_pago As String

        <Newtonsoft.Json.JsonProperty("Hora")>
        Public Property Hora As String

        <Newtonsoft.Json.JsonProperty("Método de pago")>
        Public Property Metodo_de_pago As String

        <Newtonsoft.Json.JsonProperty("estado")>
        Public Property estado As String
    End Class

    ''' <summary>
    ''' Success reply of the status lookup; HasError maps the "error" key, and geStatus treats False
    ''' as a successful lookup.
    ''' </summary>
    Public Class Response
        <Newtonsoft.Json.JsonProperty("data")>
        Public Property Data As TransactionData

        <Newtonsoft.Json.JsonProperty("error")>
        Public Property HasError As Boolean

        <Newtonsoft.Json.JsonProperty("status")>
        Public Property Status As String
    End Class

    ''' <summary>
    ''' Error body of the status lookup, where data holds a message string that geStatus passes back
    ''' as error1 and compares against a fixed text.
    ''' </summary>
    Public Class ErrorResponse
        Public Property data As String

        <Newtonsoft.Json.JsonProperty("error")>
        Public Property HasError As Boolean

        Public Property status As String
    End Class
End Class
