Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Net
Imports System.Data.SqlClient
Imports System.Data
Imports Newtonsoft.Json

''' <summary>
''' Module-level fields are shared, so every form sees the same instances and settings.
''' </summary>
Public Module PropiedadesGenerales
    Public _DesdeLayout As Boolean = False
    Public reiniciandoSistema1 As Boolean = False
    Public Const CulturaString As String = "es-BO"
    Public ColorFondo As Color = Color.FromArgb(210, 228, 243)
    Public gTipoUsuarioID As Integer = 0
    Public GeneralGrid As New DataGridView
    Public ColumnaDecimal As New System.Windows.Forms.DataGridViewColumn
    Public ColumnaDerecha As New System.Windows.Forms.DataGridViewColumn
    Public ColumnaMiles As New System.Windows.Forms.DataGridViewColumn
    Public ColumnaFechaCorta As New System.Windows.Forms.DataGridViewColumn
    Public ColumnaHora As New System.Windows.Forms.DataGridViewColumn
    ''' <summary>
    ''' Created on first use by the mode-2 send paths and kept for later sends; it is not added to
    ''' any form.
    ''' </summary>
    Private webBrowserWhatsapp As System.Windows.Forms.WebBrowser

    ''' <summary>
    ''' Deletes every .config file under the app's folder in the user's local AppData, in all
    ''' subfolders, then reloads the settings. A missing folder throws from GetFiles, and there is
    ''' no handler here.
    ''' </summary>
    Public Sub ReiniciarConfigFileOld()
        Dim result As MsgBoxResult = MsgBox("Desea reiniciar la configuracion en este equipo? despues debe entrar a Administracion-> Configuracion y configurarlo", vbYesNo, " Reiniciar ")
        If result = MsgBoxResult.Yes Then
            Dim userDocuments As String = "C:\Users\" & Environment.UserName & "\AppData\Local\ProveedorSoft\"
            ' Get all files with .config extension recursively
            Dim files As String() = Directory.GetFiles(userDocuments, "*.config", SearchOption.AllDirectories)
            ' Delete each file
            For Each archivo As String In files
                System.IO.File.Delete(archivo)
            Next
            My.Settings.Reload()
        End If
    End Sub
    ''' <summary>
    ''' After confirmation, deletes only the user config file that failed to load. Returns True only
    ''' when that file was deleted and the settings reloaded.
    ''' </summary>
    Public Function reiniciaConfigFileNEw() As Boolean
        Try
            My.Settings.Reload()
        Catch ex As System.Configuration.ConfigurationErrorsException
            Dim configError As System.Configuration.ConfigurationErrorsException = ex
            ' The broken file name comes from InnerException. If that is missing, this line throws
            ' from inside the Catch and the exception reaches the caller.
            Dim filename As String = CType(configError.InnerException, System.Configuration.ConfigurationErrorsException).Filename

            Dim result As MsgBoxResult = MsgBox("Desea reiniciar la configuracion en este equipo? despues debe entrar a Administracion-> Configuracion y configurarlo", vbYesNo, " Reiniciar ")
            If result = MsgBoxResult.Yes Then
                ' Delete the file so everything will work ok Then reload settings
                System.IO.File.Delete(filename)
                My.Settings.Reload()
                Return True
            End If
        End Try
        Return False
    End Function
    ''' <summary>
    ''' A missing value becomes 0, the same ID the combo fill uses for its blank first row.
    ''' </summary>
    Public Function DevolverValorLlaveForaneaCero(ByVal variable As Int32?) As Int32
        If variable.HasValue Then
            Return variable.Value
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Opens a WhatsApp chat with mensaje for Telefono, or copies it, according to
    ''' My.Settings.SettingWhatsapp. Telefono "0" sends nothing, and "-1" opens WhatsApp without a
    ''' recipient. When sinAlerta is True, errors are swallowed without a message.
    ''' </summary>
    Public Sub enviarWhatsapp(Telefono As String, mensaje As String, sinAlerta As Boolean)
        Try

            If Telefono = "0" Then
            Else
                If Telefono = "-1" Then
                    'no tiene nro por algun motivo
                Else
                    Telefono = Telefono.Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "")
                End If
                Dim cfg As New ControlConsumoLib.ctlConfiguraciones
                Dim URLWhatsapp As String = ""
                If My.Settings.SettingWhatsapp = 0 Then
                    URLWhatsapp = "whatsapp://"
                ElseIf My.Settings.SettingWhatsapp = 1 Then
                    URLWhatsapp = "https://web.whatsapp.com/"
                ElseIf My.Settings.SettingWhatsapp = 2 Then
                    URLWhatsapp = "whatsapp://"
                ElseIf My.Settings.SettingWhatsapp = 3 Then
                    URLWhatsapp = "https://api.whatsapp.com/"
                ElseIf My.Settings.SettingWhatsapp = 4 Then
                    ' The clipboard receives the plain text; the escaping below is only for URLs.
                    Clipboard.Clear()
                    Clipboard.SetDataObject(mensaje)
                    Exit Sub
                End If
                ' The whole message is percent-escaped once, so newlines, ampersands and accents
                ' survive inside the text parameter.
                mensaje = Uri.EscapeDataString(mensaje)
                Dim url1 As String = ""
                ' A leading "+" or "591" is taken as a full international number; anything else
                ' gets 591 prepended. Example: "(7) 123-4567" becomes "71234567" and then
                ' phone=59171234567.
                If Telefono.StartsWith("+") Then
                    url1 = URLWhatsapp & "send?phone=" & Telefono.Replace("+", "") & "&text= "
                    URLWhatsapp = URLWhatsapp & "send?phone=" & Telefono.Replace("+", "") & "&text=" & mensaje
                ElseIf Telefono.StartsWith("591") Then
                    url1 = URLWhatsapp & "send?phone=" & Telefono & "&text= "
                    URLWhatsapp = URLWhatsapp & "send?phone=" & Telefono & "&text=" & mensaje
                Else
                    If Telefono = "-1" Then
                        url1 = URLWhatsapp & "send?&text= "
                        URLWhatsapp = URLWhatsapp & "send?text=" & mensaje
                    Else
                        url1 = URLWhatsapp & "send?phone=591" & Telefono & "&text= "
                        URLWhatsapp = URLWhatsapp & "send?phone=591" & Telefono & "&text=" & mensaje
                    End If

                End If

                If My.Settings.SettingWhatsapp = 0 Then
                    If Telefono <> "-1" Then
                        'no troche este primer delay ya que por algun pc por si solo porque ya esta instanciado
                        'le mandamos otra ves el telefono y mensaje por si en realidad no estaba instanciado y si lo estaba no tendra_
                        'efecto  el doble comando
                        System.Diagnostics.Process.Start(url1)
                        Delay(2)
                        System.Diagnostics.Process.Start(URLWhatsapp)
                    Else
                        System.Diagnostics.Process.Start(url1)
                        Delay(2)
                        System.Diagnostics.Process.Start(URLWhatsapp)
                    End If
                ElseIf My.Settings.SettingWhatsapp = 1 Then
                    System.Diagnostics.Process.Start(url1)
                    Delay(2)
                    System.Diagnostics.Process.Start(URLWhatsapp)
                ElseIf My.Settings.SettingWhatsapp = 2 Then
                    Try
                        ' One hidden WebBrowser is created on first use and reused by every mode-2
                        ' send. If navigating throws, a new instance is created and tried once,
                        ' and a second failure goes to the outer handler.
                        If webBrowserWhatsapp Is Nothing Then
                            webBrowserWhatsapp = New WebBrowser()
                        End If
                        webBrowserWhatsapp.Navigate(New Uri(URLWhatsapp))
                    Catch ex As Exception
                        webBrowserWhatsapp = New WebBrowser()
                        webBrowserWhatsapp.Navigate(New Uri(URLWhatsapp))
                    End Try
                ElseIf My.Settings.SettingWhatsapp = 3 Then
                    System.Diagnostics.Process.Start(url1)
                    Delay(2)
                    System.Diagnostics.Process.Start(URLWhatsapp)
                End If
            End If
        Catch ex As Exception
            If sinAlerta Then

            Else
                MsgBox(ex.Message, vbOKOnly)
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Sends the delivery order to the courier linked to cboMotociclista. A phone of -1 opens
    ''' WhatsApp without a recipient. Zero or any other non-positive value stops with a message.
    ''' </summary>
    Public Sub enviarWhatsappRepartidor(cboMotociclista As Integer, txtTotal As Double, txtPedidoTelefono As String,
                 txtPedidoNombre As String, txtDireccion As String, laty_num As Double, lonx_num As Double, nroOrden As Integer,
                delivery As Double, formaPago As String, PIN_SKIPPED As Boolean, HoraEntrega As Date)
        Try
            Dim po_nse_ubique_en_el_mapa As String = ""
            If PIN_SKIPPED Then po_nse_ubique_en_el_mapa = " (El cliente no ubico dir. en el mapa)"
            Dim m As New ControlConsumoLib.ctlMeseros
            m.SetMeseroID(cboMotociclista)
            Dim celular As Int32 = m.devolverTelefono()
            If celular > 0 Or celular = -1 Then
                Dim cfg As New ControlConsumoLib.ctlConfiguraciones

                Dim tMensaje As String = ""

                ' Example: txtTotal 45, delivery 10 and formaPago "QR" give " Pedido 45 | Delivery
                ' 10 | Total 55 Bs.(QR)". Only the order amount is rounded, to one decimal; the
                ' total is not.
                If txtTotal > 0 Then
                    tMensaje = " Pedido " & Math.Round(txtTotal, 1) & If(delivery > 0, " | Delivery " & delivery & " | Total " & (txtTotal + delivery), "") & " Bs." & If(formaPago.Length > 0, "(" & formaPago & ")", "")
                End If
                Dim URLWhatsapp As String = ""
                If My.Settings.SettingWhatsapp = 0 Then
                    URLWhatsapp = "whatsapp://"
                ElseIf My.Settings.SettingWhatsapp = 1 Then
                    URLWhatsapp = "https://web.whatsapp.com/"
                ElseIf My.Settings.SettingWhatsapp = 2 Then
                    URLWhatsapp = "whatsapp://"
                ElseIf My.Settings.SettingWhatsapp = 3 Then
                    URLWhatsapp = "https://api.whatsapp.com/"
                ElseIf My.Settings.SettingWhatsapp = 4 Then
                    ' Clipboard mode returns here, before the style 221 changes below. The
                    ' clipboard text keeps the amounts and has no SOLICITO MOTO header.
                    URLWhatsapp = "Tienes un pedido en *" & cfg.devolverDescripcion() & "*," & If(nroOrden > 0, "*Orden " & nroOrden & "*,", "") & tMensaje & " Para http://wa.me/591" & txtPedidoTelefono.Trim() & " *" & txtPedidoNombre.Trim() & "*," & Uri.EscapeDataString(vbNewLine) & "En " & txtDireccion & If(laty_num <> 0, "; Entregar a " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(HoraEntrega) & ";  https://maps.google.com/?q=" & Str(laty_num).Trim & "," & Str(lonx_num).Trim, "") & po_nse_ubique_en_el_mapa
                    Clipboard.Clear()
                    Clipboard.SetDataObject(URLWhatsapp)
                    Exit Sub
                End If
                Dim url1 As String = ""
                ' Style 221 drops the amounts from the URL message.
                If ConfigToptech.configuration.gStyleBoliches1 = 221 Then
                    tMensaje = ""
                End If
                If celular = -1 Then
                    ' Str always writes a period as the decimal separator and a leading space for
                    ' positive numbers, which Trim removes. The map link therefore stays valid
                    ' under es-BO.
                    URLWhatsapp = URLWhatsapp & "send?text=Tienes un pedido en *" & cfg.devolverDescripcion() & "*," & If(nroOrden > 0, "*Orden " & nroOrden & "*,", "") & tMensaje & " Para http://wa.me/591" & txtPedidoTelefono.Trim() & " *" & txtPedidoNombre.Trim() & "*," & Uri.EscapeDataString(vbNewLine) & "En " & Uri.EscapeDataString(txtDireccion) & If(laty_num <> 0, "; Entregar a " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(HoraEntrega) & ";  https://maps.google.com/?q=" & Str(laty_num).Trim & "," & Str(lonx_num).Trim, "") & po_nse_ubique_en_el_mapa
                Else
                    url1 = URLWhatsapp & "send?phone=591" & celular & "&text= "
                    URLWhatsapp = URLWhatsapp & "send?phone=591" & celular & "&text=Tienes un pedido en *" & cfg.devolverDescripcion() & "*," & If(nroOrden > 0, "*Orden " & nroOrden & "*,", "") & tMensaje & " Para http://wa.me/591" & txtPedidoTelefono.Trim() & " *" & txtPedidoNombre.Trim() & "*," & Uri.EscapeDataString(vbNewLine) & "En " & Uri.EscapeDataString(txtDireccion) & If(laty_num <> 0, "; Entregar a " & ControlConsumoLib.VariableGeneral.armarSoloLaHora(HoraEntrega) & ";  https://maps.google.com/?q=" & Str(laty_num).Trim & "," & Str(lonx_num).Trim, "") & po_nse_ubique_en_el_mapa
                End If
                If ConfigToptech.configuration.gStyleBoliches1 = 221 Then
                    ' The header is inserted by replacing "text=Tienes", so the message must keep
                    ' starting with "Tienes" for this to apply.
                    URLWhatsapp = URLWhatsapp.Replace("text=Tienes", "text=*SOLICITO MOTO*" & Uri.EscapeDataString(vbNewLine) & "Tienes")
                End If
                If My.Settings.SettingWhatsapp = 0 Then
                    If celular <> -1 Then
                        'no troche este primer delay ya que por algun pc por si solo porque ya esta instanciado
                        'le mandamos otra ves el telefono y mensaje por si en realidad no estaba instanciado y si lo estaba no tendra_
                        'efecto  el doble comando
                        System.Diagnostics.Process.Start(url1)
                        Delay(1)
                        System.Diagnostics.Process.Start(URLWhatsapp)
                    Else
                        System.Diagnostics.Process.Start(URLWhatsapp)
                    End If

                ElseIf My.Settings.SettingWhatsapp = 1 Then
                    System.Diagnostics.Process.Start(URLWhatsapp)
                ElseIf My.Settings.SettingWhatsapp = 2 Then
                    Try
                        If webBrowserWhatsapp Is Nothing Then
                            webBrowserWhatsapp = New WebBrowser()
                        End If
                        webBrowserWhatsapp.Navigate(New Uri(URLWhatsapp))
                    Catch ex As Exception
                        webBrowserWhatsapp = New WebBrowser()
                        webBrowserWhatsapp.Navigate(New Uri(URLWhatsapp))
                    End Try
                ElseIf My.Settings.SettingWhatsapp = 3 Then
                    System.Diagnostics.Process.Start(URLWhatsapp)
                End If
            Else
                MsgBox("No tiene el numero de telefono del motoquero configurado", vbOKOnly)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly)
        End Try
    End Sub
    Public Sub enviarWhatsappCobroTransferencia(cliente As String, Telefono As String, total As Double, delivery As Double, datosbancarios As String)
        Try
            ' The template is the MensajeTransferencia column of the first CredencialesRestomenu
            ' row, and a null value becomes "" so nothing is sent. A table with no row throws and
            ' ends in the message box below.
            Dim mensaje As String = ControlConsumoLib.VariableGeneral.NZ(ControlConsumoLib.BD.ConsultaVer("MensajeTransferencia", "CredencialesRestomenu", "1=1").Rows(0).Item(0), "")
            If mensaje.Length = 0 Then Exit Sub
            If Telefono.Length > 0 And mensaje.Length > 0 Then
                Dim cfg As New ControlConsumoLib.ctlConfiguraciones
                mensaje = mensaje.Replace("{cliente}", cliente)
                mensaje = mensaje.Replace("{resto}", cfg.devolverDescripcion())
                ' Amounts become text using the current culture. Example: total 50 and delivery 10
                ' fill {monto_pedido} with 50, {monto_delivery} with 10 and {monto_total} with 60.
                mensaje = mensaje.Replace("{monto_pedido}", total)
                mensaje = mensaje.Replace("{monto_delivery}", delivery)
                mensaje = mensaje.Replace("{monto_total}", total + delivery)
                mensaje = mensaje.Replace("{datos_banco}", datosbancarios)

                Dim URLWhatsapp As String = ""
                If My.Settings.SettingWhatsapp = 0 Then
                    URLWhatsapp = "whatsapp://"
                ElseIf My.Settings.SettingWhatsapp = 1 Then
                    URLWhatsapp = "https://web.whatsapp.com/"
                ElseIf My.Settings.SettingWhatsapp = 2 Then
                    URLWhatsapp = "whatsapp://"
                ElseIf My.Settings.SettingWhatsapp = 3 Then
                    URLWhatsapp = "https://api.whatsapp.com/"
                ElseIf My.Settings.SettingWhatsapp = 4 Then
                    Clipboard.Clear()
                    Clipboard.SetDataObject(mensaje)
                    Exit Sub
                End If
                mensaje = Uri.EscapeDataString(mensaje)
                Dim url1 As String = ""
                ' Telefono is used as passed. Unlike enviarWhatsapp, parentheses, dashes and
                ' spaces are not removed here.
                If Telefono.StartsWith("+") Then
                    url1 = URLWhatsapp & "send?phone=" & Telefono.Replace("+", "") & "&text= "
                    URLWhatsapp = URLWhatsapp & "send?phone=" & Telefono.Replace("+", "") & "&text=" & mensaje
                ElseIf Telefono.StartsWith("591") Then
                    url1 = URLWhatsapp & "send?phone=" & Telefono & "&text= "
                    URLWhatsapp = URLWhatsapp & "send?phone=" & Telefono & "&text=" & mensaje
                Else
                    url1 = URLWhatsapp & "send?phone=591" & Telefono & "&text= "
                    URLWhatsapp = URLWhatsapp & "send?phone=591" & Telefono & "&text=" & mensaje
                End If

                If My.Settings.SettingWhatsapp = 0 Then
                    If Telefono <> "-1" Then
                        'no troche este primer delay ya que por algun pc por si solo porque ya esta instanciado
                        'le mandamos otra ves el telefono y mensaje por si en realidad no estaba instanciado y si lo estaba no tendra_
                        'efecto  el doble comando
                        System.Diagnostics.Process.Start(url1)
                        Delay(1)

                        System.Diagnostics.Process.Start(URLWhatsapp)
                    Else
                        System.Diagnostics.Process.Start(URLWhatsapp)
                    End If

                ElseIf My.Settings.SettingWhatsapp = 1 Then
                    System.Diagnostics.Process.Start(URLWhatsapp)
                ElseIf My.Settings.SettingWhatsapp = 2 Then
                    Try
                        If webBrowserWhatsapp Is Nothing Then
                            webBrowserWhatsapp = New WebBrowser()
                        End If
                        webBrowserWhatsapp.Navigate(New Uri(URLWhatsapp))
                    Catch ex As Exception
                        webBrowserWhatsapp = New WebBrowser()
                        webBrowserWhatsapp.Navigate(New Uri(URLWhatsapp))
                    End Try
                ElseIf My.Settings.SettingWhatsapp = 3 Then
                    System.Diagnostics.Process.Start(URLWhatsapp)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the customer a link to download the QR for paying the order, followed by detallePedido
    ''' when it is given.
    ''' </summary>
    Public Sub enviarWhatsappCobroQR(cliente As String, PedidoTelefono As String, qr As String, incluyeDelivery As Boolean, detallePedido As String)
        Try

            If PedidoTelefono.Length > 0 Then
                PedidoTelefono = PedidoTelefono.Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "")
                Dim cfg As New ControlConsumoLib.ctlConfiguraciones

                Dim mens2 As String
                ' Style 290 uses more informal wording; the link is the same.
                If ConfigToptech.configuration.gStyleBoliches1 = 290 Then
                    mens2 = "Hola " & cliente & "! Haganos la transferencia QR para su pedido de *" & cfg.devolverDescripcion() & "*, " & If(incluyeDelivery, "", "El delivery se paga aparte,") & " Guarde este nro de telefono y haga click en este link desde donde podras descargar el QR https://pagos.example/qr2.php?cliente=" & Uri.EscapeDataString(cliente) & "&id=" & qr
                Else
                    mens2 = "Saludos " & cliente & ", proceda a realizar la transferencia QR para su pedido de *" & cfg.devolverDescripcion() & "*, " & If(incluyeDelivery, "", "El delivery se paga aparte,") & " Guarde este nro de telefono y haga click en este link desde donde podrá descargar el QR https://pagos.example/qr2.php?cliente=" & Uri.EscapeDataString(cliente) & "&id=" & qr
                End If

                Dim URLWhatsapp As String = ""
                If My.Settings.SettingWhatsapp = 0 Then
                    URLWhatsapp = "whatsapp://"
                ElseIf My.Settings.SettingWhatsapp = 1 Then
                    URLWhatsapp = "https://web.whatsapp.com/"
                ElseIf My.Settings.SettingWhatsapp = 2 Then
                    URLWhatsapp = "whatsapp://"
                ElseIf My.Settings.SettingWhatsapp = 3 Then
                    URLWhatsapp = "https://api.whatsapp.com/"
                ElseIf My.Settings.SettingWhatsapp = 4 Then
                    Clipboard.Clear()
                    ' The clipboard always gets the order detail after a blank line, even when
                    ' detallePedido is empty. The URL path adds it only when it is non-empty.
                    Clipboard.SetDataObject(mens2 & vbNewLine & vbNewLine & detallePedido)
                    Exit Sub
                End If
                If detallePedido.Length > 0 Then
                    mens2 = Uri.EscapeDataString(mens2 & vbNewLine & vbNewLine & detallePedido)
                Else
                    mens2 = Uri.EscapeDataString(mens2)
                End If
                Dim url1 As String = ""
                If PedidoTelefono.StartsWith("+") Then
                    url1 = URLWhatsapp & "send?phone=" & PedidoTelefono.Replace("+", "") & "&text= "
                    URLWhatsapp = URLWhatsapp & "send?phone=" & PedidoTelefono.Replace("+", "") & "&text=" & mens2
                ElseIf PedidoTelefono.StartsWith("591") Then
                    url1 = URLWhatsapp & "send?phone=" & PedidoTelefono & "&text= "
                    URLWhatsapp = URLWhatsapp & "send?phone=" & PedidoTelefono & "&text=" & mens2
                Else
                    url1 = URLWhatsapp & "send?phone=591" & PedidoTelefono & "&text= "
                    URLWhatsapp = URLWhatsapp & "send?phone=591" & PedidoTelefono & "&text=" & mens2
                End If
                If My.Settings.SettingWhatsapp = 0 Then
                    If PedidoTelefono <> "-1" Then
                        'no troche este primer delay ya que por algun pc por si solo porque ya esta instanciado
                        'le mandamos otra ves el telefono y mensaje por si en realidad no estaba instanciado y si lo estaba no tendra_
                        'efecto  el doble comando
                        System.Diagnostics.Process.Start(url1)
                        Delay(1)

                        System.Diagnostics.Process.Start(URLWhatsapp)
                    Else
                        System.Diagnostics.Process.Start(URLWhatsapp)
                    End If

                ElseIf My.Settings.SettingWhatsapp = 1 Then
                    System.Diagnostics.Process.Start(URLWhatsapp)
                ElseIf My.Settings.SettingWhatsapp = 2 Then
                    Try
                        If webBrowserWhatsapp Is Nothing Then
                            webBrowserWhatsapp = New WebBrowser()
                        End If
                        webBrowserWhatsapp.Navigate(New Uri(URLWhatsapp))
                    Catch ex As Exception
                        webBrowserWhatsapp = New WebBrowser()
                        webBrowserWhatsapp.Navigate(New Uri(URLWhatsapp))
                    End Try
                ElseIf My.Settings.SettingWhatsapp = 3 Then
                    System.Diagnostics.Process.Start(URLWhatsapp)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly)
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as enviarWhatsappCobroQR, but the message carries urlPago as given instead of a QR
    ''' link.
    ''' </summary>
    Public Sub enviarWhatsappPagaTodo(cliente As String, PedidoTelefono As String, incluyeDelivery As Boolean, detallePedido As String, urlPago As String)
        Try

            If PedidoTelefono.Length > 0 Then
                PedidoTelefono = PedidoTelefono.Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "")
                Dim cfg As New ControlConsumoLib.ctlConfiguraciones

                Dim mens2 As String
                If ConfigToptech.configuration.gStyleBoliches1 = 290 Then
                    mens2 = "Hola " & cliente.Trim() & "! Haganos el pago para su pedido de *" & cfg.devolverDescripcion() & "*, " & If(incluyeDelivery, "", "El delivery se paga aparte,") & " Guarde este nro de telefono y haga click en este link: " & urlPago
                Else
                    mens2 = "Saludos " & cliente.Trim() & ", proceda a realizar el pago para su pedido de *" & cfg.devolverDescripcion() & "*, " & If(incluyeDelivery, "", "El delivery se paga aparte,") & " Guarde este nro de telefono y haga click en este link: " & urlPago
                End If

                Dim URLWhatsapp As String = ""
                If My.Settings.SettingWhatsapp = 0 Then
                    URLWhatsapp = "whatsapp://"
                ElseIf My.Settings.SettingWhatsapp = 1 Then
                    URLWhatsapp = "https://web.whatsapp.com/"
                ElseIf My.Settings.SettingWhatsapp = 2 Then
                    URLWhatsapp = "whatsapp://"
                ElseIf My.Settings.SettingWhatsapp = 3 Then
                    URLWhatsapp = "https://api.whatsapp.com/"
                ElseIf My.Settings.SettingWhatsapp = 4 Then
                    Clipboard.Clear()
                    Clipboard.SetDataObject(mens2 & vbNewLine & vbNewLine & detallePedido)
                    Exit Sub
                End If
                If detallePedido.Length > 0 Then
                    mens2 = Uri.EscapeDataString(mens2 & vbNewLine & vbNewLine & detallePedido)
                Else
                    mens2 = Uri.EscapeDataString(mens2)
                End If
                Dim url1 As String = ""

                If PedidoTelefono.StartsWith("+") Then
                    url1 = URLWhatsapp & "send?phone=" & PedidoTelefono.Replace("+", "").Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "") & "&text= "
                    URLWhatsapp = URLWhatsapp & "send?phone=" & PedidoTelefono.Replace("+", "").Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "") & "&text=" & mens2
                ElseIf PedidoTelefono.StartsWith("591") Then
                    url1 = URLWhatsapp & "send?phone=" & PedidoTelefono & "&text= "
                    URLWhatsapp = URLWhatsapp & "send?phone=" & PedidoTelefono & "&text=" & mens2
                Else
                    url1 = URLWhatsapp & "send?phone=591" & PedidoTelefono & "&text= "
                    URLWhatsapp = URLWhatsapp & "send?phone=591" & PedidoTelefono & "&text=" & mens2
                End If

                If My.Settings.SettingWhatsapp = 0 Then
                    If PedidoTelefono <> "-1" Then
                        'no troche este primer delay ya que por algun pc por si solo porque ya esta instanciado
                        'le mandamos otra ves el telefono y mensaje por si en realidad no estaba instanciado y si lo estaba no tendra_
                        'efecto  el doble comando
                        System.Diagnostics.Process.Start(url1)
                        Delay(1)

                        System.Diagnostics.Process.Start(URLWhatsapp)
                    Else
                        System.Diagnostics.Process.Start(URLWhatsapp)
                    End If

                ElseIf My.Settings.SettingWhatsapp = 1 Then
                    System.Diagnostics.Process.Start(URLWhatsapp)
                ElseIf My.Settings.SettingWhatsapp = 2 Then
                    Try
                        If webBrowserWhatsapp Is Nothing Then
                            webBrowserWhatsapp = New WebBrowser()
                        End If
                        webBrowserWhatsapp.Navigate(New Uri(URLWhatsapp))
                    Catch ex As Exception
                        webBrowserWhatsapp = New WebBrowser()
                        webBrowserWhatsapp.Navigate(New Uri(URLWhatsapp))
                    End Try
                ElseIf My.Settings.SettingWhatsapp = 3 Then
                    System.Diagnostics.Process.Start(URLWhatsapp)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Records the shift's cash movements, then prints the closing ticket. A turno of 0 means no
    ''' shift, and then nothing is recorded or printed.
    ''' </summary>
    Public Sub guardarMovimientosTicket(ByVal turno As Integer, ByVal turnoID As Integer, ByVal montoInibs As Double, ByVal montoIniDolares As Double, ByVal cobroBs As Double, ByVal cobroTarjeta As Double,
                                        ByVal gastosBs As Double, ByVal gastosDol As Double, ByVal fechaIni As Date, ByVal fechafin As Date, ByVal mesero As String, ByVal obs As String,
                                        ventaBS As Double, compraDolares As Double, gastoBs As Double, GastosDolares As Double, OtrosBs As Double, OtrosDolares As Double, CobroAnticipos As Double,
                                        ciego As Boolean, propinaTarjeta As Double, Computername As String)
        If turno = 0 Then Exit Sub
        Dim mov As New ControlConsumoLib.ctlMovimientos
        ' Only positive amounts create movements. Income is stored positive and outflows negative.
        If cobroBs > 0 Then mov.InsertarMovimiento(Now(), cobroBs, "Cobros del turno " & turno, "", 1, ControlConsumoLib.ctlMovimientos.TipoCuenta.Efectivo, turnoID, 0)
        If cobroTarjeta > 0 Then mov.InsertarMovimiento(Now(), cobroTarjeta, "Cobros Tarjeta turno " & turno, "", 1, ControlConsumoLib.ctlMovimientos.TipoCuenta.Tarjeta, turnoID, 0)
        If ConfigToptech.configuration.gStyleBoliches1 = 382 Then
            ' Style 382 books QR payments as their own movement. It uses the first active account
            ' whose name contains QR and sums Pagos between the shift's start and end.
            Dim idcuenta As Integer = ControlConsumoLib.VariableGeneral.NZ(ControlConsumoLib.BD.ConsultaVer("Top 1 CuentaID", "Cuentas", "Nombre like '%QR%' and activa = 1").Rows(0).Item(0), 0)
            Dim montoqr As Double = ControlConsumoLib.VariableGeneral.NZ(ControlConsumoLib.BD.ConsultaVer("sum(MontoBs)", "Pagos", "CuentaID = " & idcuenta.ToString() & " and Fecha between " & ControlConsumoLib.VariableGeneral.ArmarFecha(fechaIni) & " and " & ControlConsumoLib.VariableGeneral.ArmarFecha(fechafin)).Rows(0).Item(0), 0)
            ' NZ turns a null sum into 0, so no movement is created when there were no QR
            ' payments.
            If montoqr > 0 Then mov.InsertarMovimiento(Now(), montoqr, "Cobros QR turno " & turno, "", 1, idcuenta, turnoID, 0)
        End If
        If CobroAnticipos > 0 Then mov.InsertarMovimiento(Now(), CobroAnticipos * -1, "Cobros Anticipos del turno " & turno, "", 1, ControlConsumoLib.ctlMovimientos.TipoCuenta.CobrosAnticipos, turnoID, 0)
        If gastosBs > 0 Then mov.InsertarMovimiento(Now(), gastosBs * -1, "Gastos del turno " & turno, "", 1, ControlConsumoLib.ctlMovimientos.TipoCuenta.Efectivo, turnoID, 0)
        If gastosDol > 0 Then
            Dim tc As New ControlConsumoLib.clsTipoCambio
            ' Bolivianos movements pass 1 in this position, while the dollar expense passes the
            ' current exchange rate.
            mov.InsertarMovimiento(Now(), gastosDol * -1, "Gastos del turno " & turno, "", tc.returnTipoCambio, ControlConsumoLib.ctlMovimientos.TipoCuenta.Dolares, turnoID, 0)
        End If
        ' Printing runs after all movements are saved. A printing failure only shows a message,
        ' and the movements stay recorded.
        Try

            ControlConsumoLib.ImprimiendoComandas.printTicketfinalTurno(fechaIni, fechafin, "Turno " & turno & " - " & mesero, obs, montoInibs,
                                           montoIniDolares, cobroBs, ventaBS, compraDolares, cobroTarjeta, gastoBs, GastosDolares, OtrosBs, OtrosDolares,
                                                                        ciego, ControlConsumoLib.VariableGeneral.gConCantidadPersonas, False, propinaTarjeta, Computername)
            ' These styles get a second copy of the closing ticket.
            If ConfigToptech.configuration.gStyleBoliches1 = 292 Or ConfigToptech.configuration.gStyleBoliches1 = 400 Or ConfigToptech.configuration.gStyleBoliches1 = 172 Then
                ControlConsumoLib.ImprimiendoComandas.printTicketfinalTurno(fechaIni, fechafin, "Turno " & turno & " - " & mesero, obs, montoInibs,
                                           montoIniDolares, cobroBs, ventaBS, compraDolares, cobroTarjeta, gastoBs, GastosDolares, OtrosBs, OtrosDolares,
                                                                            ciego, ControlConsumoLib.VariableGeneral.gConCantidadPersonas, False, propinaTarjeta, Computername)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the shared cell styles of the template columns above. Values render with the current
    ''' culture's separators.
    ''' </summary>
    Public Sub ArmarDecimales()
        With ColumnaDecimal.DefaultCellStyle
            .Format = "0#.#0#"
            .Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With ColumnaDerecha.DefaultCellStyle
            .Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With ColumnaMiles.DefaultCellStyle
            ' Shows at least one integer digit, group separators and up to three decimals.
            ' Example: 1234567.25 shows as 1,234,567.25 under comma grouping.
            .Format = "###,###,##0.###"
            .Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With ColumnaFechaCorta.DefaultCellStyle
            .Format = "d" 'formato fecha Corta
            .Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With ColumnaHora.DefaultCellStyle
            .Format = "t" 'formato hora corta
            .Alignment = DataGridViewContentAlignment.MiddleRight
        End With

    End Sub
    ''' <summary>
    ''' Reads how the current configuration rounds cents: 0 none, 1 to half a unit, 2 to the unit.
    ''' </summary>
    Public Sub setRedondearDecimales()
        ControlConsumoLib.VariableGeneral.gRedonderCentavosGlocal = CInt(ControlConsumoLib.VariableGeneral.NZ(New ControlConsumoLib.clsConfiguraciones().Leer("RedondearCentavos"), 0))
    End Sub
    ''' <summary>
    ''' Turns the keyboard entry of the express sale on or off for this session.
    ''' </summary>
    Public Sub setVentaExpressTeclado(valor As Boolean)
        ConfigRennelor.configuration.gVentaExpressTeclado = valor
    End Sub
    ''' <summary>
    ''' Busy-waits for dblSecs seconds on the UI thread. Any event handled during DoEvents runs to
    ''' completion before this call returns.
    ''' </summary>
    Public Sub Delay(ByVal dblSecs As Double)
        Const SECS_PER_DAY As Double = 3600.0 * 24.0
        Dim twhen As Date
        twhen = Now
        twhen.AddSeconds(1 / SECS_PER_DAY)
        twhen = Now
        twhen = twhen.AddSeconds(1 / SECS_PER_DAY)
        twhen = twhen.AddSeconds(dblSecs)
        ' The wait spins until Now passes the target time and pumps the message queue on every
        ' turn. The form keeps repainting, and clicks or timers can run inside the wait. Example:
        ' Delay(2) called at 10:00:00 returns just after 10:00:02.
        While Now <= twhen
            Application.DoEvents()
        End While
    End Sub
    ''' <summary>
    ''' True only on the listed machine names, and never under style 491.
    ''' </summary>
    Public Function SoyComputadoraRennelor() As Boolean
        If (My.Computer.Name = "EQUIPO-DEV1" Or My.Computer.Name = "EQUIPO-DEV2" Or My.Computer.Name = "EQUIPO-DEV3" Or
            My.Computer.Name = "EQUIPO-DEV4" Or My.Computer.Name = "EQUIPO-DEV5" Or My.Computer.Name = "EQUIPO-OFICINA") And
            Not ConfigToptech.configuration.gStyleBoliches1 = 491 Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Binds tb to Combo with column 0 as the value and column 1 as the display text. A table with
    ''' no columns leaves the combo unchanged. A table with a single column fails on Columns(1) and
    ''' shows the message.
    ''' </summary>
    Public Sub RellenarComboBox(ByRef Combo As System.Windows.Forms.ComboBox, tb As DataTable, FirstEmpty As Boolean, Optional Text As String = "")
        Try
            If tb.Columns.Count = 0 Then Exit Sub
            If Combo.DataSource Is Nothing Then
            Else
                ' The old source is detached first so the new ValueMember and DisplayMember are
                ' not applied to it.
                Combo.DataSource = Nothing

            End If
            If FirstEmpty Then
                ' The blank row is inserted into the caller's DataTable itself, so filling twice
                ' from the same table adds a second blank row. Column 0 must accept the value 0.
                Dim f As DataRow = tb.NewRow
                f(0) = 0
                If Text = "" Then
                    f(1) = ""
                Else
                    f(1) = Text
                End If
                tb.Rows.InsertAt(f, 0)
                f = Nothing
            End If
            Combo.ValueMember = tb.Columns(0).ColumnName
            Combo.DisplayMember = tb.Columns(1).ColumnName
            Combo.DataSource = tb
        Catch ex As Exception
            MsgBox("Fallo insertando el ComboBox")
        End Try


    End Sub
    ''' <summary>
    ''' Same as the ComboBox overload, for ComboSYBEMEX.
    ''' </summary>
    Public Sub RellenarComboBox(ByRef Combo As ComboSYBEMEX, tb As DataTable, FirstEmpty As Boolean, Optional Text As String = "")
        Try
            If tb.Columns.Count = 0 Then Exit Sub
            If Combo.DataSource Is Nothing Then
            Else
                Combo.DataSource = Nothing
            End If
            If FirstEmpty Then
                Dim f As DataRow = tb.NewRow
                f(0) = 0
                If Text = "" Then
                    f(1) = ""
                Else
                    f(1) = Text
                End If
                tb.Rows.InsertAt(f, 0)
                f = Nothing
            End If
            Combo.ValueMember = tb.Columns(0).ColumnName
            Combo.DisplayMember = tb.Columns(1).ColumnName
            Combo.DataSource = tb
        Catch ex As Exception
            MsgBox("Fallo insertando el ComboBox")
        End Try


    End Sub
    ''' <summary>
    ''' Copies rows into a new table with an Int32 ID and a string Display, leaving tb untouched. A
    ''' column 0 value that cannot convert to Int32 ends in the failure message.
    ''' </summary>
    Public Sub RellenarComboBoxOld(Combo As System.Windows.Forms.ComboBox, tb As DataTable, FirstEmpty As Boolean, Optional Text As String = "")
        Dim dt As New DataTable
        Dim dc As New DataColumn
        Dim dr As DataRow
        dc.DataType = System.Type.GetType("System.Int32")
        dc.ColumnName = "ID"
        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = System.Type.GetType("System.String")
        dc.ColumnName = "Display"
        dt.Columns.Add(dc)
        If FirstEmpty Then
            dr = dt.NewRow
            dr(0) = 0
            If Text = "" Then
                dr(1) = ""
            Else
                dr(1) = Text
            End If

            dt.Rows.Add(dr)
            dr = Nothing
        End If
        Dim i As Int32 = 0
        Try
            While i < tb.Rows.Count
                dr = dt.NewRow
                dr.Item(0) = tb.Rows(i).Item(0)
                dr.Item(1) = tb.Rows(i).Item(1)
                dt.Rows.Add(dr)
                dr = Nothing
                i += 1
            End While
            Combo.DataSource = dt
            Combo.ValueMember = "ID"
            Combo.DisplayMember = "Display"
        Catch
            MsgBox("Failure to insert ComboBox")
        End Try

    End Sub
    ''' <summary>
    ''' Copies the control's on-screen pixels into a new bitmap, which the caller owns and disposes.
    ''' </summary>
    Public Function CaptureControl(c As Control) As Bitmap
        ' Crear un mapa de bits que coincida con el tamaño de la forma.
        Dim b As New Bitmap(c.Width - 0, c.Height)
        Dim bg As Graphics
        ' Obtenemos la superficie de dibujo de la forma
        Dim g As Graphics = c.CreateGraphics()
        Try
            ' Obtener el objeto de gráficos del mapa de bits.
            bg = Graphics.FromImage(b)
            Try
                ' Each HDC is released in a Finally, innermost first, before its Graphics is
                ' disposed. A Graphics cannot be used while its HDC is held.
                Dim hdcOrigen As IntPtr = g.GetHdc()
                Try
                    Dim hdcDestino As IntPtr = bg.GetHdc()
                    Try
                        'Transferimos las partes dibujadas en la superficie de dibujo al mapa de bits.
                        BitBlt(hdcDestino, 0, 0, c.Width, c.Height, hdcOrigen, 0, 0, SRCCOPY)
                    Finally
                        bg.ReleaseHdc(hdcDestino)
                    End Try
                Finally
                    g.ReleaseHdc(hdcOrigen)
                End Try
            Finally
                bg.Dispose()
            End Try
        Finally
            g.Dispose()
        End Try
        ' devolvemos la imagen
        Return b
    End Function
    ''' <summary>
    ''' The checks run in this order, so gPeluqueria wins over every style. Style 172 and the last
    ''' branch leave icon1 as passed. Icon files are loaded relative to the current directory, and a
    ''' missing file throws.
    ''' </summary>
    Public Sub setIcon(ByRef icon1 As System.Drawing.Icon)
        If ConfigToptech.configuration.gPeluqueria Then 'peluqueria
            icon1 = New Icon("Peluqueria.ico") 'new ico
        ElseIf ConfigToptech.configuration.gStyleBoliches1 = 172 Then
            'icono se queda
        ElseIf ConfigToptech.configuration.gGimnasio Then
            icon1 = New Icon("Restaurante.ico")
        ElseIf Not (ConfigToptech.configuration.gSoloFacturacionGrande Or ConfigToptech.configuration.gFormatoFacturaGrande) Then
            icon1 = New Icon("Restaurante.ico")
        Else
            'logo boliches
        End If

    End Sub
    Private Declare Function BitBlt Lib "gdi32.dll" (
   ByVal hdcDest As IntPtr,
   ByVal nXDest As Int32,
   ByVal nYDest As Int32,
   ByVal nWidth As Int32,
   ByVal nHeight As Int32,
   ByVal hdcSrc As IntPtr,
   ByVal nXSrc As Int32,
   ByVal nYSrc As Int32,
   ByVal dwRop As Int32) As Int64

    ''' <summary>
    ''' Raster operation that copies the source pixels to the destination unchanged.
    ''' </summary>
    Private Const SRCCOPY As Integer = &HCC0020
    Public Declare Function ShellExecute _
     Lib "shell32.dll" Alias "ShellExecuteA" _
      (ByVal hwnd As Integer, _
      ByVal lpOperation As String, _
      ByVal lpFile As String, _
      ByVal lpParameters As String, _
      ByVal lpDirectory As String, _
      ByVal nShowCmd As Integer) As Integer

    ''' <summary>
    ''' Opens arch with its associated program through the shell, and show mode 3 opens the window
    ''' maximised. The callers here ignore the return value.
    ''' </summary>
    Private Function AbrirArchivo(arch As String) As Integer
        Dim hdlg As Integer = 123456
        Dim lpOperation As String = "Open"
        Dim lpParameters As String = ""
        Dim lpDirectory As String = ""
        Dim retval As Integer
        retval = ShellExecute(hdlg, lpOperation, arch, lpParameters, lpDirectory, 3)
        Return retval
    End Function

    ''' <summary>
    ''' "Ver" opens the given path and returns it unchanged. Otherwise the user picks an existing
    ''' file, which is also opened, and its path is returned; "" means the dialog was cancelled.
    ''' </summary>
    Public Function SeleccionarArchivo(OpcionForm As String, DoctoUbicacionfisicaCuadroDeTexto As String, archactual As String, Optional ruta As String = "") As String
        If OpcionForm = "Ver" Then
            Dim ret = AbrirArchivo(DoctoUbicacionfisicaCuadroDeTexto)
            Return DoctoUbicacionfisicaCuadroDeTexto
        Else
            Dim archAbrir As New OpenFileDialog
            Dim archivoSeleccionado As String = ""
            archAbrir.CheckFileExists = True
            archAbrir.CheckPathExists = True
            archAbrir.Multiselect = False
            If ruta <> "" Then archAbrir.InitialDirectory = ruta
            If archactual <> "" Then archAbrir.FileName = archactual

            Dim x As DialogResult = archAbrir.ShowDialog

            If x = DialogResult.OK Then
                archivoSeleccionado = archAbrir.FileName
                Dim ret = AbrirArchivo(archivoSeleccionado)
                Return archivoSeleccionado
            Else
                Return ""
            End If
        End If
    End Function


    ''' <summary>
    ''' Closes the open shift after checking open accounts and asking for confirmation. Returns
    ''' False when there is no shift, open accounts block it, the user answers No, or finalizing
    ''' fails.
    ''' </summary>
    Public Function CERRAR_TURNO(_MeseroID As Integer, cierreCiego As Boolean, _TipoUsuarioID As Integer) As Boolean
        Dim infoTurnoActual As String = ""
        Dim turno As New ControlConsumoLib.clsTurnos
        If Not turno.getInfoTurnoActual(infoTurnoActual) Then
            MsgBox("No hay turno abierto")
            Return False
        Else
            Dim cfg As New ControlConsumoLib.ctlConfiguraciones
            ' Style 174 only warns about open accounts, and the close goes on.
            If ConfigToptech.configuration.gStyleBoliches1 = 174 Then
                Dim visitas As New ControlConsumoLib.ctlVisitas
                Dim hay As String = visitas.NroCuentasAbiertas()
                If hay <> "" Then
                    MsgBox("Esta cerrando turno con " & hay & " cuentas abiertas")
                End If
            End If
            ' When the configuration allows closing with open tables, the open-account check below
            ' is skipped entirely.
            If cfg.CerrarTurnoMesasAbiertas() Then
                'ok'
            Else
                Dim visita As New ControlConsumoLib.ctlVisitas
                Dim hayLlevar As Boolean = False
                If visita.hayCuentasAbiertas(hayLlevar) Then
                    ' Take-away accounts always block the close. Other open accounts block it
                    ' unless gComidaRapida is set.
                    If hayLlevar Then
                        MsgBox("Hay cuentas para llevar abiertas, necesita cerrar todas para cerrar el turno")
                        Return False
                    ElseIf ConfigToptech.configuration.gComidaRapida Then
                        'dejo pasar para que pueda cerrar turno y recien salir po cuentas abiertas
                    Else
                        MsgBox("Hay cuentas abiertas, necesita cerrar todas para cerrar el turno")
                        Return False
                    End If
                End If
            End If
            If MsgBox("Finalizar el turno", vbYesNo, " Turno ") = MsgBoxResult.Yes Then
                ' Sync starts with argument "0" before the count form is shown and runs alongside
                ' it. Its exit is not awaited.
                llamarSync(True)
                If cierreCiego Then
                    Dim frm As New frmControlCajaTurnoCiego
                    frm._MeseroIDini = _MeseroID
                    frm.ShowDialog()
                    ' Abort means the count was cancelled, so nothing is finalized or recorded.
                    ' Execution still reaches Return True at the end of this branch.
                    If frm.DialogResult = Windows.Forms.DialogResult.Abort Then

                    Else
                        ' The shift must still be open after the dialog. If it is not, nothing is
                        ' finalized or recorded.
                        If turno.getInfoTurnoActual("") Then
                            ' The shift is finalized first, and movements and the closing ticket
                            ' follow only when that succeeds. CDbl throws on an empty or
                            ' non-numeric box, and this function has no handler, so the exception
                            ' reaches the caller.
                            If turno.Finalizar1(Now(), frm.txtObservaciones.Text, CDbl(frm.txtHayestePCbs.Text), CDbl(frm.txtHayestePCDolares.Text)) Then

                                Dim mesero As String = ""
                                Dim FechaEntrada As Date
                                Dim FechaSalida As Date
                                Dim resumido As String = ""
                                Dim montoInibs As Double
                                Dim montoInidola As Double
                                Dim CobraEnDolares As Double
                                Dim montoActualUDSC As Double
                                turno.returnFechasXturno(FechaEntrada, FechaSalida, mesero, resumido, montoInibs, montoInidola, CobraEnDolares, montoActualUDSC)

                                Dim arq As New ControlConsumoLib.ctlArqueo
                                ' The count saved by the blind form is linked to this shift before
                                ' any movement is recorded.
                                arq.setArqueoID(frm._arqueoID)
                                arq.Modificar(turno.TurnoID)
                                guardarMovimientosTicket(turno.returnTurno, turno.TurnoID, Convert.ToDouble(frm.txtTotalBs.Text), Convert.ToDouble(frm.txtTotalDolares.Text), Convert.ToDouble(frm.txtCobroEstePcbs.Text), Convert.ToDouble(frm.txtCobroTarjetas.Text),
                                                         Convert.ToDouble(frm.txtGastosBs.Text), Convert.ToDouble(frm.txtGastosDolares.Text), FechaEntrada, FechaSalida, mesero, frm.txtObservaciones.Text, Convert.ToDouble(frm.txtVentaBolivianos.Text), Convert.ToDouble(frm.txtCompraDolares.Text), Convert.ToDouble(frm.txtGastosBs.Text), Convert.ToDouble(frm.txtGastosDolares.Text), Convert.ToDouble(frm.txtOtrosBs.Text), Convert.ToDouble(frm.txtOtrosDolares.Text), Convert.ToDouble(frm.txtCobroAnticiposBs.Text), cierreCiego, Convert.ToDouble(frm.txtPropinasTarjeta.Text), My.Computer.Name)
                            Else
                                MsgBox("Algo paso mal")
                                Return False
                            End If
                        Else
                            MsgBox("No hay un turno identificado")
                            Return False
                        End If
                    End If
                Else
                    Dim frm As New frmControlCajaTurno
                    frm.ini_(_MeseroID, True, False, _TipoUsuarioID)
                    frm.ShowDialog()
                    If frm.DialogResult = Windows.Forms.DialogResult.Abort Then

                    Else
                        If turno.getInfoTurnoActual("") Then
                            If turno.Finalizar1(Now(), frm.txtObservaciones.Text, frm._montoFinalBs, frm._montoFinalDolares) Then 'guardo el monto final
                                Dim mesero As String = ""
                                Dim FechaEntrada As Date
                                Dim FechaSalida As Date
                                Dim resumido As String = ""
                                Dim montoInibs As Double
                                Dim montoInidola As Double
                                Dim CobraEnDolares As Double
                                Dim montoActualUDSC As Double
                                turno.returnFechasXturno(FechaEntrada, FechaSalida, mesero, resumido, montoInibs, montoInidola, CobraEnDolares, montoActualUDSC)
                                ' Same as the blind branch, except ciego is always False here.
                                guardarMovimientosTicket(turno.returnTurno, turno.TurnoID, Convert.ToDouble(frm.txtTotalBs.Text), Convert.ToDouble(frm.txtTotalDolares.Text), Convert.ToDouble(frm.txtCobroEstePcbs.Text), Convert.ToDouble(frm.txtCobroTarjetas.Text),
                                                         Convert.ToDouble(frm.txtGastosBs.Text), Convert.ToDouble(frm.txtGastosDolares.Text), FechaEntrada, FechaSalida, mesero, frm.txtObservaciones.Text, Convert.ToDouble(frm.txtVentaBolivianos.Text), Convert.ToDouble(frm.txtCompraDolares.Text),
                                                        Convert.ToDouble(frm.txtGastosBs.Text), Convert.ToDouble(frm.txtGastosDolares.Text), Convert.ToDouble(frm.txtOtrosBs.Text), Convert.ToDouble(frm.txtOtrosDolares.Text), Convert.ToDouble(frm.txtCobroAnticipos.Text), False, Convert.ToDouble(frm.txtPropinasTarjeta.Text), My.Computer.Name)
                            Else
                                MsgBox("Algo paso mal")
                                Return False
                            End If
                        Else
                            MsgBox("No hay un turno identificado")
                            Return False
                        End If
                    End If
                End If
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns True as soon as any configuration has an open contingency or an unsent invoice.
    ''' </summary>
    Public Function checkContigenciasSInCerrar1(desde As Date, hasta As Date) As Boolean
        Dim guarConfigID As Integer = ControlConsumoLib.VariableGeneral.gConfiguracionID
        Dim xconfig As New ControlConsumoLib.ctlConfiguraciones
        Dim configs As DataTable = xconfig.devolverConfiguraciones()
        For i = 0 To configs.Rows.Count - 1
            ' gConfiguracionID is restored only when the loop finishes without a hit. An early
            ' Return leaves it set to the configuration that matched.
            ControlConsumoLib.VariableGeneral.gConfiguracionID = configs.Rows(i).Item(0)
            Dim hayContigencias As Boolean = False
            Dim contigencia As New ControlConsumoLib.clsFactElecContingencias
            Dim dt As DataTable = contigencia.checkContingenciasSInCerrar(desde, hasta)
            hayContigencias = dt.Rows.Count > 0
            If hayContigencias Then
                Return True
            End If
            ' After the first configuration's check, desde and hasta are overwritten. Every later
            ' configuration's contingency query then also uses the last month through tomorrow
            ' instead of the caller's range.
            desde = Date.Today.AddMonths(-1)
            hasta = Date.Today.AddDays(1)
            dt = contigencia.checkContingenciasFacturasSinEnviar(desde, hasta)
            If dt.Rows.Count > 0 Then
                Return True
            End If
        Next
        ControlConsumoLib.VariableGeneral.gConfiguracionID = guarConfigID
        Return False
    End Function

    ''' <summary>
    ''' Same as checkContigenciaYenviar2, but the collected error text is discarded.
    ''' </summary>
    Public Sub checkContigenciaYenviar(usuarioID As Integer, desde As Date, hasta As Date)
        Dim err As String = ""
        Dim usuarioIDLocal As Integer = usuarioID
        Dim desdeLocal As Date = desde
        Dim hastaLocal As Date = hasta
        checkContigenciaYenviar2(usuarioIDLocal, desdeLocal, hastaLocal, err)
    End Sub

    ''' <summary>
    ''' Resends pending offline contingencies and unsent invoices for every configuration. Errors
    ''' from the resend calls collect in error1, and any exception is shown in a message box instead
    ''' of being thrown.
    ''' </summary>
    Public Sub checkContigenciaYenviar2(usuarioID As Integer, desde As Date, hasta As Date, ByRef error1 As String)
        Try
            If ConfigToptech.configuration.gTipoFacturacion <> 2 Then
                'no tiene facturacion electronica
                Exit Sub
            End If
            Dim guarConfigID As Integer = ControlConsumoLib.VariableGeneral.gConfiguracionID
            Dim xconfig As New ControlConsumoLib.ctlConfiguraciones
            Dim configs As DataTable = xconfig.devolverConfiguraciones()
            For i = 0 To configs.Rows.Count - 1
                ' gConfiguracionID is set to each configuration row in turn and put back at the
                ' end of each pass. Leaving through Exit Sub or an exception skips that restore.
                ControlConsumoLib.VariableGeneral.gConfiguracionID = configs.Rows(i).Item(0)
                ' desde moves back 14 more days on every configuration row. With three rows, the
                ' third one starts 42 days before the caller's desde.
                desde = desde.AddDays(-14)
                Dim contigencia As New ControlConsumoLib.clsFactElecContingencias
                contigencia.checkFacturasSinContigencia(ControlConsumoLib.VariableGeneral.gConfiguracionID)
                Dim dt As DataTable = contigencia.checkContingenciasSInCerrar(desde, hasta)

                Dim fact As New ControlConsumoLib.clsFactElecConfig
                Call fact.devolverDatosSiTokenActivo1()
                Dim sector2 As New ControlConsumoLib.clsFactElecSectorCompraVenta(fact.CodigoAmbiente, 1, fact.CodigoModalidad)
                Dim hayInternet As Boolean = True
                Dim err As String = ""
                ' When verificarComunicacion fails, this configuration is skipped without any
                ' message and nothing is sent for it.
                If sector2.verificarComunicacion(err) Then
                    If dt.Rows.Count > 0 Then
                        Dim todas As Boolean = True
                        For j As Integer = 0 To dt.Rows.Count - 1
                            Dim contingencia1 As New ControlConsumoLib.clsFactElecContingencias
                            If contingencia1.EventoFueraLinea(error1, usuarioID, dt.Rows(j).Item(0)) Then
                            Else
                                ' hayInternet here only marks that the question was already asked.
                                ' The prompt appears once, at the first failed event, and only
                                ' when more than one contingency is pending.
                                If hayInternet And dt.Rows.Count > 1 Then
                                    hayInternet = False
                                    Dim result As MsgBoxResult = MsgBox("Hay " & dt.Rows.Count & " Contingencias sin emitir, el sistema intentara registrarlas, proseguir?", vbYesNo, " Contigencias ")
                                    If result = MsgBoxResult.Yes Then
                                    Else
                                        ' Answering No leaves the whole sub, so later
                                        ' configurations are not processed.
                                        Exit Sub

                                    End If
                                End If
                                todas = False
                            End If

                        Next
                        If todas Then
                        Else
                            If error1.Length > 0 Then
                            End If
                        End If
                    End If


                    ' Style 358 widens the unsent-invoice search to the last month through
                    ' tomorrow, replacing the range used for contingencies above.
                    If ConfigToptech.configuration.gStyleBoliches1 = 358 Then
                        desde = Date.Today.AddMonths(-1)
                        hasta = Date.Today.AddDays(1)
                    End If
                    dt = contigencia.checkContingenciasFacturasSinEnviar(desde, hasta)
                    If dt.Rows.Count > 0 Then
                        Dim encontrado As String = ""
                        Dim todas As Boolean = True
                        For j As Integer = 0 To dt.Rows.Count - 1
                            Dim contingencia1 As New ControlConsumoLib.clsFactElecContingencias
                            If contingencia1.EventoFueraLinea(encontrado, usuarioID, dt.Rows(j).Item(0)) Then
                            Else
                                todas = False
                            End If

                        Next
                        If todas Then
                        Else
                            If encontrado.Length > 0 Then
                            End If
                        End If
                        ' Only messages from the unsent-invoice pass are appended here. The
                        ' contingency pass hands error1 itself to EventoFueraLinea.
                        error1 += encontrado
                    End If
                Else
                End If
                ControlConsumoLib.VariableGeneral.gConfiguracionID = guarConfigID
            Next
            ' Styles 358 and 259 also write the pending contingency count to Welravio_Licencias
            ' through BD_Mysql.
            If ConfigToptech.configuration.gStyleBoliches1 = 358 Or ConfigToptech.configuration.gStyleBoliches1 = 259 Then
                Dim fact1 As New ControlConsumoLib.ctlFacturas
                Dim cuantasContingencias As Integer = fact1.CuantasFacturaEnContingenciaHay(False)
                Dim configFact As New ControlConsumoLib.clsFactElecConfig
                ' Without an active token the report is skipped and the sub ends quietly.
                If configFact.devolverDatosSiTokenActivo1() Then

                Else
                    Exit Sub
                End If

                Dim dt33 As DataTable = ControlConsumoLib.BD_Mysql.ConsultaVer("id, ultimoPago", "Welravio_Licencias", "NIT='" & configFact.NIT & "' and Sucursal=" & configFact.codigoSucursal & " and PuntoVenta=" & configFact.CodigoPuntoVenta & "")
                If dt33 Is Nothing Then
                Else
                    ' Only the first row matching NIT, branch and point of sale is updated.
                    If dt33.Rows.Count > 0 Then ControlConsumoLib.BD_Mysql.ConsultaModificar("Welravio_Licencias", "UltimoLogin=" & ControlConsumoLib.VariableGeneral.ArmarFechaMysql(Now) & ",versionBD=" & ControlConsumoLib.VariableGeneral.MyVersionProgram & ",EnContingencia=" & cuantasContingencias, "id=" & dt33.Rows(0).Item("id"))
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly)
        End Try
    End Sub
    ''' <summary>
    ''' parcial True passes "0" and False passes "1". The path is relative to the current directory,
    ''' and nothing happens when the file is missing. The process is started and not awaited.
    ''' </summary>
    Public Sub llamarSync(parcial As Boolean)
        Dim parci As String = "0"
        If parcial Then
            parci = "0"
        Else
            parci = "1"
        End If
        If (File.Exists("Sync\RestoSync.exe")) Then
            Dim myProcess As New Process()
            myProcess.StartInfo.FileName = ("Sync\RestoSync.exe")
            myProcess.StartInfo.Arguments = parci
            myProcess.Start()
        End If
    End Sub
    ''' <summary>
    ''' Asks the user to resolve the NIT through frmCaptcha and returns its data. A NIT of five
    ''' characters or fewer reaches End Function and returns False. On False the ByRef outputs are
    ''' left as they were.
    ''' </summary>
    Public Function devolverNombreXnit(NIT As String, ByRef RazonSocial As String, ByRef estado As String, ByRef FechaUltimoEstado As Date, ByRef mensaje As String) As Boolean
        Try

            If NIT.Length > 5 Then
                Dim frm As New frmCaptcha
                frm.Text = NIT
                frm._nit = NIT
                frm.ShowDialog()
                If frm.DialogResult = DialogResult.OK Then
                    RazonSocial = frm._RazonSocial
                    estado = frm._estado
                    FechaUltimoEstado = frm._FechaUltimoEstado
                    mensaje = frm._mensaje
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Sets ServicePointManager.SecurityProtocol for the whole process, so every later HTTPS
    ''' connection in the app is limited to TLS 1.2. Returns coordinates as the text found, not as
    ''' numbers.
    ''' </summary>
    Public Function GetCoordsFromGoogleMapsLink(shortUrl As String, apiKey As String, ByRef latitud As String, ByRef longitud As String) As Boolean
        Try
            latitud = ""
            longitud = ""
            ' Forzar TLS 1.2 para evitar error de conexión segura.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

            ' Step 1: Expand the short URL to get the redirected long URL.
            Dim req As HttpWebRequest = CType(WebRequest.Create(shortUrl), HttpWebRequest)
            ' Up to 10 redirects are followed. ResponseUri then holds the final long URL, which is
            ' the only thing read from the response.
            req.AllowAutoRedirect = True
            req.MaximumAutomaticRedirections = 10
            req.Method = "GET"

            Dim longUrl As String
            Using resp As HttpWebResponse = CType(req.GetResponse(), HttpWebResponse)
                longUrl = resp.ResponseUri.ToString()
            End Using

            ' Step 1.5: Try to extract coordinates directly from the long URL (sin llamar a la API)
            ' Google Maps URLs suelen tener formatos como:
            '   .../@<lat>,<lng>,...
            '   .../place/.../@<lat>,<lng>/...
            '   .../data=!3d<lat>!4d<lng>!...
            Dim coordCandidates As String() = New String() {"!3d(-?\d+\.\d+)!4d(-?\d+\.\d+)", "@(-?\d+\.\d+),(-?\d+\.\d+)", "q=(-?\d+\.\d+),(-?\d+\.\d+)"}
            ' Patterns are tried in array order, so a !3d/!4d pin wins over an @ map centre in the
            ' same URL. Example: ".../@-17.7833,-63.1821,15z" yields "-17.7833" and "-63.1821".
            ' Each pattern needs a decimal point, so whole-degree values do not match.
            For Each expr In coordCandidates
                Dim match As Match = Regex.Match(longUrl, expr)
                If match.Success Then
                    latitud = match.Groups(1).Value
                    longitud = match.Groups(2).Value
                    Return True
                End If
            Next

            ' Step 2 (fallback): Extract the place name from the URL y buscarlo con la API de Google Geocoding
            Dim placeName As String = ""
            ' Without a /place/ segment, the whole long URL is sent to the geocoder as the address
            ' text.
            Dim placeMatch As Match = Regex.Match(longUrl, "/place/([^/]+)")
            If placeMatch.Success Then
                placeName = Uri.UnescapeDataString(placeMatch.Groups(1).Value.Replace("+", " "))
            Else
                placeName = longUrl
            End If

            ' Step 3: Use the Geocoding API to get coordinates from the place name.
            Dim geocodeUrl As String = String.Format("https://maps.googleapis.com/maps/api/geocode/json?address={0}&key={1}", Uri.EscapeDataString(placeName), apiKey)
            Dim client As New WebClient()
            Dim geocodeJson As String = client.DownloadString(geocodeUrl)

            ' The first "lat" and "lng" numbers in the raw response text are taken without parsing
            ' the JSON. Which result and which field they come from depends on the response
            ' layout.
            Dim latMatch As Match = Regex.Match(geocodeJson, """lat""\s*:\s*(-?\d+\.\d+)")
            Dim lngMatch As Match = Regex.Match(geocodeJson, """lng""\s*:\s*(-?\d+\.\d+)")

            If latMatch.Success AndAlso lngMatch.Success Then
                latitud = latMatch.Groups(1).Value
                longitud = lngMatch.Groups(1).Value
                Return True
            End If
            ' Outputs stay "" when nothing matched. They become "0" only when an exception was
            ' thrown.
            Return False
        Catch ex As Exception
            latitud = "0"
            longitud = "0"
            Return False
        End Try
    End Function

End Module
