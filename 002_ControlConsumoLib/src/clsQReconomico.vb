' Creates and tracks payment QR codes through a REST gateway and mirrors each QR's lifecycle in
' the local CobrosQR table. getToken, getQR and geStatus each first pass the credential fields to
' the credentials helper when Username is still empty, so one instance loads them once. A caller
' gets a bearer token from getToken and passes it to getQR and geStatus. getQR itself calls
' geStatus to decide whether an earlier QR for the same sale or delivery blocks a new one. Paid
' QRs found by geStatus are also copied to a MySQL QR table.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class clsQReconomico
    ''' <summary>
    ''' These fields start empty and are handed to clsCredencialesAPI.DevolverDataEconomico on first
    ''' use; an empty Username afterwards is how the methods detect that no credentials are
    ''' available.
    ''' </summary>
    Dim CompanyID As Integer = 0
    Dim Username As String = ""
    Dim PwdEncriptada As String = ""
    Dim CuentaEncriptada As String = ""
    Dim IncluirDelivery As Boolean = False
    Dim urlPiloto As String = "https://apimktdesa.bancavive.com.bo/ApiGateway/"
    ''' <summary>
    ''' Base address for every request in this class; each endpoint path is appended to it.
    ''' </summary>
    Dim url As String = "https://apimkt.baneco.com.bo/ApiGateway/"

    Public Class RespuestaTokenExito
        Public Property codigo As String
        Public Property mensaje As String
        Public Property objeto As TokenObjeto
        Public Property pageInfo As Object
    End Class

    Public Class TokenObjeto
        Public Property fechaExpiracion As DateTime?
        Public Property token As String
    End Class

    Public Class QRRequest
        Public Property qrId As String
    End Class

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function TextoSql(valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Also doubles backslashes, because MySQL treats a backslash as an escape inside string
    ''' literals by default, e.g. a\b'c becomes a\\b''c.
    ''' </summary>
    Private Function TextoMysql(valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Encryption is done remotely: text and key are URL-encoded into a GET on the gateway's
    ''' encrypt endpoint and the body is returned.
    ''' </summary>
    Public Function Encryp(text As String, llave As String) As String
        Try

            Dim textEncoded As String = System.Net.WebUtility.UrlEncode(text)
            Dim llaveEncoded As String = System.Net.WebUtility.UrlEncode(llave)

            Dim url1 As String = $"{url}api/authentication/encrypt?text={textEncoded}&aesKey={llaveEncoded}"
            ' Crear una instancia de WebClient
            Using client As New Net.WebClient()
                ' Hacer la petición GET y obtener la respuesta
                Dim response As String = client.DownloadString(url1)
                ' The gateway answers with a JSON string, so the surrounding double quotes are
                ' stripped, e.g. "abc" in quotes becomes abc.
                Return response.Trim(""""c)
            End Using
        Catch ex As Net.WebException When ex.Response IsNot Nothing
            Dim response As Net.HttpWebResponse = DirectCast(ex.Response, Net.HttpWebResponse)
            If response.StatusCode = Net.HttpStatusCode.Unauthorized Then
                Console.WriteLine("Error 401: No autorizado. Verifica tus credenciales y permisos.")
            Else
                Console.WriteLine("Código de error HTTP: " & response.StatusCode)
            End If
        Catch ex As Exception
            ' Capturar cualquier otra excepción
            Console.WriteLine("Ocurrió un error: " & ex.Message)
        End Try

        ' Every failure path ends here, so callers receive an empty string instead of an exception
        ' and must check for it.
        Return ""
    End Function
    ''' <summary>
    ''' Mirrors Encryp against the decrypt endpoint, with the same quote trimming and the same empty
    ''' result on failure.
    ''' </summary>
    Public Function Desencryp(text As String, llave As String) As String
        Try
            Dim textEncoded As String = System.Net.WebUtility.UrlEncode(text)
            Dim llaveEncoded As String = System.Net.WebUtility.UrlEncode(llave)
            Dim url1 As String = $"{url}api/authentication/decrypt?text={textEncoded}&aesKey={llaveEncoded}"
            ' Crear una instancia de WebClient
            Using client As New Net.WebClient()
                ' Hacer la petición GET y obtener la respuesta
                Dim response As String = client.DownloadString(url1)
                Return response.Trim(""""c)
            End Using
        Catch ex As Net.WebException When ex.Response IsNot Nothing

            Dim response As Net.HttpWebResponse = DirectCast(ex.Response, Net.HttpWebResponse)
            If response.StatusCode = Net.HttpStatusCode.Unauthorized Then
                Console.WriteLine("Error 401: No autorizado. Verifica tus credenciales y permisos.")
            Else
                Console.WriteLine("Código de error HTTP: " & response.StatusCode)
            End If
        Catch ex As Exception
            Console.WriteLine("Ocurrió un error: " & ex.Message)
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Posts the user name and encrypted password as JSON to the authenticate endpoint and returns
    ''' the bearer token through the ByRef argument; Error1 is only written on failure.
    ''' </summary>
    Public Function getToken(ByRef Error1 As String, ByRef token As String) As Boolean
        Try

            If Username.Length = 0 Then
                Dim objTocken As New clsCredencialesAPI
                objTocken.DevolverDataEconomico(CompanyID, Username, PwdEncriptada, CuentaEncriptada, IncluirDelivery)

            End If
            Dim obj = New With {.userName = Username, .password = PwdEncriptada}
            ' Serializar el objeto a JSON
            Dim json As String = JsonConvert.SerializeObject(obj)
            Dim urlrequest As String = url + "api/authentication/authenticate"
            Using client As New Net.WebClient()
                client.Headers(Net.HttpRequestHeader.ContentType) = "application/json"
                ' Enviar la solicitud POST y obtener la respuesta
                Dim response As String = client.UploadString(urlrequest, "POST", json)
                ' Analizar la respuesta JSON
                Dim responseData As JObject = JObject.Parse(response)

                ' Extraer el valor de "responseCode"
                Dim responseCode As Int32 = responseData("responseCode").Value(Of Int32)()
                ' The gateway signals success in the body with responseCode 0, not only through
                ' the HTTP status.
                If responseCode = 0 Then
                    ' Extraer el valor de "token"
                    token = responseData("token").ToString()
                    Return True
                Else
                    token = ""
                    Dim mensaje As String = responseData("message").ToString()
                    Error1 = $"Error: {mensaje}"
                    Return False
                End If
            End Using
        Catch ex As Net.WebException When ex.Response IsNot Nothing
            ' A non-success HTTP status arrives as a WebException carrying the response, so only
            ' its status code is reported; errors without a response fall to the general handler.
            Dim response As Net.HttpWebResponse = DirectCast(ex.Response, Net.HttpWebResponse)
            Error1 = $"Error HTTP: {response.StatusCode}"
            Return False
        Catch ex As Exception
            Error1 = $"Error: {ex.Message}"
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns True only when the gateway issued a QR and its CobrosQR row was inserted; the image,
    ''' qrID and file name come back through the ByRef arguments.
    ''' </summary>
    Public Function getQR(monto As Double, visitaID As Integer, DeliveryID As Integer, ByRef imageQR As Image, ByRef qrID As String, ByRef NombreArchivo As String, ByRef error1 As String, esManual As Boolean, token As String) As Boolean
        If Username.Length = 0 Then
            Dim objTocken As New clsCredencialesAPI
            objTocken.DevolverDataEconomico(CompanyID, Username, PwdEncriptada, CuentaEncriptada, IncluirDelivery)
        End If
        ' Checked again after the load attempt, because the helper may leave Username empty.
        If Username.Length <= 0 Then
            error1 = "No hay credenciales"
            Return False
        End If
        If token.Length > 0 Then
            ' A manual charge with no sale and no delivery has nothing to match against, so the
            ' duplicate check is skipped.
            If visitaID = 0 And DeliveryID = 0 And esManual = True Then

            Else
                ' Finds earlier QRs with the same amount for this sale or delivery; Str always
                ' writes a period as decimal separator, e.g. Str(25.5) gives " 25.5", and sorting
                ' by qrID descending puts the chosen row first.
                Dim dtCheck As DataTable = ConsultaVer("qrID", "CobrosQR", "Monto= " & Str(monto) & " and (VisitaID=" & visitaID & " or DeliveryId=" & DeliveryID & ")", "qrID desc")


                If dtCheck.Rows.Count > 0 Then
                    qrID = dtCheck.Rows(0).Item(0)
                    Dim estado As Int32 = 0
                    ' The gateway status of the earlier QR decides the outcome: 3 allows a new QR
                    ' with a notice, 2 (paid) refuses, anything else asks the user.
                    geStatus(qrID, NombreArchivo, estado, error1, monto, token)
                    If estado = 3 Then
                        error1 = "Tenia un QR que ya expiró, se genero uno nuevo"
                    ElseIf estado = 2 Then


                        error1 = "Ya tiene un QR que fue pagado"
                        Return False
                    Else
                        estado = 1
                        Dim result As MsgBoxResult = MsgBox("Ya tiene un QR pendiente de pago, desea generar uno nuevo?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, " QR ")
                        ' Accepting marks the old QR with Estado 4 before a replacement is
                        ' created; declining stops without calling the gateway.
                        If result = MsgBoxResult.Yes Then
                            ConsultaModificar("CobrosQR", "estado=4", "qrID='" & TextoSql(dtCheck.Rows(0).Item(0).ToString()) & "'")
                        Else
                            error1 = "ya tiene un QR generado"
                            Return False
                        End If

                    End If

                End If
            End If
            Try

                Dim descrip As String = ""
                ' Only for these two configured styles is the branch description appended to the
                ' payment description.
                If ConfigRennelor.configuration.gStyleBoliches1 = 172 Or ConfigRennelor.configuration.gStyleBoliches1 = 156 Then
                    Dim obj As New ctlConfiguraciones
                    descrip = obj.devolverDescripcion
                End If
                Dim objRequest As New Generic.Dictionary(Of String, Object)
                ' The sale ID is sent as transactionId even for deliveries and manual charges,
                ' where it is 0.
                objRequest.Add("transactionId", visitaID)
                objRequest.Add("accountCredit", CuentaEncriptada)
                objRequest.Add("currency", "BOB")
                objRequest.Add("amount", Convert.ToDecimal(monto))
                ' For sale 15 with description Suc A this gives "Welravio VentaID 15 Suc A"; with
                ' no sale, delivery or description, Trim leaves just "Welravio".
                objRequest.Add("description", ((If(visitaID > 0, "Welravio VentaID " & visitaID, If(DeliveryID > 0, "Welravio DeliveryID " & DeliveryID, "Welravio "))) & " " & descrip).Trim())
                ' The QR expires the day after creation, can be paid once, and its amount cannot
                ' be changed by the payer.
                objRequest.Add("dueDate", Today.AddDays(1).ToString("yyyy-MM-dd"))
                objRequest.Add("singleUse", True)
                objRequest.Add("modifyAmount", False)

                ' Crear el JSON
                Dim json As String = JsonConvert.SerializeObject(objRequest, Formatting.None)
                ' Crear una instancia de WebClient
                Dim urlrequest As String = url + "api/qrsimple/generateQR"
                Dim client As New Net.WebClient()
                ' Configurar los encabezados de la solicitud
                client.Headers("Content-Type") = "application/json"
                client.Headers("Authorization") = "Bearer " & token

                ' The system default code page is used both to encode the request and to decode
                ' the response.
                Dim byte2 As Byte() = System.Text.Encoding.Default.GetBytes(json)
                ' Enviar la solicitud POST y obtener la respuesta
                Dim byte1() As Byte = client.UploadData(urlrequest, "post", byte2)
                Dim utf8String As String = System.Text.Encoding.Default.GetString(byte1)

                ' Analizar la respuesta JSON
                Dim responseObject As JObject = JObject.Parse(utf8String)
                Dim childList = responseObject.Children().ToList()


                Dim recibioOK As Boolean = False
                Dim ErrorString As String = ""
                Dim imageString As String = ""
                ' Reads only the top-level properties of the response; fields not listed here are
                ' ignored, and a missing responseCode leaves recibioOK False.
                For Each item As JProperty In childList
                    item.CreateReader()
                    Select Case item.Name
                        Case "responseCode"
                            If item.Value = "0" Then
                                recibioOK = True
                            Else
                                recibioOK = False
                            End If
                        Case "message"
                            ErrorString = item.Value.ToString
                        Case "qrId"
                            If Not item.Value Is Nothing Then
                                If item.Value.ToString.Length > 0 Then
                                    qrID = item.Value.ToString
                                    NombreArchivo = item.Value.ToString
                                End If
                            End If
                        Case "qrImage"
                            imageString = item.Value.ToString
                    End Select
                Next
                If recibioOK Then
                    Dim insertados4 As Int32 = 0
                    ' The image is always written to the same QR_Cobro.jpg in the working
                    ' directory, so the previous charge's file is removed first.
                    If System.IO.File.Exists("QR_Cobro.jpg") Then
                        System.IO.File.Delete("QR_Cobro.jpg")
                    End If
                    Dim image As Image = stringToImage(imageString)

                    ' A failed save is ignored; the row is still inserted and the image still
                    ' returned.
                    Try
                        image.Save("QR_Cobro.jpg")
                    Catch ex As Exception

                    End Try
                    ' New rows start with Estado 1 and Proveedor 3, and a zero sale or delivery ID
                    ' is stored as NULL.
                    Dim campos4 As String = "'" & TextoSql(qrID) & "',1," & ArmarFecha(Now) & "," & Str(monto) & "," & If(visitaID = 0, "NULL", visitaID) & "," & If(DeliveryID = 0, "NULL", DeliveryID) & "," & armarBolean(esManual) & ",3"
                    Dim ID_Campos4 As String = "CobrosQR(qrID,Estado,fecha,monto,visitaID,DeliveryID,esManual,Proveedor)"
                    Dim salida1 As String = ""

                    ConsultaInsertar3(campos4, ID_Campos4, insertados4, salida1)
                    ' Only automatic charges upload the saved file, keyed by qrID.
                    If esManual = False Then

                        Dim updateCloudinary As New clsUploadFilesCloudinary
                        updateCloudinary.UploadQRToCloudinary("QR_Cobro.jpg", qrID)
                    End If


                    ' The caller gets a clone, so disposing the decoded image here does not affect
                    ' it.
                    imageQR = image.Clone()
                    image.Dispose()
                    client.Dispose()
                    Return insertados4 > 0


                Else
                    error1 = ErrorString
                    client.Dispose()
                    ' Clears only the local copy, because token is passed ByVal.
                    token = ""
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
    ''' Decodes the Base64 text from the gateway into a bitmap; invalid Base64 throws
    ''' FormatException, which getQR's handler turns into error1.
    ''' </summary>
    Public Function stringToImage(inputString As String) As Bitmap

        Dim imageBytes As Byte() = Convert.FromBase64String(inputString)

        ' Convert byte[] to Image
        Dim ms As New MemoryStream(imageBytes)

        ' The stream stays open because Image.FromStream needs it for the image's whole lifetime.
        Dim image As Image = Image.FromStream(ms)
        Return image

    End Function
    Private Sub MakeGetRequestWithBody_RestSharp(token As String, qrId As String)
    End Sub




    ''' <summary>
    ''' Queries the gateway for one QR, maps its code to a local Estado and returns True only when
    ''' the gateway replied with responseCode 0; estado comes back through its ByRef argument.
    ''' </summary>
    Public Function geStatus(qrID As String, ByRef NombreArchivo As String, ByRef estado As Int32, ByRef error1 As String, monto As Double, token As String) As Boolean
        If Username.Length = 0 Then
            Dim objTocken As New clsCredencialesAPI
            objTocken.DevolverDataEconomico(CompanyID, Username, PwdEncriptada, CuentaEncriptada, IncluirDelivery)

        End If
        If Username.Length <= 0 Then
            error1 = "No hay credenciales"
            Return False
        End If
        Dim mensaje As String = ""
        If token.Length > 0 Then
            Try

                Dim recibioOK As Boolean = False
                ' The QR id is part of the URL path of the v2 status endpoint, authenticated with
                ' the bearer token.
                Dim request1 As HttpWebRequest = CType(WebRequest.Create(url & "api/qrsimple/v2/statusQR/" & qrID), HttpWebRequest)
                request1.Method = "GET"
                request1.ContentType = "application/json"
                request1.Headers("Authorization") = "Bearer " & token

                Try
                    Using response = request1.GetResponse()
                        Using reader = New StreamReader(response.GetResponseStream())
                            Dim responseText = reader.ReadToEnd()
                            Dim responseObject As JObject = JObject.Parse(responseText)
                            Dim childList = responseObject.Children().ToList()


                            ' Gateway codes map to local Estado values: 1 gives 2 (paid), 0 gives
                            ' 1 (pending), 9 gives 4, any other value gives 5.
                            For Each item As JProperty In childList
                                item.CreateReader()
                                Select Case item.Name
                                    Case "responseCode"
                                        If item.Value = "0" Then
                                            recibioOK = True
                                        Else
                                            recibioOK = False
                                        End If
                                    Case "statusQrCode"
                                        Dim se As String = item.Value.ToString
                                        Select Case se
                                            Case "1"
                                                estado = 2

                                            Case "0"
                                                estado = 1

                                            Case "9"
                                                estado = 4
                                            Case Else
                                                estado = 5
                                        End Select
                                    Case "message"
                                        mensaje = item.Value.ToString
                                End Select
                            Next
                        End Using
                    End Using
                Catch ex As HttpRequestException
                    Console.WriteLine($"Error en la solicitud: {ex.Message}")
                End Try



                ' A WebException from GetResponse is not caught by the inner handler and goes to
                ' the outer one, which returns False without setting error1.
                If recibioOK Then
                    'actualizar estado en cobrosQR


                    Dim estadoCancelado As Int32 = 0
                    ' A paid QR is checked against the stored Estado so a payment already recorded
                    ' is not copied to MySQL twice.
                    If estado = 2 Then

                        Dim dtq As DataTable = ConsultaVer("Estado", "CobrosQR", "qrID='" & TextoSql(qrID) & "'")
                        If dtq.Rows.Count > 0 Then
                            estadoCancelado = NZ(dtq.Rows(0).Item(0), 0)
                        End If

                    End If
                    If estadoCancelado = 2 Then
                        ' Estado 6 tells the caller that this payment was already registered
                        ' locally.
                        estado = 6
                    Else
                        ' Pending QRs are not written back, so the row keeps the Estado it had.
                        If estado <> 1 Then
                            ConsultaModificar("CobrosQR", "Estado=" & estado, "qrID='" & TextoSql(qrID) & "'")
                        End If

                        ' Copies the payment to the MySQL QR table with the company, time, amount,
                        ' branch description and qrID.
                        If estado = 2 Then
                            Try

                                Dim obj As New ctlConfiguraciones
                                Dim Descrip As String = obj.devolverDescripcion
                                Dim salida As String = ""
                                ' With CompanyID 7 and amount 40 this gives 7, the formatted time,
                                ' 40, then the quoted description and qrID.
                                Dim Campos As String = CompanyID & "," & ArmarFechaMysql(Now) & "," & Str(monto) & ",'" & TextoMysql(obj.devolverDescripcion) & "','" & TextoMysql(qrID) & "'"
                                Dim ID_Campos As String = "QR(CompanyID, fecha, Monto, Suc, qrIDstr)"

                                Dim Insertado1 As Int32 = 0

                                Dim rst1 As Int32 = BD_Mysql.ConsultaInsertar(Campos, ID_Campos, Insertado1, salida)


                                If rst1 = 1 Then

                                Else
                                    ' Insert failures are logged except under configured style
                                    ' 260, and they never change the True result.
                                    If Not ConfigRennelor.configuration.gStyleBoliches1 = 260 Then

                                        Dim obj51 As New clsLogg
                                        obj51.Insertar("Mysql QR", "error subiendo " & salida, 0)
                                    End If
                                End If
                            Catch ex As Exception
                                If Not ConfigRennelor.configuration.gStyleBoliches1 = 260 Then

                                    Dim obj31 As New clsLogg
                                    obj31.Insertar("Mysql QR", "error subiendo " & ex.Message, 0)
                                End If

                            End Try

                        End If
                    End If

                    Return True
                Else
                    ' When the gateway no longer knows the QR, the row is set to Estado 5 and
                    ' flagSync is cleared.
                    If mensaje = "QR id does not exist" Or mensaje.StartsWith("No existe el qr") Then
                        ConsultaModificar("CobrosQR", "Estado=" & 5 & ",flagSync=NULL", "qrID='" & TextoSql(qrID) & "'")

                    End If
                    error1 = mensaje
                    Return False
                End If
            Catch ex As Exception
                ' Any other failure returns False and leaves error1 as it was.
                Return False
            End Try
        Else
            Return False
        End If


    End Function
End Class
