' Sends invoice and cancellation notices by SMTP, and prints a short ticket recording a payment
' made with another account. Both mail functions follow the same path: they check connectivity,
' load the server settings through ctlEmail.devolver, build the message, add each
' semicolon-separated recipient, set the process-wide certificate callback and send. On failure
' they log a truncated message through clsLogg and return False. The printing function reads
' configuration flags to decide whether to print at all, picks a printer, and writes the ticket
' through PrinterClass, ending with a paper feed, a cut and EndDoc.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Imports System.Xml
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

Partial Public Module ImprimiendoComandas

    ''' <summary>
    ''' Returns True only after the message is sent. It returns False when there is no connection,
    ''' when emailTo is empty, or on any exception; in that last case Error1 receives the full
    ''' exception text and the first 200 characters are logged.
    ''' </summary>
    Public Function sendEmailFactura(ByVal emailTo As String, ByVal archivoXML As String, ByVal archivoFactura As String, ByVal Modalidad As Integer, ByVal NombreFactura As String, ByVal NroFactura As String, ByVal FechaEmision As DateTime, link As String, esFactura As Boolean, ByRef Error1 As String) As Boolean
        Dim mail As New System.Net.Mail.SmtpClient
        Dim msg As New System.Net.Mail.MailMessage

        Try

            If CheckForInternetConnection() Then
                If emailTo.Length = 0 Then Return False

                Dim body As String = ""


                ' The body wording depends on the flags. When esFactura is False it names a "Nota
                ' Debito Credito". Otherwise Modalidad 1 gives "Factura Electrónica" and any other
                ' value gives "Factura Computarizada". The link is inserted verbatim as the
                ' download page.
                Dim L2 As String = "Estimado(a) " + NombreFactura.ToString.ToUpper + ", " + vbCrLf + vbCrLf + "Adjunto a este correo, encontrará su " + If(Not esFactura, "Nota Debito Credito", "Factura " + If(Modalidad = 1, "Electrónica", "Computarizada") + " en Línea (Representación Gráfica)") + " con N°  " + NroFactura + " emitida en " + ArmarSoloFechaSTR(FechaEmision) + " y la información de la transacción en formato XML. " + vbCrLf + vbCrLf + "Este correo se genera de forma automática. Si tiene algún problema al abrir la factura, también puede descargarla desde la página web " + link + vbCrLf + vbCrLf + "Cualquier consulta respecto a la factura, no dude realizarla dentro del mes de su emisión. " + vbCrLf + vbCrLf + "Gracias por su preferencia!"
                Dim L As New ctlEmail

                Dim Id As Integer = 0
                Dim user As String = ""
                Dim pass As String = ""
                Dim port As String = ""
                Dim from As String = ""
                Dim host As String = ""
                Dim enableSSL As Boolean = False

                ' devolver fills these ByRef locals with the stored SMTP settings; the empty
                ' defaults remain wherever it leaves a value unchanged.
                L.devolver(Id, user, pass, port, from, host, enableSSL)

                If enableSSL Then mail.EnableSsl = True Else mail.EnableSsl = False

                mail.Credentials = New System.Net.NetworkCredential(user, pass)

                ' port is a String converted implicitly to Integer here, so a non-numeric value
                ' throws and lands in the Catch, which logs and returns False.
                mail.Port = port
                mail.Host = host


                msg = New System.Net.Mail.MailMessage
                msg.From = New System.Net.Mail.MailAddress(from)
                mail.Timeout = 20000

                ' Attachments are added only for files that exist, so a missing PDF or XML still
                ' lets the mail go out with whatever remains.
                If System.IO.File.Exists(archivoFactura) Then
                    msg.Attachments.Add(New System.Net.Mail.Attachment(archivoFactura))
                End If

                If System.IO.File.Exists(archivoXML) Then
                    msg.Attachments.Add(New System.Net.Mail.Attachment(archivoXML))
                End If
                If esFactura Then
                    msg.Subject = "Notificación Emisión de Factura"
                Else
                    msg.Subject = "Notificación Emisión de Nota Debito Credito"
                End If

                msg.Body = L2

                Dim Emails As String() = emailTo.Split(New Char() {";"c})

                If Emails.Length = 0 Then Return False

                Dim email As String

                For Each email In Emails
                    If email.ToString.Trim.Length > 0 Then
                        ' Each ñ in an address is replaced by n before the address is added.
                        msg.To.Add(email.ToString.Trim.Replace("ñ", "n"))
                    End If
                Next


                ' Pemite comunicazacion por SSL
                mail.Timeout = 20000
                ' Replaces the callback for every ServicePointManager connection in the process
                ' with one that accepts a server certificate only when no policy errors are
                ' reported; the callback stays set after this function returns.
                ServicePointManager.ServerCertificateValidationCallback = Function(sender As Object, certificate As X509Certificate, chain As X509Chain, errores As SslPolicyErrors) errores = System.Net.Security.SslPolicyErrors.None
                mail.Send(msg)
                ' Libera Recursos
                msg.Dispose()
                msg = Nothing

                Return True
            Else

                Dim L As New clsLogg
                L.Insertar("Mail", "No Tiene Internet", 0)

                Return False

            End If
        Catch ex As Exception
            Dim L As New clsLogg
            ' Keeps at most 200 characters, so a 350-character message is logged as its first 200.
            L.Insertar("Mail", ex.Message.ToString.Substring(0, If(ex.Message.Length > 200, 200, ex.Message.Length)), 0)

            Error1 = ex.ToString

            ' Libera Recursos
            msg.Dispose()
            msg = Nothing
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Sends a plain-text notice with a caller-supplied title and body and no attachments. Unlike
    ''' sendEmailFactura, it also returns False when the stored user name is empty, and on failure
    ''' it shows the exception in a message box.
    ''' </summary>
    Public Function sendEmailAnularFactura(ByVal emailTo As String, ByVal Titulo As String, ByVal body As String) As Boolean
        Try

            If CheckForInternetConnection() Then
                If emailTo.Length = 0 Then Return False

                Dim body1 As String = ""

                ' The automated-message notice is appended on its own line after the caller's
                ' body.
                body1 = body1 + body + vbCrLf + "Este es un mensaje automatizado. Por favor no responda a este correo."

                'Obtiene Configuraciones Servidor Email de Envio

                Dim L As New ctlEmail

                Dim Id As Integer = 0
                Dim user As String = ""
                Dim pass As String = ""
                Dim port As String = ""
                Dim from As String = ""
                Dim host As String = ""
                Dim enableSSL As Boolean = False

                L.devolver(Id, user, pass, port, from, host, enableSSL)

                If user.Length = 0 Then
                    Return False
                End If

                Dim client As New System.Net.Mail.SmtpClient
                Dim message As New System.Net.Mail.MailMessage

                ' SSL is only ever switched on here; otherwise the SmtpClient default is kept.
                If enableSSL Then
                    client.EnableSsl = True
                End If

                client.Credentials = New System.Net.NetworkCredential(user, pass)


                client.Port = port
                client.Host = host

                message = New System.Net.Mail.MailMessage
                message.From = New System.Net.Mail.MailAddress(from)
                client.Timeout = 20000

                message.Subject = Titulo
                message.Body = body1

                Dim Emails As String() = emailTo.Split(New Char() {";"c})

                If Emails.Length = 0 Then Return False

                Dim email As String

                For Each email In Emails
                    If email.ToString.Trim.Length > 0 Then
                        message.To.Add(email.ToString.Trim)
                    End If
                Next

                ' Pemite comunicazacion por SSL
                ServicePointManager.ServerCertificateValidationCallback = Function(sender As Object, certificate As X509Certificate, chain As X509Chain, errores As SslPolicyErrors) errores = System.Net.Security.SslPolicyErrors.None
                client.Send(message)
                ' Libera Recursos
                message.Dispose()
                message = Nothing

                Return True
            Else

                Dim L As New clsLogg
                L.Insertar("Mail", "No Tiene Internet", 0)

                Return False

            End If
        Catch ex As Exception
            Dim L As New clsLogg
            L.Insertar("Mail", ex.Message.ToString.Substring(0, If(ex.Message.Length > 200, 200, ex.Message.Length)), 0)
            MsgBox(ex.ToString)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Prints a ticket for a payment taken with another account and returns True once EndDoc is
    ''' reached. It returns False when configuration disables printing, when the printer or the
    ''' account description is missing, or when anything throws.
    ''' </summary>
    Public Function imprimirPagandoConOtrasCuentas(ByVal cuentaID As Integer, ByVal Monto As Double, ByVal VisitaID As Integer, Mesa As String) As Boolean
        Try
            ' Remote mode and the style values 266 and 340 suppress the ticket entirely.
            If ConfigRennelor.configuration.gModo_Remoto = True Or ConfigRennelor.configuration.gStyleBoliches1 = 266 Or ConfigRennelor.configuration.gStyleBoliches1 = 340 Then Return False

            Dim LC As New ctlConfiguraciones
            ' Printing requires the ImprimeOtrasCuentas setting. Under style 524 every account and
            ' amount passes; otherwise both a cuentaID above 4 and a positive Monto are needed, so
            ' cuentaID 3 or Monto 0 returns False.
            If LC.ImprimeOtrasCuentas() Then
                If ConfigRennelor.configuration.gStyleBoliches1 = 524 Then
                    'si no voy a discriminar la conseguia entro siempre
                Else
                    If cuentaID > 4 And Monto > 0 Then
                        'entro
                    Else
                        Return False
                    End If
                End If
            Else
                Return False
            End If


            Dim L6 As New ctlConfiguraciones

            Dim L5 As New ctlImpresoras
            Dim found6 As Boolean = False
            Dim VarImpresoraEnProceso6 As String = ""

            ' The invoice printer is preferred; when its name comes back empty, the account
            ' printer is used instead.
            VarImpresoraEnProceso6 = L5.DevolverImprimirFacturaFisico()

            If VarImpresoraEnProceso6 = "" Then
                VarImpresoraEnProceso6 = L5.devolverImpresoraCuentaFisico()
            End If

            ' found6 is passed ByRef and reports whether the named printer was located.
            Dim p As New PrinterClass(My.Application.Info.DirectoryPath, VarImpresoraEnProceso6, found6, "WelravioComprobante", False)

            If Not found6 Then
                MsgBox("No puedo encontrar la impresora " & VarImpresoraEnProceso6)
                Return False
            End If

            ' Create new class to send information to the driver.

            With p

                Dim L As New ctlCuentas
                Dim CuentaDescripcion As String = L.DevolverCuenta(cuentaID)
                ' An empty description stops the function before anything is written to the
                ' ticket.
                If CuentaDescripcion.Length = 0 Then Return False

                .AlignCenter()
                .BigFont()
                .WriteLine("COBRADO CON")
                .Bold = True
                .WriteLine(CuentaDescripcion.ToUpper)
                .Bold = False
                .AlignLeft()
                .NormalBiggerFont()
                .FeedPaper(1)



                If Mesa.Length > 0 Then
                    .Bold = True
                    .WriteLine(Mesa)
                    .Bold = False
                End If


                .WriteLine("Fecha: " & ArmarFechaSTR(Now))
                ' With the format "#,###.##", 1234.5 prints as 1,234.5 under a culture that uses
                ' comma grouping. Trailing zeros and a leading zero are dropped, so 0.5 prints as
                ' .5.
                .WriteLine("Monto: " & Monto.ToString("#,###.##"))
                ' The visit identifier line is printed only for a positive VisitaID.
                If VisitaID > 0 Then
                    .WriteLine("CuentaId: " & VisitaID)
                End If

                ' Styles 389 and 268 add the configured description, centered, at the foot of the
                ' ticket.
                If ConfigRennelor.configuration.gStyleBoliches1 = 389 Or ConfigRennelor.configuration.gStyleBoliches1 = 268 Then
                    .AlignCenter()
                    .NormalBiggerFont()
                    .WriteLine(LC.devolverDescripcion)
                End If

                ' The feed, cut and EndDoc calls finish the ticket in that order.
                .FeedPaper(1)
                .CutPaper()
                .EndDoc()
            End With

            Return True

        Catch ex As Exception
            ' Exceptions are swallowed without logging, so the caller only sees False.
            Return False
        End Try


    End Function


End Module
