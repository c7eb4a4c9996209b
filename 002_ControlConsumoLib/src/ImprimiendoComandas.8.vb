' Pushes locally stored sales that are not yet synchronised to a SOAP sales service, and sends
' notification emails over SMTP. SubirSacOLD walks the pending-sales table and sends one header
' call and then one detail call per line for each sale. It then either deletes the pending record
' or stores a shortened error text against it. SendEmailA, SendEmail and sendEmailData each read
' SMTP settings through ctlEmail.devolver, split a semicolon list of recipients and append a fixed
' signature to the body. The two PDF-capable senders render the text into Info.pdf in the working
' directory with iText, attach it and delete it after sending, so concurrent sends would overwrite
' each other's attachment.
Imports System.Drawing
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Windows.Forms
Imports iText.Kernel.Geom
Imports iText.Kernel.Pdf
Imports iText.Layout.Element
Imports iText.Layout.Properties
Imports ThoughtWorks.QRCode.Codec
Imports ConfigRennelor.configuration

Partial Public Module ImprimiendoComandas

    ''' <summary>
    ''' Each pending row is handled inside its own Try, so a failure on one sale is recorded against
    ''' that row and the loop moves on to the next. A message box is shown at the end whether or not
    ''' anything was sent.
    ''' </summary>
    Public Sub SubirSacOLD()

        Dim result As New System.Data.DataTable()
        Dim numeroEstablecimiento As Integer = 0
        Dim ctlVentasNoSincronizadas As New ctlVentasNoSincronizadas
        Dim ctlVisitas As New ctlVisitas
        Dim ctlDetalleCuenta As New ctlDetalleCuenta
        Dim resultdetalleVenta As New Data.DataTable

        ' Rows supply VisitaID, FacturaID and VentaNoSincronizadaID. FacturaID may be DBNull and
        ' is turned into 0 through NZ wherever it is read.
        result = ctlVentasNoSincronizadas.devolverVentasNoSincronizadas
        ' When gStyleBoliches1 is 343 the establishment number is fixed at 0. Otherwise it is
        ' taken from the trimmed Sucursal of the first configuration row. SQL Server SUBSTRING
        ' starting at position 0 with length 2 yields only the first character, so '7ABC' gives
        ' '7'.
        If CInt(gStyleBoliches1) = 343 Then
            numeroEstablecimiento = 0
        Else
            numeroEstablecimiento = BD.ConsultaVer("select SUBSTRING(LTRIM(Sucursal),0,2) as sucursal  from Configuraciones").Rows(0).Item(0)
        End If

        ' The service client is created only when there is at least one pending sale.
        If result.Rows.Count > 0 Then

            Dim Sac As New Sac.WebServiceVentasSoapClient
            ' For that same style value the endpoint is replaced, with gModo_Remoto choosing
            ' between a local and a remote address. Other values keep the client's configured
            ' endpoint.
            If CInt(gStyleBoliches1) = 343 Then

                If Not gModo_Remoto Then
                    Sac.Endpoint.Address = New System.ServiceModel.EndpointAddress("http://192.168.10.10")
                Else
                    Sac.Endpoint.Address = New System.ServiceModel.EndpointAddress("http://203.0.113.43")
                End If
            End If

            ' These locals are declared once and reused for every sale. Only venta and valor2 are
            ' cleared at the start of each pass.
            Dim venta As String = ""
            Dim vistoBueno As String = ""
            Dim Fideligold As String = ""
            Dim IdVendedor As Integer = 0
            Dim FechaVenta As Date = Now()
            Dim StrCaja As String = ""
            Dim idCuenta As Integer = 0
            Dim idAreaUnidadNegocio As Integer = 0
            Dim StrConcepto As String = ""
            Dim comvalor As String = ""
            Dim dblTotalCurrent As Double = 0.0
            Dim valor2 As String = ""
            For cont As Integer = 0 To result.Rows.Count - 1 Step 1

                Try

                    venta = ""
                    valor2 = ""
                    ' Header values for the visit and invoice pair are looked up here. comvalor is
                    ' then forced to "0", whatever the lookup produced, before the header is sent.
                    ctlVisitas.CabecerSacNet(CInt(result.Rows(cont).Item("VisitaID")), 0, NZ(result.Rows(cont).Item("FacturaID"), 0), vistoBueno, Fideligold, IdVendedor, FechaVenta, StrCaja, idCuenta, idAreaUnidadNegocio, StrConcepto, comvalor, dblTotalCurrent)
                    comvalor = "0"

                    ' The string returned by VentaCabecera is passed as the first argument of
                    ' every VentaDetalle call for this sale, so the header must be sent before any
                    ' detail line. Converting the establishment number to text and back leaves its
                    ' value unchanged.
                    venta = Sac.VentaCabecera(ArmarSoloFechaSTR(FechaVenta), result.Rows(cont).Item("VisitaID"), IdVendedor, vistoBueno, Fideligold, CInt(numeroEstablecimiento.ToString), comvalor, dblTotalCurrent, idAreaUnidadNegocio)

                    Dim errorFlag As Boolean = False
                    ' Detail lines are fetched with the same visit and invoice ids used for the
                    ' header.
                    resultdetalleVenta = ctlDetalleCuenta.DevolverDetalleSacNet(CInt(result.Rows(cont)("VisitaID")), NZ(result.Rows(cont)("FacturaID"), 0))
                    For contDet As Integer = 0 To resultdetalleVenta.Rows.Count - 1 Step 1
                        errorFlag = False
                        ' A trailing "Xx" is stripped from the product code, so "1234Xx" becomes
                        ' "1234". The row itself is updated, which means the retry below sends the
                        ' stripped code too.
                        If resultdetalleVenta.Rows(contDet)("Codigo").ToString.EndsWith("Xx") Then
                            resultdetalleVenta.Rows(contDet)("Codigo") = resultdetalleVenta.Rows(contDet)("Codigo").ToString.Substring(0, resultdetalleVenta.Rows(contDet)("Codigo").ToString.Length - 2)
                        End If
                        ' valor2 keeps the code being sent so the error texts below can name the
                        ' product.
                        valor2 = resultdetalleVenta.Rows(contDet)("Codigo")
                        ' A failure marks this line as bad. If the message is the missing-row
                        ' text, the user is asked to fix the product and the same call is repeated
                        ' once after the box is closed. If that retry also throws, the exception
                        ' leaves this handler and is caught by the per-sale handler below.
                        Try
                            Sac.VentaDetalle(venta, resultdetalleVenta.Rows(contDet)("Codigo"), resultdetalleVenta.Rows(contDet)("Cantidad"), resultdetalleVenta.Rows(contDet)("Descuento"))
                        Catch ex As Exception
                            errorFlag = True
                            If ex.Message.Contains("No data exists for the row or column.") Then
                                MsgBox("No existe el producto: " & valor2 & " / " & resultdetalleVenta.Rows(contDet)("Nombre") & ". Verifique en el sistema contable y dele aceptar para reintentar")
                                Sac.VentaDetalle(venta, resultdetalleVenta.Rows(contDet)("Codigo"), resultdetalleVenta.Rows(contDet)("Cantidad"), resultdetalleVenta.Rows(contDet)("Descuento"))
                                errorFlag = False
                            End If
                        End Try
                    Next
                    ' The flag is cleared at the start of every detail line, so this branch
                    ' follows the outcome of the last line processed. SetVentaNoSincronizadaID
                    ' must be called first in both branches, because EliminarVentasNoSincronizadas
                    ' and GuardarVentas act on that id.
                    If Not errorFlag Then
                        ctlVentasNoSincronizadas.SetVentaNoSincronizadaID(result.Rows(cont).Item("VentaNoSincronizadaID"))
                        ctlVentasNoSincronizadas.EliminarVentasNoSincronizadas()
                    Else
                        ctlVentasNoSincronizadas.SetVentaNoSincronizadaID(result.Rows(cont).Item("VentaNoSincronizadaID"))
                        ctlVentasNoSincronizadas.GuardarVentas(ctlVisitas.GetID, "No existe el producto: " & valor2, 0)
                    End If
                Catch ex As Exception
                    Dim MSGeX As String

                    ' Any exception for the sale ends up here, including those from the header
                    ' lookup, the header call or a failed retry. Known server prefixes are
                    ' stripped so the stored text starts at the useful part.
                    MSGeX = ex.Message.ToString
                    ' The generic prefix is removed last. Removing it first would leave text such
                    ' as "ORA-20501: " in front of the message.
                    MSGeX = MSGeX.Replace("System.ServiceModel.FaultException: Server was unable to process request. ---> ", "")
                    MSGeX = MSGeX.Replace("Server was unable to process request. ---> ORA-20501: ", "")
                    MSGeX = MSGeX.Replace("Server was unable to process request. ---> ORA-00604: ", "")
                    MSGeX = MSGeX.Replace("Server was unable to process request. ---> ", "")

                    ' When a product code is known it is put in front, giving for example "Prod
                    ' Code 1234. No data exists for the row or column.".
                    If MSGeX.Contains("No data exists for the row or column.") Then
                        MSGeX = If(valor2.Length > 0, "Prod Code " & valor2 & ". ", "") & MSGeX
                    End If
                    ' Any message containing the duplicate-number text is reduced to exactly that
                    ' sentence.
                    If MSGeX.Contains("NroDoc ya Existe, Otro usuario en la red ya registro este Valor.") Then
                        MSGeX = "NroDoc ya Existe, Otro usuario en la red ya registro este Valor."
                    End If

                    Dim Substred As String
                    ' The stored message is capped at 449 characters. A 450-character message
                    ' loses its last character, while a 449-character one is kept whole.
                    Dim Lon As Integer = 449
                    If MSGeX.ToString.Length < 450 Then
                        Lon = MSGeX.ToString.Length
                    End If
                    Substred = MSGeX.ToString.Substring(0, Lon)

                    ctlVentasNoSincronizadas.SetVentaNoSincronizadaID(result.Rows(cont).Item("VentaNoSincronizadaID"))
                    ctlVentasNoSincronizadas.GuardarVentas(ctlVisitas.GetID, Substred, 0)
                End Try
            Next
        End If
        MsgBox("Termino!")
    End Sub

    ''' <summary>
    ''' Sends data to the semicolon-separated addresses in correo. It reports failure through the
    ''' return value and error1 instead of message boxes. error1 is set to "no internet" when
    ''' CheckForInternetConnection fails, or to the exception message for any other failure.
    ''' </summary>
    Function SendEmailA(ByVal correo As String, ByVal data As String, ByVal titulo As String, ByVal copiaAmi As Boolean, ByVal enPDF As Boolean, ByRef error1 As String) As Boolean
        Dim adjunto As Attachment = Nothing
        Try
            If CheckForInternetConnection() Then
                ' Recipients are split on ';', so "A; B" gives "A" and " B"; each entry is trimmed
                ' when it is added below.
                Dim Separador() As String = correo.Split(";")
                If Separador.Length = 0 Then
                    error1 = "no correo"
                    Return False
                End If
                ' In PDF mode the text is measured with a 12-point font, and a width above 400
                ' pixels makes the PDF use landscape A4.
                If enPDF = True Then
                    Dim fnt As Font = New Font("FontA1x1", 12)
                    Dim tamanoTexto As Size = TextRenderer.MeasureText(data, fnt)
                    Dim masdeUnaPagina As Boolean = False
                    If tamanoTexto.Width > 400 Then
                        masdeUnaPagina = True
                    End If

                    ' Any leftover Info.pdf in the working directory is removed before a fresh one
                    ' is written.
                    If File.Exists("Info.pdf") Then
                        File.Delete("Info.pdf")
                    End If

                    Dim Writer As PdfWriter = New PdfWriter("Info.pdf")
                    Dim pdf As PdfDocument = New PdfDocument(Writer)
                    Dim documento As iText.Layout.Document = New iText.Layout.Document(pdf)

                    ' The default page size applies to pages created afterwards, so it is set
                    ' before any paragraph is added.
                    If masdeUnaPagina Then
                        pdf.SetDefaultPageSize(PageSize.A4.Rotate())
                    End If
                    Dim paragraph0 As Paragraph
                    paragraph0 = New Paragraph(titulo).SetTextAlignment(TextAlignment.CENTER).SetFontSize(15)
                    documento.Add(paragraph0)

                    ' The body is split at tab characters. Each run of text is added followed by
                    ' an iText Tab element, so "A" vbTab "B" becomes "A", Tab, "B". The run after
                    ' the last tab is added after the loop.
                    Dim parrafo As Paragraph
                    parrafo = New Paragraph("").SetTextAlignment(TextAlignment.LEFT).SetFontSize(9)
                    parrafo.SetWordSpacing(-1)
                    Dim nn As String = ""
                    For i = 0 To data.Length - 1
                        If data(i) = vbTab Then
                            parrafo.Add(nn)
                            parrafo.Add(New Tab())
                            nn = ""
                        Else
                            nn = nn & data(i)
                        End If
                    Next
                    parrafo.Add(nn)
                    documento.Add(parrafo)
                    ' Closing the document finishes writing Info.pdf, which must happen before the
                    ' file is attached.
                    documento.Close()

                    ' In PDF mode the mail body is only the signature, because the content travels
                    ' in the attachment. Otherwise the signature is appended to the text.
                    data = vbCr & vbCr & "Gracias, el equipo de Rennelor" & vbCr & vbCr & "Este es un mensaje automatizado. Por favor no responda a este correo." & vbCr & "Por cualquier consulta puede escribirnos a mailto:soporte@empresa.example" & vbCr & "Rennelor Ⓒ 2014-" & Today.Year
                Else
                    data = data & vbCr & vbCr & "Gracias, el equipo de Rennelor" & vbCr & vbCr & "Este es un mensaje automatizado. Por favor no responda a este correo." & vbCr & "Por cualquier consulta puede escribirnos a mailto:soporte@empresa.example" & vbCr & "Rennelor Ⓒ 2014-" & Today.Year
                End If
                Dim datosEmail As New ctlEmail
                Dim id As Integer = 0

                Dim Email As String = ""
                Dim password As String = ""
                Dim port As String = ""
                Dim direccion As String = ""
                Dim servidor As String = ""
                Dim ssl As Boolean = False
                ' Sender account, password, port, from-address, host and SSL flag are read into
                ' these locals through devolver.
                datosEmail.devolver(id, Email, password, port, direccion, servidor, ssl)

                Dim SmtpClient As New SmtpClient

                Dim mail As New MailMessage
                SmtpClient.Credentials = New Net.NetworkCredential(Email, password)
                ' port is a String and is converted to Integer on assignment. A non-numeric value
                ' throws and is reported through error1.
                SmtpClient.Port = port
                If ssl Then
                    SmtpClient.EnableSsl = True
                End If

                SmtpClient.Host = servidor
                mail = New MailMessage()
                mail.From = New MailAddress(direccion)
                For Each email1 In Separador
                    mail.[To].Add(email1.ToString.Trim)
                Next
                If copiaAmi Then
                    ' A blind copy goes to a fixed address when copiaAmi is set.
                    mail.Bcc.Add("copias@empresa.example")
                End If

                mail.Subject = titulo
                mail.Body = data

                If enPDF Then
                    If File.Exists("Info.pdf") Then
                        adjunto = New Attachment(("Info.pdf"))
                        mail.Attachments.Add(adjunto)
                    End If
                End If

                ' The callback is set process-wide and accepts a server certificate only when
                ' there are no SSL policy errors.
                ServicePointManager.ServerCertificateValidationCallback =
                    Function(s, certificate, chain, errores)
                        Return errores = SslPolicyErrors.None
                    End Function
                ' The Finally releases the attachment's hold on Info.pdf before deleting the file,
                ' whether or not Send succeeds. The file cannot be deleted while the attachment
                ' still has it open.
                Try
                    SmtpClient.Send(mail)
                Finally
                    If adjunto IsNot Nothing Then
                        adjunto.Dispose()
                    End If
                    If File.Exists("Info.pdf") Then
                        File.Delete("Info.pdf")
                    End If
                End Try
                Return True
            Else
                error1 = "no internet"
                Return False
            End If
        Catch ex As Exception
            ' Releases the attachment if it was created before the failure. Calling Dispose again
            ' after the inner Finally already did so has no further effect.
            If adjunto IsNot Nothing Then
                adjunto.Dispose()
            End If
            error1 = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Works like SendEmailA, except that recipients come from ctlConfiguraciones.devolverEmails.
    ''' Results are shown in message boxes when conMsgbox is True, and failures are logged through
    ''' clsLogg instead of being returned.
    ''' </summary>
    Public Sub SendEmail(data As String, titulo As String, copiaAmi As Boolean, enPDF As Boolean, Optional conMsgbox As Boolean = True)
        Dim adjunto As Attachment = Nothing
        Try

            If CheckForInternetConnection() Then
                Dim correoconfig As New ctlConfiguraciones
                Dim correo As String = correoconfig.devolverEmails
                Dim Separador() As String = correo.Split(";")
                If Separador.Length = 0 Then Exit Sub

                Dim MSGE As String = ""
                ' When gStyleBoliches1 is 345, the PDF form is used whatever enPDF was passed.
                If CInt(gStyleBoliches1) = 345 Then
                    enPDF = True
                End If
                If enPDF = True Then
                    ' If building the PDF fails, the error is shown when allowed and the body
                    ' falls back to the plain text plus signature. A partly written Info.pdf is
                    ' still attached if the file exists when the attachment step runs.
                    Try
                        Dim fnt As Font = New Font("FontA1x1", 12)
                        Dim tamanoTexto As Size = TextRenderer.MeasureText(data, fnt)
                        Dim masdeUnaPagina As Boolean = False
                        If tamanoTexto.Width > 400 Then
                            masdeUnaPagina = True
                        End If

                        If File.Exists("Info.pdf") Then
                            File.Delete("Info.pdf")
                        End If

                        Dim Writer As PdfWriter = New PdfWriter("Info.pdf")
                        Dim pdf As PdfDocument = New PdfDocument(Writer)

                        Dim documento As iText.Layout.Document = New iText.Layout.Document(pdf)

                        If masdeUnaPagina Then
                            pdf.SetDefaultPageSize(PageSize.A4.Rotate())
                        End If
                        Dim paragraph0 As Paragraph
                        paragraph0 = New Paragraph(titulo).SetTextAlignment(TextAlignment.CENTER).SetFontSize(15)
                        documento.Add(paragraph0)

                        Dim parrafo As Paragraph
                        parrafo = New Paragraph("").SetTextAlignment(TextAlignment.LEFT).SetFontSize(9)
                        parrafo.SetWordSpacing(-1)
                        Dim nn As String = ""
                        For i = 0 To data.Length - 1
                            If data(i) = vbTab Then
                                parrafo.Add(nn)
                                parrafo.Add(New Tab())
                                nn = ""
                            Else
                                nn = nn & data(i)
                            End If
                        Next
                        parrafo.Add(nn)
                        documento.Add(parrafo)
                        documento.Close()
                        ' The body here uses CRLF line breaks, while SendEmailA and sendEmailData
                        ' use CR only.
                        data = vbCrLf & vbCrLf & "Gracias, el equipo de Rennelor" & vbCrLf & vbCrLf & "Este es un mensaje automatizado. Por favor no responda a este correo." & vbCrLf & "Por cualquier consulta puede escribirnos a mailto:soporte@empresa.example" & vbCrLf & "Rennelor  Ⓒ 2014-" & Today.Year
                    Catch ex As Exception
                        If conMsgbox Then
                            MsgBox(ex.Message)
                        End If
                        data = data & vbCrLf & vbCrLf & "Gracias, el equipo de Rennelor" & vbCrLf & vbCrLf & "Este es un mensaje automatizado. Por favor no responda a este correo." & vbCrLf & "Por cualquier consulta puede escribirnos a mailto:soporte@empresa.example" & vbCrLf & "Rennelor  Ⓒ 2014-" & Today.Year
                    End Try
                Else

                    data = data & vbCrLf & vbCrLf & "Gracias, el equipo de Rennelor" & vbCrLf & vbCrLf & "Este es un mensaje automatizado. Por favor no responda a este correo." & vbCrLf & "Por cualquier consulta puede escribirnos a mailto:soporte@empresa.example" & vbCrLf & "Rennelor  Ⓒ 2014-" & Today.Year
                End If
                Dim datosEmail As New ctlEmail
                Dim id As Integer = 0

                Dim Email As String = ""
                Dim password As String = ""
                Dim port As String = ""
                Dim direccion As String = ""
                Dim servidor As String = ""
                Dim ssl As Boolean = False
                datosEmail.devolver(id, Email, password, port, direccion, servidor, ssl)

                Dim SmtpClient As New SmtpClient

                Dim mail As New MailMessage
                If ssl Then
                    SmtpClient.EnableSsl = True
                End If
                SmtpClient.Credentials = New Net.NetworkCredential(Email, password)
                SmtpClient.Port = port
                SmtpClient.Host = servidor
                mail = New MailMessage()
                mail.From = New MailAddress(direccion)
                For Each email1 In Separador
                    ' Blank entries, such as the one left by a trailing ';', are skipped.
                    If email1.ToString.Trim.Length > 0 Then mail.[To].Add(email1.ToString.Trim)
                Next
                ' Send waits at most 20 seconds (20000 ms) before timing out.
                SmtpClient.Timeout = 20000
                ' Subjects longer than 73 characters are cut to their first 73, so a 100-character
                ' title keeps 73.
                If titulo.Length > 73 Then
                    mail.Subject = titulo.Substring(0, 73)
                Else
                    mail.Subject = titulo
                End If
                mail.Body = data

                If enPDF Then
                    If File.Exists("Info.pdf") Then
                        ' Attachment errors are swallowed so the mail still goes out without the
                        ' PDF.
                        Try

                            adjunto = New Attachment(("Info.pdf"))

                            mail.Attachments.Add(adjunto)
                        Catch ex As Exception

                        End Try
                    End If
                End If
                If copiaAmi Then
                    mail.Bcc.Add("copias@empresa.example")
                End If
                ServicePointManager.ServerCertificateValidationCallback =
                    Function(s, certificate, chain, errores)
                        Return errores = SslPolicyErrors.None
                    End Function
                Try
                    SmtpClient.Send(mail)
                Finally
                    If adjunto IsNot Nothing Then
                        adjunto.Dispose()
                    End If
                    If File.Exists("Info.pdf") Then
                        ' A failed delete is ignored, so it cannot turn a completed send into the
                        ' exception path.
                        Try
                            File.Delete("Info.pdf")
                        Catch ex As Exception

                        End Try
                    End If
                End Try

                If adjunto IsNot Nothing Then
                    adjunto.Dispose()
                End If
                If conMsgbox Then
                    MsgBox("Email enviado")
                End If
            Else
                ' Without connectivity the attempt is logged under "Mail" and nothing is sent.
                Dim logg As New clsLogg
                logg.Insertar("Mail", "No Tiene Intenet", 0)
                If conMsgbox Then
                    MsgBox("No tiene internet")
                End If
            End If

        Catch ex As Exception
            If adjunto IsNot Nothing Then
                adjunto.Dispose()
            End If
            ' Any other failure is logged with the generic text "Excepcion". The full exception
            ' appears only in the message box.
            Dim logg As New clsLogg
            logg.Insertar("Mail", "Excepcion", 0)
            If conMsgbox Then
                MsgBox(ex.ToString)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Sends data to the configured recipients with up to two existing files attached, and always
    ''' reports the result in a message box. No PDF is generated, and the attached files are left on
    ''' disk.
    ''' </summary>
    Public Sub sendEmailData(ByVal data As String, ByVal titulo As String, ByVal copiaAmi As Boolean, archivo As String, Optional archivo2 As String = "")
        Try

            If CheckForInternetConnection() Then
                Dim correoconfig As New ctlConfiguraciones
                Dim correo As String = correoconfig.devolverEmails
                Dim Separador() As String = correo.Split(";")
                If Separador.Length = 0 Then Exit Sub

                Dim MSGE As String = ""

                data = data & vbCr & vbCr & "Gracias, el equipo de Rennelor" & vbCr & vbCr & "Este es un mensaje automatizado. Por favor no responda a este correo." & vbCr & "Por cualquier consulta puede escribirnos a mailto:soporte@empresa.example" & vbCr & "Rennelor  Ⓒ 2014-" & Today.Year

                Dim datosEmail As New ctlEmail
                Dim id As Integer = 0

                Dim Email As String = ""
                Dim password As String = ""
                Dim port As String = ""
                Dim direccion As String = ""
                Dim servidor As String = ""
                Dim ssl As Boolean = False
                datosEmail.devolver(id, Email, password, port, direccion, servidor, ssl)

                Dim SmtpClient As New SmtpClient

                Dim mail As New MailMessage
                If ssl Then
                    SmtpClient.EnableSsl = True
                End If
                SmtpClient.Credentials = New Net.NetworkCredential(Email, password)
                SmtpClient.Port = port
                SmtpClient.Host = servidor
                mail = New MailMessage()
                mail.From = New MailAddress(direccion)
                For Each email1 In Separador
                    If email1.ToString.Trim.Length > 0 Then mail.[To].Add(email1.ToString.Trim)
                Next
                SmtpClient.Timeout = 20000
                ' Each file is attached only if its path exists, so a missing file means the mail
                ' is sent without it. archivo2 is checked only when it is not empty.
                If File.Exists(archivo) Then mail.Attachments.Add(New Attachment((archivo)))
                If archivo2 <> "" Then
                    If File.Exists(archivo2) Then mail.Attachments.Add(New Attachment((archivo2)))
                End If
                If titulo.Length > 73 Then
                    mail.Subject = titulo.Substring(0, 73)
                Else
                    mail.Subject = titulo
                End If

                mail.Body = data

                If copiaAmi Then
                    mail.Bcc.Add("copias@empresa.example")
                End If
                ServicePointManager.ServerCertificateValidationCallback =
                    Function(s, certificate, chain, errores)
                        Return errores = SslPolicyErrors.None
                    End Function
                ' Disposing the message after the send also disposes its attachments, which
                ' releases the attached files.
                SmtpClient.Send(mail)
                mail.Dispose()
                MsgBox("Email enviado")
            Else
                Dim logg As New clsLogg
                logg.Insertar("Mail", "No Tiene Intenet", 0)
                MsgBox("No tiene internet")
            End If

        Catch ex As Exception
            Dim logg As New clsLogg
            logg.Insertar("Mail", "Excepcion", 0)
            MsgBox(ex.ToString)
        End Try
    End Sub

End Module
