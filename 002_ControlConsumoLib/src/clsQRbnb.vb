' Creates, tracks and records payment QR codes through a remote HTTP JSON API, and keeps the local
' CobrosQR table in step with the remote state. getQR first finds the latest local QR for the same
' amount and visit or delivery and refreshes it with geStatus. It then loads credentials, gets a
' bearer token from getToken and requests a new QR image. geStatus also loads credentials and a
' token, reads the remote status and writes it to CobrosQR. The first time it sees a paid result,
' it also adds a row to a MySQL table. The private fields hold the credentials and token shared by
' these calls, and getQR and geStatus reload them on each use.
Imports System.Drawing
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports ConfigRennelor


Public Class clsQRbnb
    ''' <summary>
    ''' Request body for the QR creation call. Json.NET writes the property names unchanged, so
    ''' their spelling and casing become the JSON keys the service receives.
    ''' </summary>
    Public Class QRclase
        Public Property QueryCompanyId As Integer
        Public Property currency As String
        Public Property gloss As String
        Public Property amount As Double
        Public Property singleUse As Boolean
        Public Property expirationDate As String
        Public Property destinationAccountId As Integer
    End Class
    ''' <summary>
    ''' The credentials call in getQR and geStatus fills these fields, and getToken reads them.
    ''' token keeps the last bearer token and is cleared when QR creation is rejected.
    ''' </summary>
    Private accountId As String
    Private authorizationId As String
    Private CompanyID As Integer
    Private destinationAccountId As Integer
    Private token As String

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal: it's becomes it''s.
    ''' </summary>
    Private Function SqlTexto(valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Posts the two credentials as a JSON object and reads a flat response. Its message property
    ''' carries the token on success and the error text otherwise. success stays as text and VB
    ''' converts it to Boolean at the If, so "True" passes. A response without success leaves an
    ''' empty string, which fails that conversion and lands in the Catch, which sets Error1 and
    ''' returns False.
    ''' </summary>
    Public Function getToken(accountId As String, authorizationId As String, ByRef Token As String, ByRef Error1 As String) As Boolean
        Try
            Dim client As New WebClient
            Dim dictionaryy As New Dictionary(Of String, Object)
            dictionaryy.Add("accountId", accountId)
            dictionaryy.Add("authorizationId", authorizationId)
            client.Headers("content-type") = "application/json"
            ' Encoding.Default is the machine's ANSI code page, so non-ASCII text in request and
            ' response depends on the machine.
            Dim bytes As Byte() = Encoding.Default.GetBytes(JsonConvert.SerializeObject(dictionaryy, Formatting.None))
            Dim responsebytes As Byte() = client.UploadData("https://marketapi.bnb.com.bo/ClientAuthentication.API/api/v1/auth/token", "post", bytes)
            Dim responsebody As String = Encoding.Default.GetString(responsebytes)
            Dim json = JObject.Parse(responsebody)
            ' Get JSON result objects into a list
            Dim results As List(Of JToken) = json.Children().ToList
            Dim success As String = ""
            Dim message As String = ""
            ' Only top-level properties are read, and the JProperty cast holds because every child
            ' of a JObject is a property.
            For Each item As JProperty In results
                item.CreateReader()
                Select Case item.Name
                    Case "success"
                        success = item.Value.ToString
                    Case "message"
                        message = item.Value.ToString
                End Select
            Next

            If success Then
                Token = message
                client.Dispose()
                Return True
            Else
                client.Dispose()
                Token = ""
                Error1 = message
                Return False
            End If

        Catch ex As Exception
            Error1 = ex.Message
        End Try
        Return False
    End Function
    Public Function getQR(monto As Double, visitaID As Integer, DeliveryID As Integer, ByRef imageQR As Image, ByRef qrID As String, ByRef NombreArchivo As String, ByRef error1 As String, esManual As Boolean) As Boolean

        ' A manual charge with no visit and no delivery skips the duplicate check, so each such
        ' call creates a new QR.
        If visitaID = 0 And DeliveryID = 0 And esManual Then
            'no es necesario
        Else
            ' Finds earlier QRs for the same amount and the same visit or delivery, and the
            ' descending qrID order makes row 0 the one checked. Str always uses a period as
            ' decimal separator, so 25.5 becomes " 25.5" whatever the culture.
            Dim dt As DataTable = BD.ConsultaVer("qrID", "CobrosQR", "Monto= " & Str(monto) & " and (VisitaID=" & visitaID & " or DeliveryId=" & DeliveryID & ")", "qrID desc")
            If dt.Rows.Count > 0 Then
                qrID = dt.Rows(0)(0)
                Dim status As Integer
                geStatus(qrID, NombreArchivo, status, error1, monto)
                ' Status 3 only sets a notice and falls through to create a new QR, while status 2
                ' stops. Any other value reaches the prompt. That includes 1, the 6 geStatus gives
                ' for a row already stored as paid, and the 0 left when geStatus fails.
                If status = 3 Then
                    error1 = "Tenia un QR que ya expiró, se genero uno nuevo"
                ElseIf status = 2 Then
                    error1 = "Ya tiene un QR que fue pagado"
                    Return False
                Else
                    status = 1
                    Dim respuesta = MsgBox("Ya tiene un QR pendiente de pago, desea generar uno nuevo?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, " QR ")
                    If respuesta = vbYes Then
                        ' Accepting sets the old row's Estado to 4 and goes on to create a new QR
                        ' below.
                        BD.ConsultaModificar("CobrosQR", "estado=" & 4, "qrID='" & SqlTexto(dt.Rows(0)(0).ToString) & "'")
                    Else
                        error1 = "ya tiene un QR generado"
                        Return False
                    End If
                End If

            End If
        End If


        ' Credentials are reloaded on every call. A CompanyID that is not positive after the call
        ' means none are configured.
        Dim CredencialesAPI As New clsCredencialesAPI
        CredencialesAPI.DevolverDataQRbnb(CompanyID, accountId, authorizationId, False, destinationAccountId)
        If CompanyID > 0 Then
        Else
            error1 = "No hay credenciales"
            Return False
        End If
        ' When getToken fails it has already put the reason in error1, and the Else branch appends
        ' a suffix to it.
        If getToken(accountId, authorizationId, token, error1) Then
            Try
                Dim sucursal = ""
                ' Only these two styles add the branch description to the gloss; for the others
                ' sucursal stays empty.
                If ConfigToptech.configuration.gStyleBoliches1 = StyleBoliches1.calamar Or ConfigToptech.configuration.gStyleBoliches1 = StyleBoliches1.showroom Then
                    Dim ctl As New ctlConfiguraciones
                    sucursal = ctl.devolverDescripcion
                End If
                Dim QR As New QRclase
                QR.QueryCompanyId = CompanyID
                QR.destinationAccountId = destinationAccountId
                ' The amount is sent in BOB, expirationDate is tomorrow in yyyy-MM-dd, and
                ' singleUse is always sent as true.
                QR.currency = "BOB"
                ' A sale takes precedence over a delivery. Visit 120 at branch "Centro" gives
                ' "Welravio VentaID 120 Centro". With no ids and no branch, Trim leaves
                ' "Welravio".
                QR.gloss = ((If(visitaID > 0, "Welravio VentaID " & visitaID, If(DeliveryID > 0, "Welravio DeliveryID " & DeliveryID, "Welravio "))) & " " & sucursal).Trim
                QR.amount = monto
                QR.singleUse = True
                QR.expirationDate = Today.AddDays(1).ToString("yyyy-MM-dd")
                Dim client As New WebClient
                client.Headers("Authorization") = "Bearer " & token
                client.Headers("content-type") = "application/json"
                Dim bytes As Byte() = Encoding.Default.GetBytes(JsonConvert.SerializeObject(QR, Formatting.None))
                Dim responsebytes As Byte() = client.UploadData("https://marketapi.bnb.com.bo/QRSimple.API/api/v1/main/getCompanyQRWithImageAsync", "post", bytes)
                Dim responsebody As String = Encoding.Default.GetString(responsebytes)
                Dim json = JObject.Parse(responsebody)
                Dim results As List(Of JToken) = json.Children().ToList
                Dim success As Boolean = False
                Dim message As String = ""
                Dim qrTexto As String = ""
                ' The response id becomes both qrID and the file name returned to the caller. An
                ' empty id leaves the values already held, which may be the qrID from the lookup
                ' above. qr carries the image as base64 text.
                For Each item As JProperty In results
                    item.CreateReader()
                    Select Case item.Name
                        Case "success"
                            success = CBool(item.Value)
                        Case "message"
                            message = item.Value.ToString
                        Case "id"
                            If Not item.Value Is Nothing Then
                                If item.Value.ToString.Length > 0 Then
                                    qrID = item.Value.ToString
                                    NombreArchivo = item.Value.ToString
                                End If
                            End If
                        Case "qr"
                            qrTexto = item.Value.ToString
                    End Select
                Next
                If success Then
                    Dim respuesta = 0
                    ' The image goes to a fixed file in the working directory after any earlier
                    ' one is deleted. A failed save is ignored and the flow continues.
                    If System.IO.File.Exists("QR_Cobro.jpg") Then System.IO.File.Delete("QR_Cobro.jpg")
                    Dim img As System.Drawing.Image = stringToImage(qrTexto)
                    Try
                        img.Save("QR_Cobro.jpg")
                    Catch ex As Exception

                    End Try
                    ' Values follow the column order on the next line: qrID, Estado 1, current
                    ' time, amount, visit, delivery, manual flag and Proveedor 1. Zero ids become
                    ' NULL, so visit 120 with no delivery gives ...,120,NULL,... in the middle.
                    Dim Insert As String = "'" & SqlTexto(qrID) & "',1," & ArmarFecha(Now) & "," & Str(monto) & "," & If(visitaID = 0, "NULL", visitaID) & "," & If(DeliveryID = 0, "NULL", DeliveryID) & "," & armarBolean(esManual) & ",1"
                    Dim campos = "CobrosQR(qrID,Estado,fecha,monto,visitaID,DeliveryID,esManual,Proveedor)"
                    'qrID incluyo
                    BD.ConsultaInsertar3(Insert, campos, respuesta, "")
                    ' Only non-manual charges upload the saved file under the QR id.
                    If esManual = False Then
                        Dim UploadFilesCloudinary As New clsUploadFilesCloudinary
                        UploadFilesCloudinary.UploadQRToCloudinary("QR_Cobro.jpg", qrID)
                    End If
                    ' The caller gets a clone so img can be disposed here. The result depends on
                    ' the insert setting a positive respuesta, not only on the remote success.
                    imageQR = CType(img.Clone(), Image)
                    img.Dispose()
                    client.Dispose()
                    Return If(respuesta > 0, True, False)
                Else
                    error1 = message
                    client.Dispose()
                    token = ""
                    Return False
                End If
            Catch ex As Exception
                ' Appends the exception text to whatever error1 already holds, such as the notice
                ' from the expired case.
                error1 = error1 & ex.Message
                Return False
            End Try
        Else
            error1 = error1 & "-QR no obtuvo token"
            Return False
        End If
    End Function
    ''' <summary>
    ''' Decodes base64 text into a Bitmap. Invalid base64 throws FormatException, which the Try in
    ''' getQR catches. The MemoryStream is not closed here because an Image made by FromStream keeps
    ''' reading from its stream.
    ''' </summary>
    Function stringToImage(inputString As String) As Bitmap
        Dim imageBytes As Byte() = Convert.FromBase64String(inputString)
        Dim ms As New IO.MemoryStream(imageBytes)
        Dim image As System.Drawing.Image = System.Drawing.Image.FromStream(ms)
        Return CType(image, Bitmap)
    End Function
    ''' <summary>
    ''' Asks the service for the status of qrID and returns it through estado. Per the code's own
    ''' comments, 1 means pending, 2 paid and 3 expired. The method adds 6 when the local row
    ''' already shows paid. It returns True only when the service reports success; missing
    ''' credentials, a failed token or an exception return False.
    ''' </summary>
    Function geStatus(qrID As String, ByRef nombreArchivo As String, ByRef estado As Integer, ByRef error1 As String, monto As Double) As Boolean
        Dim CredencialesAPI As New clsCredencialesAPI
        CredencialesAPI.DevolverDataQRbnb(CompanyID, accountId, authorizationId, False, destinationAccountId)
        If CompanyID > 0 Then
        Else
            error1 = "No hay credenciales"
            Return False
        End If
        If getToken(accountId, authorizationId, token, error1) Then
            Try
                Dim client As New WebClient
                Dim dictionaryy As New Dictionary(Of String, Object)
                dictionaryy.Add("QueryCompanyId", CompanyID)
                dictionaryy.Add("qrId", qrID)
                client.Headers("Authorization") = "Bearer " & token
                client.Headers("content-type") = "application/json"
                Dim bytes As Byte() = Encoding.Default.GetBytes(JsonConvert.SerializeObject(dictionaryy, Formatting.None))
                Dim responsebytes As Byte() = client.UploadData("https://marketapi.bnb.com.bo/QRSimple.API/api/v1/main/getCompanyQRStatusAsync", "post", bytes)
                Dim responsebody As String = Encoding.Default.GetString(responsebytes)
                Dim json = JObject.Parse(responsebody)
                Dim results As List(Of JToken) = json.Children().ToList
                Dim success = ""
                Dim message = ""
                Dim qr = ""
                For Each item As JProperty In results
                    item.CreateReader()
                    Select Case item.Name
                        Case "success"
                            success = item.Value.ToString
                        Case "message"
                            message = item.Value.ToString
                        Case "statusId"
                            ' The statusId text is assigned to the Integer estado through VB's
                            ' implicit conversion.
                            estado = item.Value.ToString
                    End Select
                Next
                ' Once the response is parsed, nombreArchivo is set to qrID whether or not the
                ' call succeeded.
                nombreArchivo = qrID
                If success Then
                    Dim respuesta = 0
                    ' For a remote paid status, the stored Estado is read first so a payment
                    ' already recorded can be detected.
                    If estado = 2 Then '1 es activado pendiente de pago, 2 es pagado, 3 expirado
                        Dim dt As DataTable = BD.ConsultaVer("Estado", "CobrosQR", "qrID='" & SqlTexto(qrID) & "'")
                        If dt.Rows.Count > 0 Then
                            respuesta = NZ(dt.Rows(0)(0), 0)
                        End If
                    End If
                    ' Example: the first check, with remote 2 and stored 1, updates the row to 2
                    ' and inserts into MySQL. A later check finds stored 2, returns 6 and skips
                    ' both, so each payment is sent once.
                    If respuesta = 2 Then
                        estado = 6
                    Else
                        BD.ConsultaModificar("CobrosQR", "Estado=" & estado, "qrID='" & SqlTexto(qrID) & "'")
                        If estado = 2 Then
                            '1 es activado pendiente de pago, 2 es pagado, 3 expirado, 4 eliminado por eso de que puede generar nuevos qr
                            Try
                                Dim ctl As New ctlConfiguraciones
                                Dim suc As String = ctl.devolverDescripcion
                                Dim errorText As String = ""

                                ' The row for the MySQL QR table holds company, current time,
                                ' amount, branch description and qrID as text. A failed insert or
                                ' an exception is only logged, and the method still returns True.
                                Dim insert As String = CompanyID & "," & ArmarFechaMysql(Now) & "," & Str(monto) & ",'" & SqlTexto(ctl.devolverDescripcion) & "','" & SqlTexto(qrID) & "'"
                                Dim campos As String = "QR(CompanyID, fecha, Monto, Suc, qrIDstr)"

                                Dim res1 = 0
                                Dim respuesta11 = BD_Mysql.ConsultaInsertar(insert, campos, res1, errorText)
                                If respuesta11 = 1 Then
                                Else
                                    ' Logging is skipped for one style setting, here and in the
                                    ' other log calls below.
                                    If Not ConfigToptech.configuration.gStyleBoliches1 = StyleBoliches1.BurGer_Canasto Then
                                        Dim Log As New clsLogg
                                        Log.Insertar("Mysql QR", "error subiendo " & errorText, 0)
                                    End If
                                End If

                            Catch ex As Exception
                                If Not ConfigToptech.configuration.gStyleBoliches1 = StyleBoliches1.BurGer_Canasto Then
                                    Dim Log As New clsLogg
                                    Log.Insertar("Mysql QR", "error subiendo " & ex.Message, 0)
                                End If
                            End Try

                        End If
                    End If
                    client.Dispose()
                    Return True
                Else
                    If Not ConfigToptech.configuration.gStyleBoliches1 = StyleBoliches1.BurGer_Canasto Then
                        Dim Log As New clsLogg
                        Log.Insertar("CobrosQR", "error verificando " & message, 0)
                    End If
                    ' A QR the service does not know is marked Estado 5 and its flagSync is reset
                    ' to NULL.
                    If message = "QR id does not exist" Then
                        BD.ConsultaModificar("CobrosQR", "Estado=" & 5 & ",flagSync=NULL", "qrID='" & SqlTexto(qrID) & "'")
                    End If
                    client.Dispose()
                    error1 = message
                    Return False
                End If
            Catch ex As Exception
                ' An exception here returns False without setting error1.
                Return False
            End Try
        Else
            Return False
        End If
    End Function
End Class
