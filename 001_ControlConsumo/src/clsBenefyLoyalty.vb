' Connects the point of sale to an external loyalty service over HTTPS JSON calls. Each public
' operation first calls Autentificar, which posts the API key and pulls a bearer token from the
' reply. It then sends that token and the key as headers on a second request. BuscarClientID looks
' a customer up by email, tax ID or phone and returns the id and full name. addMiles credits an
' amount to an already chosen customer, and the nested classes give the response shapes that
' Json.NET deserializes into.
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class clsBenefyLoyalty
    ''' <summary>
    ''' Returns the bearer token, or an empty string when the reply has no "data" object with a
    ''' "token" property. Network or top-level parse errors are not caught here, so they reach the
    ''' caller, whose Try turns them into False.
    ''' </summary>
    Public Function Autentificar() As String
        Dim token As String = ""
        Dim Datos As New ControlConsumoLib.clsCredencialesAPI
        Dim clientID As String = ""
        Dim secretKey As String = ""
        Dim ApiKey As String = ""

        ' The three locals start empty and are passed for the credentials; of them only ApiKey
        ' goes into the request body.
        Datos.DevolverDataFidelizacionLatam(clientID, secretKey, ApiKey)
        Dim postData As String = New JObject(New JProperty("apikey", ApiKey)).ToString(Formatting.None)
        Dim json_data As Byte() = Encoding.UTF8.GetBytes(postData)
        Dim client = New WebClient()
        client.Headers("content-type") = "application/json"

        Dim resp_data As Byte() = client.UploadData("https://uat.bck.integration.appbenefy.com/api/Authentication/authenticate?apibenefy-version=1.0", "post", json_data)
        Dim resp As String = Encoding.Default.GetString(resp_data)
        Dim _currentObj As JObject = JObject.Parse(resp)
        Dim children = _currentObj.Children().ToList()

        For Each item As JProperty In children
            item.CreateReader()

            Dim propName As String = item.Name
            Select Case propName
                Case "data"
                    Dim children2 = item.Children().ToList()
                    Try
                        ' Values enumerates the properties inside the "data" object; if "data"
                        ' holds something else, the cast fails and the Catch leaves the token
                        ' empty.
                        For Each jo As JProperty In children2.Values
                            Select Case jo.Name
                                Case "token"
                                    token = CStr(jo.Value)
                            End Select
                        Next
                    Catch ex As Exception
                    End Try

            End Select
        Next

        Autentificar = token

    End Function

    ''' <summary>
    ''' Search priority is email, then tax ID, then phone. On a hit, clientID and nombre are written
    ''' through ByRef.
    ''' </summary>
    Public Function BuscarClientID(ByRef clientID As String, ByRef nombre As String, email As String, Nit As String, Telefono As String) As Boolean
        Dim Datos As New ControlConsumoLib.clsCredencialesAPI
        Dim clientID2 As String = ""
        Dim secretKey As String = ""
        Dim ApiKey As String = ""

        Datos.DevolverDataFidelizacionLatam(clientID2, secretKey, ApiKey)
        Dim postData As String = ""
        ' For example, with email "" and Nit "123", the body is {"identificationDocument":"123"}.
        If email.Length > 0 Then
            postData = New JObject(New JProperty("email", email)).ToString(Formatting.None)
        ElseIf Nit.Length > 0 Then
            postData = New JObject(New JProperty("identificationDocument", Nit)).ToString(Formatting.None)
        ElseIf Telefono.Length > 0 Then
            postData = New JObject(New JProperty("phone", Telefono)).ToString(Formatting.None)
        End If

        Try
            Dim response_data As Byte()
            Dim data As Byte()
            data = Encoding.UTF8.GetBytes(postData)
            Dim client = New WebClient()
            response_data = Nothing

            ' A fresh token is fetched on every lookup, so each search makes two HTTP requests.
            client.Headers.Add("Authorization", "Bearer " + Autentificar)


            client.Headers("ApiKey") = ApiKey
            client.Headers("content-type") = "application/json"
            If email.Length > 0 Then
                response_data = client.UploadData("https://uat.bck.integration.appbenefy.com/api/UserAppInfo/GetUserAppInfoByEmail", "post", data)
            ElseIf Nit.Length > 0 Then
                response_data = client.UploadData("https://uat.bck.integration.appbenefy.com/api/UserAppInfo/GetUserAppInfoByIdDocument", "post", data)
            ElseIf Telefono.Length > 0 Then
                response_data = client.UploadData("https://uat.bck.integration.appbenefy.com/api/UserAppInfo/GetUserAppInfoByPhone", "post", data)
            End If

            Dim BuscarRecepcion As New ClienteBEx

            ' This happens when all three criteria are empty, since no request was sent.
            If response_data Is Nothing Then
                BuscarClientID = False
                Exit Function
            End If

            Dim rr As String = Encoding.Default.GetString(response_data)
            BuscarRecepcion = JsonConvert.DeserializeObject(Of ClienteBEx)(rr)
            Dim HallazgoCliente As Boolean = False

            ' descriptionCode is an Integer, so the "200" string is converted for a numeric
            ' comparison. Any other code clears clientID.
            If BuscarRecepcion.descriptionCode <> "200" Then
                clientID = ""
                HallazgoCliente = False
            Else
                ' Only the first returned record is used. An empty data array falls through and
                ' counts as not found.
                For Each dato As Datum In BuscarRecepcion.data
                    clientID = dato.userAppId
                    nombre = dato.firstname + " " + dato.lastName
                    HallazgoCliente = True
                    BuscarClientID = True
                    Exit Function
                Next
                HallazgoCliente = False
            End If


            ' On a miss, the criterion just tried is blanked and the method calls itself, so the
            ' next one is tried. For example, email "a@b" fails, becomes "", and the recursive
            ' call searches by Nit. A failed phone search ends the chain with False.
            If Not HallazgoCliente Then
                If email.Length > 0 Then
                    email = ""
                ElseIf Nit.Length > 0 Then
                    Nit = ""
                ElseIf Telefono.Length > 0 Then
                    BuscarClientID = False
                    Exit Function
                End If
                Call BuscarClientID(clientID, nombre, email, Nit, Telefono)
            End If
            BuscarClientID = HallazgoCliente

        Catch ex As Exception
            BuscarClientID = False
        End Try

    End Function
    ''' <summary>
    ''' Envelope of a lookup reply. Json.NET maps the JSON keys onto these property names.
    ''' </summary>
    Public Class ClienteBEx
        Public Property statusCode As Integer
        Public Property descriptionCode As Integer
        Public Property description As String
        Public Property data As Datum()
    End Class
    Public Class Datum
        Public Property userAppId As String
        Public Property firstname As String
        Public Property lastName As String
        Public Property cellphoneNumber As String
        Public Property birthDate As Date
        Public Property gender As String
        Public Property maritalStatus As String
        Public Property email As String
        Public Property active As Boolean
        Public Property identificationDocument As String
    End Class
    ''' <summary>
    ''' Same envelope as the lookup reply, but here data is a single boolean.
    ''' </summary>
    Public Class ResuladoBex
        Public Property statusCode As Integer
        Public Property descriptionCode As Integer
        Public Property description As String
        Public Property data As Boolean
    End Class
    ''' <summary>
    ''' Needs a customer id from BuscarClientID. With an empty id it shows a message box and makes
    ''' no network call.
    ''' </summary>
    Public Function addMiles(clientID As String, Monto As Single) As Boolean
        If clientID.Length = 0 Then
            MsgBox("Escoja primero al cliente")
            addMiles = False
            Exit Function
        End If

        Dim Datos As New ControlConsumoLib.clsCredencialesAPI
        Dim clientID2 As String = ""
        Dim secretKey As String = ""
        Dim ApiKey As String = ""
        Datos.DevolverDataFidelizacionLatam(clientID2, secretKey, ApiKey)
        Dim postData As String = ""
        ' secretKey is sent as commerceId. Str always uses a period and prefixes a space for
        ' non-negative values, so 12.5 becomes " 12.5". JRaw writes that text unquoted as a JSON
        ' number, and the leading space is valid whitespace.
        postData = New JObject(New JProperty("commerceId", secretKey),
                               New JProperty("userAppId", clientID),
                               New JProperty("milesQuantity", New JRaw(Str(Monto)))).ToString(Formatting.None)

        Try
            Dim data = Encoding.UTF8.GetBytes(postData)
            Dim client = New WebClient()

            client.Headers.Add("Authorization", "Bearer " + Autentificar)
            client.Headers("ApiKey") = ApiKey
            client.Headers("content-type") = "application/json"
            ' Any failure here, including an HTTP error status or a failed token request, ends in
            ' the Catch and returns False.
            Dim result = client.UploadData("https://uat.bck.integration.appbenefy.com/api/Loyalty/AddMilesToUserApp", "post", data)
            Dim p As String = Encoding.Default.GetString(result)
            Dim BuscarRecepcion As New ResuladoBex
            BuscarRecepcion = JsonConvert.DeserializeObject(Of ResuladoBex)(p)
            ' Success depends only on descriptionCode being 200; the boolean data field is not
            ' checked.
            If BuscarRecepcion.descriptionCode <> "200" Then
                addMiles = False
                Exit Function
            End If

            addMiles = True

        Catch ex As Exception
            addMiles = False
        End Try

    End Function

End Class
