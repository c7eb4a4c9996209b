' Polls the order platform through the web request built by CreateSOAPWebRequest and turns every
' "order" element of the XML reply into rows of DeliveryApp, DeliveryApp_Detalle and
' DeliveryApp_Detalle_Combo. For each new accepted order it then prints tickets or pushes the
' order into an account, and sends the customer a message or a payment request. Orders already
' stored are skipped, and rejected or timed-out orders are stored as a header row only. For the
' whole run the thread culture is switched to en-US with "." decimals, and at the end it is set
' back to CulturaString with "," decimals. The header insert must run before the detail and option
' inserts, because they carry its idbasedatos and idDetalle.
Imports System.IO
Imports System.Net
Imports System.Xml
Imports ConfigRennelor

Partial Public Class frmDeliveryRestomenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one polling cycle. The outer Try catches failures in the request, the reading or the
    ''' XML loading, and collects their text into mensajeError. Each order has its own Try blocks
    ''' and jumps to siguientePedido, so one bad order does not stop the rest. After the loop the
    ''' grids are refreshed, errors are shown and the culture is restored, whatever happened inside.
    ''' </summary>
    Public Sub ProcesarRestomenu()
        ' Without a client secret no request is made. The culture is also never switched in this
        ' case, so returning early needs no restore.
        If ClientSecretRestomenu = "" Then
            refreshGridwithReloadingQuestTag()
            Exit Sub
        End If

        Dim fechaPedido As DateTime
        ' Becomes True as soon as any order element is entered, even one skipped as a duplicate.
        ' At the end it selects cargarGrilla over refreshGridwithReloadingQR.
        Dim haydatosBD As Boolean = False
        Dim replyText As String = ""
        Dim mensajeError As String = ""
        Dim mensajeCliente As String = ""
        Dim celularRestomenu As String = ""
        ' These amounts live outside the loop and are reset at the start of each order, so one
        ' order's totals cannot leak into the next.
        Dim totalPedido As Double = 0
        Dim deliveryCoste As Double = 0
        Dim descuentoProducto As Double = 0.0
        Dim nombreRestomenu As String
        Dim direccion As String
        Dim direccionSecundaria As String = ""
        Dim latitud As Double = 0.0
        Dim longitud As Double = 0.0
        Dim saltarPin As Boolean
        Dim fechaEntrega As DateTime
        ' Holds the text "1", "2" or "3" and is written quoted into ORDER_TYPE for accepted
        ' orders. Rejected or timed-out rows always get '3'.
        Dim esParaDespues As String
        Dim PickupTime As DateTime
        Dim emailRestomenu As String
        Dim direccionRestomenu As String
        Dim observaciones As String
        Dim hayError As Boolean
        Try
            ' The request is built inside the Try, so a failure to create it also ends up in
            ' mensajeError.
            Dim request As HttpWebRequest = CreateSOAPWebRequest()
            Dim XmlRestomenu As New XmlDocument()
            ' Ticket text for the current order. It is rebuilt for each order and reused for the
            ' printers and the outgoing messages.
            Dim sendindPieNOta As String = ""
            ' With en-US as the current culture, implicit String-to-Double and String-to-Date
            ' conversions of the XML values read "12.50" as twelve and a half. Under a "," decimal
            ' culture the same text would convert to a different number.
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
            ' Dates formatted with the short pattern come out day-first while this method runs.
            System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ","
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ","

            'Get the response stream into a reader
            Using response = request.GetResponse()
                ' The whole reply is read into memory and loaded in one step. A malformed body
                ' throws into the outer catch, and then no order is processed.
                Using rd As New StreamReader(response.GetResponseStream())
                    Dim soapResult As String = rd.ReadToEnd()
                    Dim XmlPedidos As New XmlDocument()
                    XmlPedidos.LoadXml(soapResult)
                    Dim objProductos As New ControlConsumoLib.ctlProductos
                    ' GetElementsByTagName finds "order" elements at any depth. Each one is
                    ' handled on its own, in document order.
                    For Each order As Xml.XmlElement In XmlPedidos.GetElementsByTagName("order")
                        ' Reset for each order, so a failure before the insert can never reuse the
                        ' database id of the previous order.
                        Dim nrorestomenu As Long = 0
                        Dim idbasedatos As Integer = 0
                        Try
                            haydatosBD = True
                            mensajeCliente = ""
                            celularRestomenu = ""
                            totalPedido = 0
                            deliveryCoste = 0
                            descuentoProducto = 0
                            ' The platform order id. Together with plataformaRestomenu it is the
                            ' key used to detect duplicates.
                            nrorestomenu = ControlConsumoLib.VariableGeneral.NZ(order("id").InnerText, 0)
                            fechaPedido = Now
                            ' An empty accepted_at leaves the order time as the moment of
                            ' processing.
                            If order("accepted_at").InnerText.ToString.Length > 0 Then fechaPedido = ControlConsumoLib.VariableGeneral.NZ(order("accepted_at").InnerText, Now)
                            totalPedido = ControlConsumoLib.VariableGeneral.NZ(order("total_price").InnerText, 0)
                            ' The payment code is upper-cased before it is mapped. For example,
                            ' "card" becomes "CARD" and then "Tarjetero".
                            mensajeCliente = ControlConsumoLib.VariableGeneral.NZ(order("payment").InnerText, "").ToString.ToUpper
                            ' CASH maps to Efectivo, CARD_PHONE and TRANSFERENCIA BANCARIA both
                            ' map to Transferencia, and CARD maps to Tarjetero. Any other code is
                            ' kept upper-cased. Transferencia later selects the payment-request
                            ' branch of the messaging step.
                            If mensajeCliente = "CASH" Then
                                mensajeCliente = "Efectivo"
                            ElseIf mensajeCliente = "CARD_PHONE" Then
                                mensajeCliente = "Transferencia"
                            ElseIf mensajeCliente = "TRANSFERENCIA BANCARIA" Then
                                mensajeCliente = "Transferencia"
                            ElseIf mensajeCliente = "CARD" Then
                                mensajeCliente = "Tarjetero"
                            End If
                            ' Single quotes become backticks because this text is later
                            ' concatenated inside single-quoted SQL literals, where a quote would
                            ' end the literal. The same replacement is applied to every free-text
                            ' field below.
                            mensajeCliente = mensajeCliente.Replace("'", "`")
                            fechaEntrega = Now
                            ' When fulfill_at is empty, the delivery time defaults to now.
                            If order("fulfill_at").InnerText.ToString.Length > 0 Then fechaEntrega = ControlConsumoLib.VariableGeneral.NZ(order("fulfill_at").InnerText, Now)

                            ' Both branches convert the time with ToLocalTime, so for_later only
                            ' decides whether esParaDespues is 1 or 2.
                            If ControlConsumoLib.VariableGeneral.NZ(order("for_later").InnerText, True) Then
                                fechaEntrega = fechaEntrega.ToLocalTime
                                esParaDespues = 1
                            Else
                                fechaEntrega = fechaEntrega.ToLocalTime
                                esParaDespues = 2
                            End If
                            ' The pickup time is stored as the same value as the delivery time.
                            PickupTime = fechaEntrega
                            ' Only the last name is escaped here. The full name is escaped again
                            ' after the type switch.
                            nombreRestomenu = ControlConsumoLib.VariableGeneral.NZ(order("client_first_name").InnerText, "") & " " & ControlConsumoLib.VariableGeneral.NZ(order("client_last_name").InnerText, "").Replace("'", "`")
                            ' The "+591" prefix is removed, so the stored and messaged phone
                            ' number is the number without it.
                            celularRestomenu = ControlConsumoLib.VariableGeneral.NZ(order("client_phone").InnerText, "").Replace("+591", "").Replace("'", "`")
                            emailRestomenu = ControlConsumoLib.VariableGeneral.NZ(order("client_email").InnerText, "").Replace("'", "`")
                            direccionRestomenu = ""
                            ' Sets direccion by order type. Delivery orders use the street plus
                            ' more_address. Table reservations become a text with the person
                            ' count, and the payment label is replaced by "Reservación". Dine-in
                            ' orders use the table number and set esParaDespues to 3. Any other
                            ' type gets the fixed take-away text.
                            If ControlConsumoLib.VariableGeneral.NZ(order("type").InnerText, "") = "delivery" Then
                                If order("client_address_parts").ToString.Length > 0 Then
                                    If direccionRestomenu.Length > 0 Then direccionRestomenu = direccionRestomenu.Replace("'", "`")
                                End If
                                ' SelectSingleNode returns Nothing when more_address is absent.
                                ' Checking it first avoids reading InnerText from a missing
                                ' element. For example, street "Av. 1" and more_address "Dpto 3"
                                ' give "Av. 1, Dpto 3".
                                Dim moreAddress As Xml.XmlNode = order("client_address_parts").SelectSingleNode("more_address")
                                If Not moreAddress Is Nothing Then
                                    direccion = order("client_address_parts")("street").InnerText.ToString + ", " + order("client_address_parts")("more_address").InnerText.ToString
                                Else
                                    direccion = order("client_address_parts")("street").InnerText.ToString
                                End If
                                If direccion.Length > 0 Then direccion = direccion.Replace("'", "`")
                            ElseIf ControlConsumoLib.VariableGeneral.NZ(order("type").InnerText, "") = "table_reservation" Then
                                direccion = "Reservación de mesa - " & ControlConsumoLib.VariableGeneral.NZ(order("persons").InnerText, "") & " personas"
                                mensajeCliente = "Reservación"
                            ElseIf ControlConsumoLib.VariableGeneral.NZ(order("type").InnerText, "") = "dine_in" Then
                                direccion = ControlConsumoLib.VariableGeneral.NZ(order("table_number").InnerText, "").ToString.Replace("'", "`")
                                esParaDespues = 3
                            Else
                                'take_away
                                direccion = "Recogera en local"
                            End If
                            nombreRestomenu = nombreRestomenu.Replace("'", "`")
                            direccion = direccion.Replace("'", "`")
                            ' An empty coordinate becomes 0. Otherwise the text is converted under
                            ' the en-US culture set above.
                            latitud = If(order("latitude").InnerText.ToString.Length > 0, order("latitude").InnerText, 0)
                            longitud = If(order("longitude").InnerText.ToString.Length > 0, order("longitude").InnerText, 0)
                            saltarPin = ControlConsumoLib.VariableGeneral.NZ(order("pin_skipped").InnerText, True)
                            ' The customer instructions serve twice: as the stored notes, and as
                            ' the source of billing data when billing_details has no type.
                            observaciones = ControlConsumoLib.VariableGeneral.NZ(order("instructions").InnerText, "")
                            If observaciones.ToString.Length > 0 Then observaciones = observaciones.Replace("'", "`")
                            Dim fiscalDOC As String = ""
                            Dim fisacalName As String = ""
                            Dim fiscaladdres As String = ""
                            ' Counts existing rows with the same ORDER_NO and Plataforma. A hit
                            ' sets the reply text and skips all inserts, printing and messages.
                            ' This keeps repeated polls from storing the same order twice.
                            Dim cuentaexiste As DataTable = ControlConsumoLib.BD.ConsultaVer("count(*)", "DeliveryApp", "ORDER_NO='" & nrorestomenu & "' and Plataforma=" & plataformaRestomenu)
                            If cuentaexiste.Rows(0)(0) > 0 Then
                                replyText = "Ese pedido ya esta ingresado."
                                GoTo siguientePedido
                            End If

                            ' The first pass over the items only gathers order-level money. A
                            ' delivery_fee item sets the net delivery cost and its discount, and
                            ' every promo or cash_discount item adds its item_discount to idPromo.
                            Dim idPromo As Double = 0
                            For Each item As Xml.XmlElement In order.GetElementsByTagName("item")
                                Dim tipo As Object = item("type").InnerText
                                If tipo = "delivery_fee" Then
                                    ' Net fee is price minus price times cart_discount_rate. For
                                    ' example, a total_item_price of 10 with rate 0.2 gives 10 - 2
                                    ' = 8. If several delivery_fee items exist, the last one wins.
                                    deliveryCoste = Str(item("total_item_price").InnerText) - (ControlConsumoLib.VariableGeneral.NZ(item("total_item_price").InnerText, 0) * ControlConsumoLib.VariableGeneral.NZ(item("cart_discount_rate").InnerText, 0))
                                    descuentoProducto = Str(item("item_discount").InnerText)
                                ElseIf tipo = "promo_item" Then
                                    idPromo += Str(item("item_discount").InnerText)
                                ElseIf tipo = "promo_cart" Then
                                    idPromo += Str(item("item_discount").InnerText)
                                ElseIf tipo = "promo_cart_item" Then
                                    idPromo += Str(item("item_discount").InnerText)
                                ElseIf tipo = "cash_discount" Then
                                    idPromo += Str(item("item_discount").InnerText)
                                End If
                            Next
                            ' When billing_details has no type child, the tax id and invoice name
                            ' are parsed from the free-text instructions. Otherwise they are read
                            ' from the billing_details elements.
                            Dim tipoFacturacion As Xml.XmlNode = order.SelectSingleNode("billing_details")("type")
                            If tipoFacturacion Is Nothing Then
                                Dim sendingPieNOta As String = observaciones
                                ' The marker "Sin NIT/Sin NOMBRE" is stripped first. If nothing
                                ' else remains, the tax id becomes "0" and the name stays empty.
                                sendingPieNOta = sendingPieNOta.Replace("Sin NIT/Sin NOMBRE", "")
                                If sendingPieNOta = "" Then
                                    fiscalDOC = "0"
                                    fisacalName = ""
                                Else
                                    ' Text with a "-" is read as two parts, and whichever part is
                                    ' numeric becomes the tax id. For example, "1234567 - Name
                                    ' Surname" gives tax id "1234567" and name "Name Surname"
                                    ' after the later Trim. Any parts after the second are
                                    ' ignored.
                                    Dim array As String() = ControlConsumoLib.VariableGeneral.NZ(sendingPieNOta, "").ToString.Split("-")
                                    If array.Length > 1 Then
                                        If IsNumeric(array(0).Trim) Then
                                            fiscalDOC = array(0)
                                            fisacalName = array(1)
                                        Else
                                            fiscalDOC = array(1)
                                            fisacalName = array(0).ToString
                                        End If
                                    Else
                                        ' Without a "-", the text is split on spaces. Only 2 to 4
                                        ' words are used: a numeric first word becomes the tax id
                                        ' and the rest is joined into the name. With 5 or more
                                        ' words both stay empty, and the tax id later falls back
                                        ' to _sinNit2.
                                        Dim array2 As String() = ControlConsumoLib.VariableGeneral.NZ(sendingPieNOta, "").ToString.Split(" ")
                                        If array2.Length > 1 Then
                                            If array2.Length < 5 Then
                                                For i As Integer = 0 To array2.Length - 1
                                                    If i = 0 Then
                                                        If IsNumeric(array2(0).Trim) Then
                                                            fiscalDOC = array2(0)
                                                        Else
                                                            fisacalName = fisacalName + " " + array2(0)
                                                        End If
                                                    Else
                                                        fisacalName = fisacalName + " " + array2(i)
                                                    End If
                                                Next
                                            End If
                                        Else
                                            ' A single word is the tax id if it is numeric, and
                                            ' the invoice name otherwise.
                                            If IsNumeric(sendingPieNOta.Trim) Then
                                                fiscalDOC = sendingPieNOta
                                                fisacalName = ""
                                            Else
                                                fiscalDOC = ""
                                                fisacalName = sendingPieNOta
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                ' Every billing_details element is visited, and a later one
                                ' overwrites the values taken from an earlier one. The
                                ' doctype_person_cc and doctype_person_ce types are passed over,
                                ' so they set nothing.
                                For Each detalle As Xml.XmlElement In order.GetElementsByTagName("billing_details")
                                    Dim tipo As Object = detalle("type").InnerText
                                    ' A receipt uses the default name and tax id. The "Ticket" and
                                    ' "Sin NIT/Sin NOMBRE" markers are removed from the notes so
                                    ' they do not appear twice on the ticket.
                                    If tipo = "doctype_receipt" Then
                                        fisacalName = ControlConsumoLib.VariableGeneral._SinNombre2
                                        fiscalDOC = ControlConsumoLib.VariableGeneral._sinNit2
                                        If observaciones.ToString.Length > 0 Then observaciones = observaciones.Replace("Ticket", "").Replace("Sin NIT/Sin NOMBRE", "")

                                    ElseIf tipo = "doctype_person_ti" Then
                                        fisacalName = detalle("person_name").InnerText
                                        fiscalDOC = detalle("person_doc_number").InnerText
                                        fiscaladdres = detalle("fiscal_address").InnerText
                                        ' Removes the billing summary from the notes in both field
                                        ' orders, using "null" in place of an empty fiscal
                                        ' address. This way the notes keep only what the customer
                                        ' actually wrote.
                                        If observaciones.ToString.Length > 0 Then observaciones = observaciones.Replace("CI: " + fisacalName + ", " + If(fiscaladdres.Length > 0, fiscaladdres, "null") + ", " + fiscalDOC, "")
                                        If observaciones.ToString.Length > 0 Then observaciones = observaciones.Replace("CI: " + fisacalName + ", " + fiscalDOC + ", " + If(fiscaladdres.Length > 0, fiscaladdres, "null"), "")
                                    ElseIf tipo = "doctype_company_nit" Then
                                        fisacalName = detalle("company_name").InnerText
                                        fiscalDOC = detalle("company_doc_number").InnerText
                                        fiscaladdres = detalle("fiscal_address").InnerText
                                        ' Company billing mirrors the personal case, but matches
                                        ' the "NIT: " prefix.
                                        If observaciones.ToString.Length > 0 Then observaciones = observaciones.Replace("NIT: " + fisacalName + ", " + If(fiscaladdres.Length > 0, fiscaladdres, "null") + ", " + fiscalDOC, "")
                                        If observaciones.ToString.Length > 0 Then observaciones = observaciones.Replace("NIT: " + fisacalName + ", " + fiscalDOC + ", " + If(fiscaladdres.Length > 0, fiscaladdres, "null") + ", " + fiscalDOC, "")
                                    ElseIf tipo = "doctype_person_cc" Then
                                        Continue For
                                    ElseIf tipo = "doctype_person_ce" Then
                                        Continue For
                                    ElseIf tipo = "doctype_person_pp" Then
                                    End If
                                Next
                            End If

                            ' Trimming here also removes the spaces left by the "-" and
                            ' word-joining parsers above. An empty tax id is replaced by _sinNit2.
                            fiscalDOC = fiscalDOC.Trim.Replace("'", "`")
                            fisacalName = fisacalName.Trim.Replace("'", "`")
                            If fiscalDOC.Length = 0 Then fiscalDOC = ControlConsumoLib.VariableGeneral._sinNit2
                            ' The ticket starts with the name and phone lines. Then the address is
                            ' wrapped into lines of at most 40 characters, with "Dir. " only on
                            ' the first line. For example, a 95-character address gives lines of
                            ' 40, 40 and 15 characters. An empty address adds no line.
                            sendindPieNOta = "Nombre:" & nombreRestomenu & vbCrLf & "Cel:" & celularRestomenu & vbCrLf
                            Dim Prefijo As String = "Dir. "
                            Dim aux2 As String = direccion
                            While aux2.Length > 0
                                If (aux2.Length < 40) Then
                                    sendindPieNOta = sendindPieNOta + Prefijo + aux2 + vbCrLf
                                    aux2 = aux2.Remove(0, aux2.Length)
                                Else
                                    sendindPieNOta = sendindPieNOta + Prefijo + aux2.Substring(0, 40) + vbCrLf
                                    aux2 = aux2.Remove(0, 40)
                                End If
                                Prefijo = ""
                            End While

                            ' In the BurgersMeat22 style, an order with a delivery fee stops the
                            ' loop with a Yes/No prompt. A numeric entry from frmTecladoNumerico1
                            ' replaces the fee, clears the fee discount and moves the total by the
                            ' difference. For example, a total of 100 with fee 10, changed to 15,
                            ' gives 105. Non-numeric input leaves everything as it was.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.BurgersMeat22 Then
                                If deliveryCoste > 0 Then
                                    Dim confirmar = MsgBox("Pedido para " & direccion & " por " & deliveryCoste & If(descuentoProducto > 0, " | Dscto: " & descuentoProducto & "", "") + "bs, desea cambiar la tarifa?", MsgBoxStyle.YesNo, " Cambiar Monto Delivery? ")
                                    If confirmar = MsgBoxResult.Yes Then
                                        Dim frmConsulta As New frmTecladoNumerico1
                                        If frmConsulta.ShowDialog = Windows.Forms.DialogResult.OK Then
                                            If IsNumeric(frmConsulta._Observaciones) Then
                                                Dim CostoDelivery As Double = frmConsulta._Observaciones
                                                descuentoProducto = 0
                                                totalPedido = totalPedido - deliveryCoste + CostoDelivery
                                                deliveryCoste = CostoDelivery
                                            Else
                                            End If
                                        End If
                                    End If
                                End If
                            End If


                            ' Ticket money lines use these formulas: Pedido = total + promo -
                            ' delivery, Subtotal = total - delivery, and TOTAL = total. For
                            ' example, total 100, delivery 10 and promo 5 print Pedido 95,
                            ' Descuento -5, Subtotal 90, Delivery 10 and TOTAL 100. The text is
                            ' built before idPromo may be zeroed below, so the printed discount
                            ' does not depend on that step.
                            sendindPieNOta = sendindPieNOta & "Nit:" & fiscalDOC & vbCrLf & "Factura:" & fisacalName & vbCrLf &
                    "Entrega:" & ControlConsumoLib.VariableGeneral.ArmarFechaSTR(fechaEntrega) & vbCrLf & If(observaciones.Length > 0, "Obs:" & observaciones & vbCrLf, "") & "Pagar:" & mensajeCliente & vbCrLf &
                    "Pedido        : " & totalPedido + idPromo - deliveryCoste & vbCrLf &
                    If(idPromo > 0, "Descuento  : " & If(idPromo > 0, "-" & idPromo, "") + vbCrLf, "") & "Subtotal      : " & totalPedido - deliveryCoste & vbCrLf & "Delivery      : " & deliveryCoste & If(descuentoProducto > 0, " | Dscto: " & descuentoProducto & vbCrLf, vbCrLf) & "TOTAL         : " & totalPedido
                            ' Length caps are applied before the insert, after the ticket text
                            ' already holds the full values. The address is cut to 499 characters,
                            ' the notes to 246 characters plus "...", and the names to 99
                            ' characters.
                            If direccion.Length > 500 Then
                                direccion = direccion.Substring(0, 499)
                            End If
                            If observaciones.Length > 246 Then
                                observaciones = observaciones.Substring(0, 246) & "..."
                            End If
                            If fisacalName.Length > 100 Then
                                fisacalName = fisacalName.Substring(0, 99)
                            End If
                            If nombreRestomenu.Length > 100 Then
                                nombreRestomenu = nombreRestomenu.Substring(0, 99)
                            End If
                            ' Outside the 260 style, DISCOUNTS is stored as 0 for the order.
                            If Not configuration.gStyleBoliches1 = 260 Then
                                idPromo = 0
                            End If

                            ' Only accepted orders get a full header. ORDER_TOTAL is stored
                            ' without the delivery fee, which goes to DELIVERY_TOTAL. Str writes
                            ' numbers with a "." decimal and a leading space for non-negative
                            ' values. idbasedatos passes through this call and later becomes
                            ' DeliveryAppID of every detail row.
                            If ControlConsumoLib.VariableGeneral.NZ(order("status").InnerText, "") = "accepted" Then
                                Dim nrodelivery As String = ""
                                If ControlConsumoLib.BD.ConsultaInsertar3(plataformaRestomenu & ",'" & nrorestomenu & "'," & ControlConsumoLib.VariableGeneral.ArmarFecha(fechaPedido) & "," & Str(totalPedido - deliveryCoste) & "," &
                                                             "'" & mensajeCliente & "','" & esParaDespues & "','" & nombreRestomenu & "','" & celularRestomenu & "','" & direccion &
                                                             "','" & direccionSecundaria & "','" & fiscalDOC & "','" & fisacalName & "'," & ControlConsumoLib.VariableGeneral.ArmarFecha(fechaEntrega) & ",'" &
                                                             observaciones & "'," & Str(idPromo) & "," & ControlConsumoLib.VariableGeneral.ArmarFecha(PickupTime) & "," & Str(latitud) & "," & Str(longitud) & "," & ControlConsumoLib.VariableGeneral.armarBolean(saltarPin) & ",'" &
                                                             emailRestomenu & "'," & Str(deliveryCoste) & "," & Str(descuentoProducto), "DeliveryApp(PLATAFORMA, ORDER_NO, PLACE_TIME, ORDER_TOTAL, CHECKOUT_METHOD, ORDER_TYPE, DELIVERY_NAME, DELIVERY_PHONE,DELIVERY_ADDRESS_1,DELIVERY_ADDRESS_2,NIT,BILL_NAME,DELIVERY_TIME,DELIVERY_NOTES,DISCOUNTS,PICKUP_TIME,LATY_NUM,LONX_NUM,pin_skipped,ORDER_EMAIL,DELIVERY_TOTAL,DELIVERY_DSCTO)", idbasedatos, nrodelivery) = False Then
                                    ' A failed insert records the reply text and skips details,
                                    ' printing and messages for this order.
                                    replyText = "no guardo la orden! " & nrodelivery
                                    GoTo siguientePedido
                                Else
                                    hayError = False
                                End If
                            Else
                                ' Rejected orders are stored as Rechazado and timed-out orders as
                                ' Perdido. Any other non-accepted status is stored with an empty
                                ' label. Pending orders are not stored at all, so they are read
                                ' again on the next poll. The stored rows carry zero amounts, type
                                ' '3' and NULL times. Because the row now exists, the duplicate
                                ' check skips this order later.
                                Dim estado As String = ""
                                Select Case ControlConsumoLib.VariableGeneral.NZ(order("status").InnerText, "")
                                    Case "rejected"
                                        estado = "Rechazado"
                                    Case "timed_out"
                                        estado = "Perdido"
                                    Case "pending"
                                        GoTo siguientePedido
                                End Select
                                ControlConsumoLib.BD.ConsultaInsertar3(plataformaRestomenu & ",'" & nrorestomenu & "'," & ControlConsumoLib.VariableGeneral.ArmarFecha(fechaPedido) & "," & Str(0) & "," &
                                                         "'" & estado & "','3','" & nombreRestomenu & "','" & celularRestomenu & "','" & direccion & "','" & direccionSecundaria & "','" & fiscalDOC & "','" & fisacalName & "',NULL,'" &
                                                         observaciones & "',0,NULL," & Str(latitud) & "," & Str(longitud) & "," & ControlConsumoLib.VariableGeneral.armarBolean(saltarPin) & ",'" & emailRestomenu & "'," & Str(0) & "," & Str(0), "DeliveryApp(PLATAFORMA, ORDER_NO, PLACE_TIME, ORDER_TOTAL, CHECKOUT_METHOD, ORDER_TYPE, DELIVERY_NAME, DELIVERY_PHONE,DELIVERY_ADDRESS_1,DELIVERY_ADDRESS_2,NIT,BILL_NAME,DELIVERY_TIME,DELIVERY_NOTES,DISCOUNTS,PICKUP_TIME,LATY_NUM,LONX_NUM,pin_skipped,ORDER_EMAIL,DELIVERY_TOTAL,DELIVERY_DSCTO)", idbasedatos, "")
                                GoTo siguientePedido
                            End If
                            ' idDetalle passes through each detail insert, and the option rows
                            ' that follow use it as DeliveryApp_DetalleID. For that reason options
                            ' are always inserted right after their own item.
                            Dim idDetalle As Integer = 0
                            Dim IdProductoRestomenu As String = ""
                            ' Looks up the id of a product named "Delivery" that is not deleted.
                            ' Outside the 260 style an empty result leaves the id empty. In the
                            ' 260 style the id is always empty.
                            If Not configuration.gStyleBoliches1 = 260 Then
                                Dim mientradas As DataTable = ControlConsumoLib.BD.ConsultaVer("ID", "Productos", "Nombre like 'Delivery' and Borrado =" & ControlConsumoLib.VariableGeneral.armarBolean(0))
                                If mientradas.Rows.Count > 0 Then
                                    If ControlConsumoLib.VariableGeneral.NZ(mientradas.Rows(0)(0).ToString, "").ToString.Length = 0 Then
                                        IdProductoRestomenu = ""
                                    Else
                                        IdProductoRestomenu = mientradas.Rows(0)(0)
                                    End If
                                Else
                                    IdProductoRestomenu = ""
                                End If
                            Else
                                IdProductoRestomenu = ""
                            End If
                            ' The second pass writes one detail row for each "item" or
                            ' "delivery_fee" element. Promo and discount item types add no row.
                            Dim items As Xml.XmlNodeList = order.GetElementsByTagName("item")
                            For Each item As Xml.XmlElement In items
                                Dim quantity As Integer = ControlConsumoLib.VariableGeneral.NZ(item("quantity").InnerText, 0)
                                Dim idProducto As String = ControlConsumoLib.VariableGeneral.NZ(item("id").InnerText, "")
                                ' Item notes are escaped and capped like the order notes, at 246
                                ' characters plus "...".
                                Dim nota As String = ControlConsumoLib.VariableGeneral.NZ(item("instructions").InnerText, 0).Replace("'", "`")
                                If nota.Length > 246 Then
                                    nota = nota.Substring(0, 246) & "..."
                                End If
                                ' ValPrd is the line's whole discount: price times cart rate, plus
                                ' item_discount. unitario is that amount per unit. For example,
                                ' price 30, quantity 3, rate 0.1 and item_discount 3 give ValPrd 6
                                ' and unitario 2.
                                Dim ValPrd As Double = (ControlConsumoLib.VariableGeneral.NZ(item("total_item_price").InnerText, 0) * ControlConsumoLib.VariableGeneral.NZ(item("cart_discount_rate").InnerText, 0)) + ControlConsumoLib.VariableGeneral.NZ(item("item_discount").InnerText, 0)
                                Dim unitario As Double = (ControlConsumoLib.VariableGeneral.NZ(item("total_item_price").InnerText, 0) * ControlConsumoLib.VariableGeneral.NZ(item("cart_discount_rate").InnerText, 0)) / quantity + (ControlConsumoLib.VariableGeneral.NZ(item("item_discount").InnerText, 0) / quantity)
                                ' When the per-unit discount exceeds the line price, it is capped
                                ' at the price, and ValPrd becomes price times quantity.
                                If unitario > ControlConsumoLib.VariableGeneral.NZ(item("total_item_price").InnerText, 0) Then
                                    unitario = ControlConsumoLib.VariableGeneral.NZ(item("total_item_price").InnerText, 0)
                                    ValPrd = ControlConsumoLib.VariableGeneral.NZ(item("total_item_price").InnerText, 0) * quantity
                                End If
                                ' The net price per unit is stored as ORDER_PRICE. With the
                                ' example above, (30 - 6) / 3 = 8.
                                Dim CostolIneal As Double = (ControlConsumoLib.VariableGeneral.NZ(item("total_item_price").InnerText, 0) - ValPrd) / quantity
                                Dim parentID As String = ControlConsumoLib.VariableGeneral.NZ(item("parent_id").InnerText, "")
                                ' An item with a parent_id takes its parent's quantity for the
                                ' stored row, after its unit values were already worked out with
                                ' its own quantity. For example, a child of quantity 1 under a
                                ' parent of quantity 2 is stored with QUANTITY 2.
                                If parentID.Length > 0 Then
                                    For Each item2 As Xml.XmlElement In items
                                        If item2("id").InnerText = parentID Then
                                            quantity = ControlConsumoLib.VariableGeneral.NZ(item2("quantity").InnerText, 0)
                                            Exit For
                                        End If
                                    Next
                                End If

                                Dim correcto As String = ControlConsumoLib.VariableGeneral.NZ(item("name").InnerText, 0)
                                ' The name is cut at the first "(" and trimmed, so "Combo (large)"
                                ' is stored as "Combo".
                                correcto = correcto.Split("(")(0).Trim.Replace("'", "`")
                                Dim strProd As String = correcto
                                Select Case item("type").InnerText
                                    Case "delivery_fee"
                                        ' The delivery line is forced to match deliveryCoste,
                                        ' which may have been changed by the operator prompt. When
                                        ' it differs, the fee is used as the price and the
                                        ' discount is set to 0.
                                        CostolIneal = (ControlConsumoLib.VariableGeneral.NZ(item("price").InnerText, 0) - ValPrd) / quantity
                                        If Not CostolIneal = deliveryCoste Then
                                            CostolIneal = deliveryCoste
                                            unitario = 0
                                        End If

                                        If configuration.gStyleBoliches1 = 260 Then

                                        Else

                                            Dim objTipoEnvios As New ControlConsumoLib.ctlTipoEnvios
                                            ' A delivery row is written only when
                                            ' DevolverDeliveryExterno returns 0 for this platform.
                                            ' A product named DELIVERY is created first if none
                                            ' exists. The row always has quantity 1 and the name
                                            ' Delivery.
                                            If objTipoEnvios.DevolverDeliveryExterno("RESTOMENU") = 0 Then
                                                Dim objProducto As New ControlConsumoLib.ctlProductos
                                                If Not objProducto.ExisteProductoNombre("DELIVERY") Then
                                                    objProducto.crearProducto("DELIVERY")
                                                End If

                                                Dim data3 As String = "'" & 1 & "' ,'Delivery',''," & Str(unitario) & "," &
                                                 Str(CostolIneal) & "," & idbasedatos
                                                Dim column3 As String = "DeliveryApp_Detalle(QUANTITY, ORDER_NAME, ORDER_NOTE, ORDER_DISCOUNT,ORDER_PRICE,DeliveryAppID)"
                                                ControlConsumoLib.BD.ConsultaInsertar3(data3, column3, idDetalle, "")
                                            End If
                                        End If

                                    Case "item"

                                        ' A regular item row holds the quantity, the name cut at
                                        ' "(", the note, the per-unit discount and the per-unit
                                        ' net price.
                                        Dim data3 As String = Str(quantity) & ",'" & strProd & "','" & nota & "'," & Str(unitario) & "," &
                                         Str(CostolIneal) & "," & idbasedatos
                                        Dim column3 As String = "DeliveryApp_Detalle(QUANTITY, ORDER_NAME, ORDER_NOTE, ORDER_DISCOUNT,ORDER_PRICE,DeliveryAppID)"
                                        ControlConsumoLib.BD.ConsultaInsertar3(data3, column3, idDetalle, "")

                                End Select
                                ' Each option is repeated once for each unit of its own quantity.
                                ' For example, an option with quantity 2 yields two rows of
                                ' QUANTITY 1, each linked to the latest detail row through
                                ' idDetalle.
                                For Each option1 As Xml.XmlElement In item.GetElementsByTagName("option")
                                    Dim options As Integer = ControlConsumoLib.VariableGeneral.NZ(option1("quantity").InnerText, 0)
                                    For i As Integer = 0 To options - 1
                                        Dim idProduct As Object = ControlConsumoLib.VariableGeneral.NZ(option1("id").InnerText, 0)
                                        Dim costo As Double = ControlConsumoLib.VariableGeneral.NZ(option1("price").InnerText, 0)
                                        Dim nameProd As String = ControlConsumoLib.VariableGeneral.NZ(option1("name").InnerText, "")
                                        nameProd = nameProd.Split("(")(0).Trim.Replace("'", "`")
                                        Dim nombrecorregido As String = nameProd
                                        Select Case option1("type").InnerText
                                            Case "size"
                                                ' With TamanoEsProd set, a size is folded into the
                                                ' item's name, as in "Combo Large". Without it, the
                                                ' size becomes a combo row carrying the size price.
                                                If TamanoEsProd Then
                                                    ControlConsumoLib.BD.ConsultaModificar("DeliveryApp_Detalle", "ORDER_NAME= '" & strProd & " " & nombrecorregido & "'", "DeliveryDetalleID=" & idDetalle)
                                                Else

                                                    Dim data5 As String = "1,'" & nombrecorregido & "'," & Str(costo) & "," &
                                                         idDetalle & ",0"
                                                    Dim column5 As String = "DeliveryApp_Detalle_Combo( " +
                      "QUANTITY, " +
                      "ORDER_NAME, " +
                      "PRICE, " +
                      "DeliveryApp_DetalleID," +
                      "MODIFICA_PRECIO)"
                                                    ControlConsumoLib.BD.ConsultaInsertar3(data5, column5, 0, "")
                                                End If
                                            Case "option"
                                                ' Plain options always become combo rows with their
                                                ' price and MODIFICA_PRECIO 0.
                                                Dim data5 As String = "1,'" & nombrecorregido & "'," & Str(costo) & "," & idDetalle & ",0"
                                                Dim column5 As String = "DeliveryApp_Detalle_Combo( " +
                                           "QUANTITY," +
                                           "ORDER_NAME, " +
                                           "PRICE, " +
                                           "DeliveryApp_DetalleID," +
                                           "MODIFICA_PRECIO)"
                                                ControlConsumoLib.BD.ConsultaInsertar3(data5, column5, 0, "")
                                        End Select
                                    Next
                                Next

                            Next
                        Catch ex As Exception
                            ' Any failure while reading or storing this order skips its printing
                            ' and messages. Rows written before the failure are not removed here.
                            replyText = "algun problema leyendo el xml," & ex.Message.ToString
                            GoTo siguientePedido
                        End Try

                        'fin insertar pedido

                        Dim DetallePedido As String = ""
                        ' Set by MeterEnLaCuentaDeliveryPlataforma in the account path. In the
                        ' print-only path it stays 0, and that is the value the payment request
                        ' later receives.
                        Dim idFacturaPedido As Integer = 0

                        Try
                            ' In print-only mode the order is printed, not pushed into an account.
                            ' The ticket goes to the configured order printer and to the invoice
                            ' printer, each only when configured and connected. The general
                            ' printer is used only when neither of the two is configured.
                            If _soloImprimir Then
                                Dim objImpresora As New ControlConsumoLib.ctlImpresoras
                                Dim conectado As Boolean = False
                                Dim impresora_Pedido As String = objImpresora.devolverImpresoraCuentaFisico
                                If impresora_Pedido <> "" Then
                                    ' conectado is passed into the PrinterClass constructor and
                                    ' checked right after. Nothing is printed when it is False.
                                    Dim objlista As New ControlConsumoLib.PrinterClass(My.Application.Info.DirectoryPath, impresora_Pedido, conectado, "WelravioRestomenu", False)
                                    If conectado Then
                                        objlista.Bold = True
                                        objlista.NormalBiggerFont()
                                        objlista.WriteLine("RESTOMENU")
                                        objlista.AlignLeft()
                                        objlista.NormalFont()
                                        objlista.WriteLine(Now)
                                        objlista.WriteLine(sendindPieNOta)
                                        objlista.Bold = False
                                        objlista.DrawLine()
                                        ' The item detail is reloaded from the stored rows through
                                        ' textoPedidoInfo. Every printer and every message
                                        ' therefore shows what was saved, not the raw XML.
                                        DetallePedido = textoPedidoInfo(idbasedatos)
                                        txtPedido.Text = DetallePedido
                                        objlista.WriteLine(DetallePedido)
                                        ' Receives the pin flag and the coordinates, so the
                                        ' printed location depends on the values stored for the
                                        ' order.
                                        QRubicacion(saltarPin, latitud, longitud, objlista)
                                        objlista.CutPaper()
                                        objlista.EndDoc()
                                    End If
                                End If
                                Dim impresora_Factura As String = objImpresora.DevolverImprimirFacturaFisico()
                                If impresora_Factura <> "" Then
                                    Dim objlista As New ControlConsumoLib.PrinterClass(My.Application.Info.DirectoryPath, impresora_Factura, conectado, "WelravioRestomenu", False)
                                    If conectado Then
                                        objlista.Bold = True
                                        objlista.NormalBiggerFont()
                                        objlista.WriteLine("RESTOMENU")
                                        objlista.AlignLeft()
                                        objlista.NormalFont()
                                        objlista.WriteLine(Now)
                                        objlista.WriteLine(sendindPieNOta)
                                        objlista.Bold = False
                                        objlista.DrawLine()
                                        DetallePedido = textoPedidoInfo(idbasedatos)
                                        txtPedido.Text = DetallePedido
                                        objlista.WriteLine(DetallePedido)
                                        QRubicacion(saltarPin, latitud, longitud, objlista)
                                        objlista.CutPaper()
                                        objlista.EndDoc()
                                    End If
                                End If
                                If impresora_Pedido = "" And impresora_Factura = "" Then
                                    impresora_Pedido = objImpresora.DevolverImpresora()
                                    If impresora_Pedido <> "" Then
                                        Dim objlista As New ControlConsumoLib.PrinterClass(My.Application.Info.DirectoryPath, impresora_Pedido, conectado, "WelravioRestomenu", False)
                                        If conectado Then
                                            objlista.Bold = True
                                            objlista.NormalBiggerFont()
                                            objlista.WriteLine("RESTOMENU")
                                            objlista.AlignLeft()
                                            objlista.NormalFont()
                                            objlista.WriteLine(Now)
                                            objlista.WriteLine(sendindPieNOta)
                                            objlista.Bold = False
                                            objlista.DrawLine()
                                            DetallePedido = textoPedidoInfo(idbasedatos)
                                            txtPedido.Text = DetallePedido
                                            objlista.WriteLine(DetallePedido)
                                            QRubicacion(saltarPin, latitud, longitud, objlista)
                                            objlista.CutPaper()
                                            objlista.EndDoc()
                                        End If
                                    End If
                                End If
                            Else
                                ' Table reservations are neither pushed into an account nor given
                                ' a detail text. For other orders a zero idFacturaPedido after the
                                ' call raises a message naming the customer.
                                If ControlConsumoLib.VariableGeneral.NZ(order("type").InnerText, "") = "table_reservation" Then
                                Else
                                    DetallePedido = textoPedidoInfo(idbasedatos)
                                    txtPedido.Text = DetallePedido
                                    Dim cuentaDesignada As New ControlConsumoLib.ctlDetalleCuentaIntermediaria
                                    If cuentaDesignada.MeterEnLaCuentaDeliveryPlataforma(nrorestomenu, _gMeseroID1, replyText, idFacturaPedido, 2, "") Then
                                    Else

                                    End If
                                    If idFacturaPedido = 0 Then
                                        MsgBox("No se pudo meter al sistema el pedido de " & nombreRestomenu)
                                    End If
                                End If
                            End If
                        Catch ex As Exception
                            ' A failure here is added to the reply text. The messaging step still
                            ' runs.
                            replyText = replyText + "algun problema metiendo la orden " + ex.Message.ToString
                        End Try
                        Try
                            ' In the 290 style every order gets the same greeting. It uses the
                            ' first word of the customer name, the ticket text and the detail
                            ' text.
                            If configuration.gStyleBoliches1 = 290 Then
                                PropiedadesGenerales.enviarWhatsapp(celularRestomenu, "Hola " & FirstWord(nombreRestomenu) & "! Recibimos tu pedido de *" & descripcion & ".* y en este momento tus burgers están en preparación!" & vbCrLf &
                                    sendindPieNOta & vbCrLf &
                                    DetallePedido & vbCrLf &
                                   "Gracias por realizar tu pedido a través de nuestra aplicación movil! En ella tendremos productos nuevos, cupones de descuento y más novedades!" & vbCrLf &
                                   "Seguinos en redes sociales para mantenerte informado!", False)
                            Else
                                ' Transfer payments get a payment request. A QR charge is used
                                ' when gCobrosQR1 is positive, a PagaTodo link when
                                ' gCobrosPagaTodo is positive, and the bank details in
                                ' _DatosBancarios otherwise.
                                If mensajeCliente = "CARD_PHONE" Or mensajeCliente = "Transferencia" Then
                                    If ControlConsumoLib.VariableGeneral.gCobrosQR1 > 0 Then
                                        Dim objQR As New ControlConsumoLib.clsQRmain
                                        Dim codigo1 As String = ""
                                        Dim codigo2 As String = ""
                                        Dim precio As Double = 0
                                        ' _incluirDelivery decides whether the QR amount includes
                                        ' the delivery fee. For example, total 100 with fee 10
                                        ' charges 100 or 90.
                                        If _incluirDelivery Then
                                            precio = totalPedido
                                        Else
                                            precio = totalPedido - deliveryCoste
                                        End If
                                        Dim token As String = ""
                                        ' Provider 3 needs a token before getQR. A token failure
                                        ' only shows its message, and getQR is still called with
                                        ' the token it has.
                                        If ControlConsumoLib.VariableGeneral.gProveedorQR = 3 Then
                                            Dim errodsfas As String = ""
                                            Dim objecobro1 As New ControlConsumoLib.clsQReconomico
                                            If Not objecobro1.getToken(errodsfas, token) Then
                                                MsgBox(errodsfas)
                                            End If
                                        End If
                                        If objQR.getQR(precio, idFacturaPedido, idbasedatos, Nothing, codigo1, codigo2, replyText, False, ControlConsumoLib.VariableGeneral.gProveedorQR, token) Then
                                            If replyText.Length > 0 Then
                                                MsgBox(replyText)
                                            End If
                                            ' The QR message is sent only when getQR succeeds. It
                                            ' carries codigo2 and the ticket plus detail text.
                                            PropiedadesGenerales.enviarWhatsappCobroQR(nombreRestomenu, celularRestomenu, codigo2, _incluirDelivery, sendindPieNOta & vbCrLf & DetallePedido)
                                        End If
                                    ElseIf ControlConsumoLib.VariableGeneral.gCobrosPagaTodo > 0 Then
                                        Dim objPagoTodo As New clsPagaTodo
                                        Dim cobroid As Integer = 0
                                        Dim objcobro As New ControlConsumoLib.clsCredencialesAPI
                                        Dim PorIncluirDelivery As Boolean
                                        ' The flag that includes the delivery fee is read from the
                                        ' stored PagaTodo settings, not from _incluirDelivery.
                                        objcobro.DevolverDataPagotodo(0, "", "", PorIncluirDelivery)


                                        Dim Precio2 As Double = 0
                                        If PorIncluirDelivery Then
                                            Precio2 = totalPedido
                                        Else
                                            Precio2 = totalPedido - deliveryCoste
                                        End If
                                        Dim pagoTodoUrl As String = ""
                                        ' On success any reply text is shown and the payment URL
                                        ' is sent. On failure only the reply text is shown.
                                        If objPagoTodo.getCobro(Precio2, idFacturaPedido, idbasedatos, cobroid, replyText, False, pagoTodoUrl) Then
                                            If replyText.Length > 0 Then
                                                MsgBox(replyText)
                                            End If
                                            PropiedadesGenerales.enviarWhatsappPagaTodo(nombreRestomenu, celularRestomenu, PorIncluirDelivery, "", pagoTodoUrl) 'no se incluye nit ni cui
                                        Else
                                            MsgBox(replyText)
                                        End If
                                    Else

                                        ' The bank-transfer message receives the product amount
                                        ' and the delivery fee as separate values.
                                        PropiedadesGenerales.enviarWhatsappCobroTransferencia(nombreRestomenu, celularRestomenu, totalPedido - deliveryCoste, deliveryCoste, _DatosBancarios)
                                    End If
                                Else
                                    ' Other payment methods get a plain confirmation. Reservations
                                    ' receive the reservation time and the 15-minute tolerance
                                    ' notice, and all other orders receive the ticket and detail
                                    ' text.
                                    If ControlConsumoLib.VariableGeneral.NZ(order("type").InnerText, "") = "table_reservation" Then
                                        PropiedadesGenerales.enviarWhatsapp(celularRestomenu, "*Gracias por su reserva en el local " & descripcion & ".* " & vbCrLf &
                                   direccion & vbCrLf &
                                   "Para el " & ControlConsumoLib.VariableGeneral.ArmarFechaSTR(fechaEntrega) & vbCrLf &
                                   "Su reserva tiene 15 minutos de tolerancia, caso contrario dispondremos la mesa.", False)
                                    Else
                                        PropiedadesGenerales.enviarWhatsapp(celularRestomenu, "*Gracias por su pedido! nos complace confirmar su pedido de " & descripcion & ".* " & vbCrLf &
                                    sendindPieNOta & vbCrLf &
                                    DetallePedido, False)
                                    End If

                                End If
                            End If
                        Catch ex As Exception
                            ' Messaging errors are reported through Invoke on the form's thread,
                            ' so they reach Mensaje without leaving this method.
                            Me.Invoke(New MethodInvoker(Sub() Mensaje(New Object() {"Error en proceso de lectura", ex})))
                        End Try
' Every skip path arrives here. Any pending reply text is shown in txtPedido through Invoke, and
' any error while showing it is ignored so the loop goes on.
siguientePedido:
                        Try

                            If replyText.Length > 0 Then
                                Me.Invoke(New MethodInvoker(Sub() txtPedido.Text = replyText))
                            End If
                        Catch ex As Exception

                        End Try
                    Next
                End Using
            End Using

        Catch ex As Exception
            ' Only failures outside the per-order blocks reach this point: the request, the
            ' reading, the XML loading or the loop itself.
            mensajeError = mensajeError & ex.Message
        End Try
        ' cargarGrilla runs when at least one order element was seen, and
        ' refreshGridwithReloadingQR runs otherwise. refreshGridwithReloadingQuestTag runs in both
        ' cases.
        If haydatosBD Then
            cargarGrilla()
        Else
            refreshGridwithReloadingQR()
        End If
        refreshGridwithReloadingQuestTag()
        ' Collected errors are shown once, after all orders, through Invoke.
        If mensajeError.Length > 0 Then
            Me.Invoke(New MethodInvoker(Sub() MsgPlataforma(New Object() {mensajeError})))
        End If
        ' Sets the thread back to CulturaString with "," decimals and "." grouping. Any code
        ' running on this thread afterwards formats and parses numbers that way, not the en-US way
        ' used during processing.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(CulturaString)
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
    End Sub
End Class
