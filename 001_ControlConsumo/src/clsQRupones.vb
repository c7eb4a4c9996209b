' Wraps a remote coupon REST API used at the point of sale: registering a sale, checking a scanned
' QR code, and redeeming a coupon. The constructor loads branch, brand and credential values once
' through clsCredencialesAPI. Each public method then builds its own HttpClient, adds the three
' X-QRAPI credential headers, and sends a JSON body. It turns the reply into a tuple whose first
' item is OK, plus text for display. The nested classes are JSON shapes for Newtonsoft
' deserialization, with a plain-string fallback type for when the "data" field is not an object.
Imports System.Net.Http
Imports System.Text
Imports Newtonsoft.Json

Public Class clsQRupones

    ''' <summary>
    ''' Named codes for campaign types. The DTOs below carry the type as a plain Integer
    ''' TipoCampanaID, so comparing against this enum needs a conversion.
    ''' </summary>
    Public Enum TiposCampanaID
        DescuentoPorcentual = 1
        MontoFijo = 2
        Items = 3
        Sellos = 4
        CashBack = 5
    End Enum


    ''' <summary>
    ''' Base address that each endpoint path is appended to, such as "/sale", "/coupon/{id}" and
    ''' "/coupon/checkCoupon".
    ''' </summary>
    Private ReadOnly url As String = "https://backend.qrupones.com"
    ''' <summary>
    ''' Being ReadOnly, these can change only in their initializers or in Sub New, so every request
    ''' from one instance uses the same branch, brand and credentials.
    ''' </summary>
    Private ReadOnly SucursalID As Integer = 0
    Private ReadOnly MarcasID As String = "0"
    Private ReadOnly ClienteSecret As String
    Private ReadOnly ClientUser As String
    Private ReadOnly Password1 As String

    Sub New()
        Dim cred As New ControlConsumoLib.clsCredencialesAPI
        ' Passes the branch, secret, user, password and brand fields to the credentials library.
        ' All later header and body values come from whatever these fields hold after this call.
        cred.DevolverDataQRupones(SucursalID, ClienteSecret, ClientUser, Password1, MarcasID)

    End Sub

    Function CrearVenta(nombre1 As String, celular1 As String, monto1 As Double, nit1 As String, esRecompra1 As Boolean, CuponOrigenID1 As Integer, codigoPais1 As Integer) As (OK As Boolean, Msg As String)
        ' Anonymous object whose property names become the JSON keys of the sale body.
        ' SucursalVentaID and Marcas come from instance fields, not from the caller.
        Dim request = New With {.esRecompra = esRecompra1, .Monto = monto1, .SucursalVentaID = SucursalID, .CodigoPais = codigoPais1, .Marcas = MarcasID, .CuponOrigenID = CuponOrigenID1, .Celular = celular1, .ClienteNombre = nombre1, .Nit = nit1}
        Dim errormensaje As String = ""
        ' A fresh client per call carries the credential headers and is disposed when the Using
        ' block ends.
        Using client As New HttpClient()
            client.DefaultRequestHeaders.Add("X-QRAPI-USER", ClientUser)
            client.DefaultRequestHeaders.Add("X-QRAPI-PASS", Password1)
            client.DefaultRequestHeaders.Add("X-QRAPI-SECRET", ClienteSecret)
            Try
                Dim jsonRequest As String = JsonConvert.SerializeObject(request)
                Dim content As New StringContent(jsonRequest, Encoding.UTF8, "application/json")

                ' Blocks the calling thread until the POST completes. Only HttpRequestException is
                ' caught below, so JSON errors or timeouts propagate to the caller.
                Dim response As HttpResponseMessage = client.PostAsync(url & "/sale", content).GetAwaiter().GetResult()
                If response.IsSuccessStatusCode Then
                    Dim jsonResponse As String = response.Content.ReadAsStringAsync().Result
                    Dim resp As QRuponesResponse = JsonConvert.DeserializeObject(Of QRuponesResponse)(jsonResponse)
                    ' Success means the reply has no errors array. The data payload is not
                    ' checked.
                    If resp.errors Is Nothing Then
                        Return (True, String.Empty)
                    Else
                        ' Concatenates every error message with no separator into the single
                        ' returned string.
                        For Each item As _Error In resp.errors
                            errormensaje &= item.msg
                        Next
                        Return (False, errormensaje)
                    End If

                Else
                    ' A non-2xx status returns without reading the body, so any server error text
                    ' is dropped.
                    errormensaje = "Error HTTP: " & response.StatusCode
                    Return (False, errormensaje)
                End If
            Catch ex As HttpRequestException
                errormensaje = "Excepción de solicitud HTTP: " & ex.Message

                Return (False, errormensaje)
            End Try
        End Using
    End Function

    Function Canjear(CuponID As String) As (OK As Boolean, mensaje As String, detalleError As String, QRuponCanje As QRponCanjeData)
        ' The redemption body holds only the branch. The coupon itself is identified by the URL
        ' path.
        Dim request = New With {.SucursalID = SucursalID}
        Using client As New HttpClient()
            client.DefaultRequestHeaders.Add("X-QRAPI-USER", ClientUser)
            client.DefaultRequestHeaders.Add("X-QRAPI-PASS", Password1)
            client.DefaultRequestHeaders.Add("X-QRAPI-SECRET", ClienteSecret)
            Try
                Dim jsonRequest As String = JsonConvert.SerializeObject(request)
                Dim content As New StringContent(jsonRequest, Encoding.UTF8, "application/json")

                ' CuponID is appended to the path as given, with no encoding, using PUT rather
                ' than POST.
                Dim response As HttpResponseMessage = client.PutAsync(url & "/coupon/" & CuponID, content).GetAwaiter().GetResult()
                If response.IsSuccessStatusCode Then
                    Dim jsonResponse As String = response.Content.ReadAsStringAsync().Result
                    Try
                        Dim resp As QRuponCanje = JsonConvert.DeserializeObject(Of QRuponCanje)(jsonResponse)
                        Dim qrupon As String
                        If resp.errors Is Nothing Then
                            ' Builds the display text. When CanjesMaximos is 0, redemptions are
                            ' unlimited, so 2 redemptions read "Canjes: 2 - Ilimitados". With
                            ' CanjesMaximos 5 the text is "Canjes: 2 de 5".
                            qrupon = resp.data.EstadoCupon & vbCrLf &
                           "Canjeado el: " & resp.data.FechaCanje & vbCrLf &
                           If(resp.data.CanjesMaximos = 0, "Canjes: " & resp.data.CantidadCanjes & " - Ilimitados", "Canjes: " & resp.data.CantidadCanjes & " de " & resp.data.CanjesMaximos)
                            ' Returns the parsed redemption record alongside the text so callers
                            ' can read counts and campaign type directly.
                            Return (True, qrupon, String.Empty, resp.data)
                        Else
                            ' Unlike CrearVenta, multiple error messages are joined with "; ".
                            Dim errorQrupon As String = String.Join("; ", resp.errors.Select(Function(e) e.msg))
                            Return (False, String.Empty, errorQrupon, Nothing)
                        End If
                    Catch ex As Exception
                        ' Newtonsoft raises "Error converting value" when "data" is a string
                        ' instead of an object. The body is then re-read with data as a string and
                        ' that text is returned as both message and detail.
                        If ex.Message.Contains("Error converting value") Then
                            Dim resp As QRuponesResponseErrorData = JsonConvert.DeserializeObject(Of QRuponesResponseErrorData)(jsonResponse)
                            Return (False, resp.data, resp.data, Nothing)
                        Else
                            ' Any other failure, including a null data with no errors, returns
                            ' empty texts and discards the exception.
                            Return (False, "", "", Nothing)
                        End If
                    End Try
                Else
                    Dim msgError = "Error HTTP: " & response.StatusCode
                    Return (False, String.Empty, msgError, Nothing)
                End If
            Catch ex As HttpRequestException
                Dim msgError = "Excepción de solicitud HTTP: " & ex.Message
                Return (False, String.Empty, msgError, Nothing)
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Fallback shape for replies whose "data" is a bare message string.
    ''' </summary>
    Public Class QRuponesResponseErrorData
        Public Property data As String
    End Class

    ''' <summary>
    ''' Reply envelope for the sale endpoint. Only errors is read by CrearVenta.
    ''' </summary>
    Public Class QRuponesResponse
        Public Property data As QruponesResponseData
        Public Property errors() As _Error()
    End Class

    ''' <summary>
    ''' Mirrors the sale request fields. Monto is Integer here while CrearVenta sends a Double.
    ''' </summary>
    Public Class QruponesResponseData
        Public Property Celular As String
        Public Property ClienteNombre As String
        Public Property esRecompra As Boolean
        Public Property Monto As Integer
        Public Property SucursalVentaID As Integer
        Public Property Marcas As String
        Public Property CuponOrigenID As Integer
        Public Property CodigoPais As Integer
        Public Property Nit As String
    End Class

    ''' <summary>
    ''' One entry of a reply's errors array. The methods here read only msg.
    ''' </summary>
    Public Class _Error
        Public Property type As String
        Public Property msg As String
        Public Property path As String
        Public Property location As String
    End Class


    ''' <summary>
    ''' Reply envelope for checkCoupon, holding the coupon's current state when there are no errors.
    ''' </summary>
    Public Class QRuponVerificar
        Public Property data As QRuponData
        Public Property errors() As _Error()
    End Class

    Public Class QRuponData
        Public Property CuponID As Integer
        Public Property CodigoQR As String
        Public Property EstadoQR As Integer
        Public Property CantidadCanjes As Integer
        Public Property CanjesMaximos As Integer
        Public Property FechaExpiracion As Date
        Public Property CampanaID As Integer
        Public Property MensajeCanje As String
        Public Property ClienteNombre As String
        Public Property Celular As String
        Public Property CodigoPais As Integer
        Public Property Nit As String
        Public Property TipoCampanaID As Integer
        Public Property TipoCampanaDetalle As String
        Public Property TipoCampanaName As String
        Public Property EstadoCupon As String
    End Class

    ''' <summary>
    ''' Reply envelope for the redemption PUT.
    ''' </summary>
    Public Class QRuponCanje
        Public Property data As QRponCanjeData
        Public Property errors() As _Error()
    End Class

    Public Class QRponCanjeData
        Public Property CuponID As Integer
        Public Property CodigoQR As String
        Public Property EstadoQR As Integer
        Public Property FechaCanje As Date
        Public Property CantidadCanjes As Integer
        Public Property CanjesMaximos As Integer
        Public Property TipoCampanaID As Integer
        Public Property TipoCampanaDetalle As String
        Public Property TipoCampanaName As String
        Public Property EstadoCupon As String
    End Class

    ''' <summary>
    ''' Asynchronous, unlike the other two methods. It awaits the POST and the body read, so the
    ''' caller's thread is not blocked. It returns the numeric CuponID and full data for later use.
    ''' </summary>
    Async Function Validar(QR As String) As Task(Of (OK As Boolean, mensaje As String, detalleError As String, CuponID As Integer, QRuponData As QRuponData))
        ' JSON keys here are code and branchId, not the SucursalID naming used by Canjear.
        Dim request = New With {.code = QR, .branchId = SucursalID}

        Using client As New HttpClient()
            client.DefaultRequestHeaders.Add("X-QRAPI-USER", ClientUser)
            client.DefaultRequestHeaders.Add("X-QRAPI-PASS", Password1)
            client.DefaultRequestHeaders.Add("X-QRAPI-SECRET", ClienteSecret)
            Try
                Dim jsonRequest As String = JsonConvert.SerializeObject(request)
                Dim content As New StringContent(jsonRequest, Encoding.UTF8, "application/json")

                Dim response As HttpResponseMessage = Await client.PostAsync(url & "/coupon/checkCoupon", content)

                If response.IsSuccessStatusCode Then
                    Dim jsonResponse As String = Await response.Content.ReadAsStringAsync()
                    Try
                        Dim jsonvalidz As QRuponVerificar = JsonConvert.DeserializeObject(Of QRuponVerificar)(jsonResponse)
                        Dim qrupon As String
                        If jsonvalidz.errors Is Nothing Then
                            ' Multi-line summary of the coupon for display, with the same
                            ' unlimited-versus-limited redemption wording as Canjear.
                            qrupon = jsonvalidz.data.EstadoCupon & vbCrLf &
                           "QRupon: " & QR & vbCrLf &
                           "Expira el: " & jsonvalidz.data.FechaExpiracion & vbCrLf &
                           "Cliente: " & jsonvalidz.data.ClienteNombre & vbCrLf &
                           "Celular: " & jsonvalidz.data.Celular & vbCrLf &
                           "Tipo: " & jsonvalidz.data.TipoCampanaName & vbCrLf &
                           "Mensaje Canje: " & jsonvalidz.data.MensajeCanje & vbCrLf &
                           If(jsonvalidz.data.CanjesMaximos = 0, "Canjes: " & jsonvalidz.data.CantidadCanjes & " - Ilimitados", "Canjes: " & jsonvalidz.data.CantidadCanjes & " de " & jsonvalidz.data.CanjesMaximos)
                            Return (True, qrupon, String.Empty, jsonvalidz.data.CuponID, jsonvalidz.data)
                        Else
                            Dim msgError As String = String.Join("; ", jsonvalidz.errors.Select(Function(e) e.msg))
                            Return (False, String.Empty, msgError, 0, Nothing)
                        End If
                    Catch ex As Exception
                        ' Same string-data fallback as in Canjear. Other parse or null failures
                        ' here return the exception message as the detail, rather than empty text.
                        If ex.Message.Contains("Error converting value") Then
                            Dim resp As QRuponesResponseErrorData = JsonConvert.DeserializeObject(Of QRuponesResponseErrorData)(jsonResponse)
                            Return (False, resp.data, resp.data, 0, Nothing)

                        Else
                            Return (False, "", ex.Message, 0, Nothing)
                        End If

                    End Try
                Else
                    ' Non-success status ends with CuponID 0 and no data, matching every other
                    ' failure path.
                    Dim msgError = "Error HTTP: " & response.StatusCode
                    Return (False, String.Empty, msgError, 0, Nothing)
                End If
            Catch ex As HttpRequestException
                Dim msgError As String = "Excepción de solicitud HTTP: " & ex.Message
                Return (False, String.Empty, msgError, 0, Nothing)
            End Try
        End Using
    End Function

End Class
