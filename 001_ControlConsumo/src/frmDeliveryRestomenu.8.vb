' Pulls pending orders from a delivery platform's REST endpoint, turns the JSON reply into XML and
' records each order in the DeliveryApp tables together with its item and option rows.
' Non-accepted orders are stored as status-only rows. Pending orders are skipped, and cancelled
' ones may undo the linked visit's account lines. Accepted orders are then either printed as a
' ticket or pushed into the restaurant's account, depending on _soloImprimir. Per-order problems
' are collected in mensajeError and shown in txtPedido. The grid is reloaded when any order was
' seen. The thread culture is switched to dot decimals while parsing and switched back to comma
' decimals at the end.
Imports System.Diagnostics.Contracts
Imports System.Net.Http
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient
Imports System.Threading
Imports Newtonsoft.Json
Imports ControlConsumoLib
Imports System.Xml
Imports System.Xml.Linq
Imports System.Security.Cryptography
Imports System.Drawing.Imaging
Imports System.Globalization
Imports System.Text
Partial Public Class frmDeliveryRestomenu
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Makes one POST call and then walks every "orders" element of the reply. Each order runs its
    ''' own Try block, and every path for that order, including skips and errors, ends at the
    ''' noImportaMeterloDeNuevo label before the next order starts.
    ''' </summary>
    Public Async Function ProcesarTapeke() As Task

        ' Without a restaurant key nothing is requested. This exit happens before the culture
        ' switch, so there is nothing to restore.
        If keyRestaurantTapeke = "" Then

            Exit Function
        End If
        ' Set as soon as any order element is reached, including duplicates, pending and failed
        ' ones, so the grid reload at the end happens whenever the reply held at least one order.
        Dim hayPedidosNuevos As Boolean
        hayPedidosNuevos = False
        ' Declared outside the loop and never cleared between orders, so a message set for one
        ' order is written to txtPedido again at the label of every later order in the same call.
        Dim mensajeError As String
        mensajeError = ""
        ' Collects only errors caught by the outer Try. When non-empty, timerBorrarMensaje is
        ' invoked on the UI thread at the end.
        Dim mensajeResTapeError As String
        mensajeResTapeError = ""
        Dim paymentMethod As String
        paymentMethod = ""
        Dim deliveryPhone As String
        deliveryPhone = ""
        ' Reset to zero at the start of every order.
        Dim total As Double
        Dim montoDelivery As Double
        Dim montoDescuento As Double
        total = 0
        montoDelivery = 0
        montoDescuento = 0
        Dim metodoLlegar As String
        ' Overwritten only when an order has a non-empty fulfillment_option. An order without one
        ' keeps the previous order's value, or the call time for the first order.
        Dim fechaEntrega As DateTime
        fechaEntrega = Now
        ' Not reset per order. Each branch of the type check assigns it again before it is used.
        Dim deliveryAddress As String
        deliveryAddress = ""
        Dim deliveryNotes As String
        deliveryNotes = ""
        Dim latY As Double
        Dim lonX As Double
        latY = 0
        lonX = 0
        ' Stays empty when the request fails, which ends the function at the length check below.
        Dim responseString As String
        responseString = ""

        Try

            ' The JSON body sends the restaurant key and the marcar flag set to True.
            Dim url As String = $"https://tapeke.servisofts.com/http/rest/pos/order/pop"

            Dim authHead As String
            authHead = ""
            Dim objclsCredencialesAPI As New clsCredencialesAPI
            ' authHead is handed to DevolverDataTapeke and afterwards sent as the Authorization
            ' header value.
            objclsCredencialesAPI.DevolverDataTapeke(keyRestaurantTapeke, authHead)

            Dim response As HttpResponseMessage

            ' The body is read inside the Using block, before the client is disposed.
            Using client As New HttpClient()

                ' HttpHeaders.Add validates the header value. An exception raised here is outside
                ' the inner Try, so it lands in the outer Catch and only fills
                ' mensajeResTapeError.
                client.DefaultRequestHeaders.Add("Authorization", authHead)
                client.DefaultRequestHeaders.Accept.Add(New System.Net.Http.Headers.MediaTypeWithQualityHeaderValue("application/json"))

                ' Convertir string a  application/json
                Dim dataContent = New StringContent(JsonConvert.SerializeObject(New With {
                    .key = keyRestaurantTapeke,
                    .marcar = True
                }), Encoding.UTF8, "application/json")

                ' Network failures and bad status codes are only written to the console.
                ' responseString then stays empty and the function returns early.
                Try
                    'Make your request and await the response
                    response = Await client.PostAsync(url, dataContent)
                    'Check status
                    If Not response.IsSuccessStatusCode Then
                        ' A non-success status is turned into an exception so the same Catch
                        ' handles it like a transport error.
                        Throw New Exception("Network response was not ok")
                    End If
                    responseString = Await response.Content.ReadAsStringAsync() ' Read the response as a string

                    Console.WriteLine(responseString)
                Catch ex As Exception
                    ' Handle exceptions here
                    Console.WriteLine("There was a problem with the fetch request: " & ex.Message)
                End Try

            End Using

            ' Returning here skips the grid reload and the culture restore; neither is needed
            ' because the culture has not been changed yet.
            If responseString.Length = 0 Then
                Exit Function
            End If

            Dim xmlDoc = New XmlDocument
            Dim mensajeResTape As String

            mensajeResTape = ""


            ' The response numbers use a dot decimal. With this culture, implicit string-to-Double
            ' conversions such as total_price "12.50" become 12.5 instead of being misread as 1250
            ' under a comma-decimal culture. No Await follows this point, so the restore at the
            ' end runs on this same thread.
            Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
            Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
            Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator =
                ","
            ' Number separators are set explicitly as well, so the conversions keep the dot
            ' decimal and comma grouping described above.
            Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
            Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ","

            Dim nXml As New XmlDocument
            ' Json.NET needs a named root to turn arbitrary JSON into XML. A JSON array property
            ' becomes repeated elements with the property name, so each entry of an "orders" array
            ' becomes its own <orders> element.
            Dim dataAux As XDocument = JsonConvert.DeserializeXNode(responseString, "Root")

            nXml.LoadXml(dataAux.ToString)

            Dim objctlProductos As New ctlProductos
            ' GetElementsByTagName matches "orders" elements at any depth in the converted
            ' document.
            Dim productos As XmlNodeList = nXml.GetElementsByTagName("orders")
            For Each element As Object In productos
                Dim idOrden As String
                idOrden = ""
                Dim IdPedido As Integer

                IdPedido = 0
                Dim nombreCliente As String
                Dim deliveryPinSkiped As Boolean
                ' A missing child element makes element("x") return Nothing, and reading InnerText
                ' then throws. That throw is caught below and ends this order with a "leyendo el
                ' xml" message.
                Try
                    hayPedidosNuevos = True
                    paymentMethod = ""
                    deliveryPhone = ""
                    total = 0
                    montoDelivery = 0
                    montoDescuento = 0

                    ' Single quotes become backticks in every text field, because the values are
                    ' later concatenated inside '...' literals of SQL strings.
                    idOrden = NZ(element("id").InnerText, 0).ToString.Replace("'", "`")
                    Dim fechaPedido As Date
                    fechaPedido = Now


                    ' An empty accepted_at keeps Now as the order time.
                    If (element("accepted_at").InnerText.ToString.Length > 0) Then
                        fechaPedido = NZ(element("accepted_at").InnerText, Now)

                        ' Today.AddDays(-1) is midnight at the start of yesterday. A time from
                        ' yesterday afternoon is kept, while one from the day before yesterday is
                        ' replaced with Now.
                        If fechaPedido < Today.AddDays(-1) Then
                            fechaPedido = Now
                        End If

                    End If

                    total = NZ(element("total_price").InnerText, 0)


                    ' Only "CASH", in any letter case because of ToUpper, counts as cash. Any
                    ' other value, including an empty one, is labelled as online payment.
                    paymentMethod = NZ(element("payment").InnerText, "").ToString.ToUpper


                    If paymentMethod = "CASH" Then
                        paymentMethod = "Efectivo"

                    Else
                        paymentMethod = "Pago online"

                    End If

                    Dim fechaEntregaV As Date = Now

                    If (element("fulfillment_option").InnerText.ToString.Length > 0) Then
                        fechaEntrega = NZ(element("fulfillment_option").InnerText, Now)
                    End If

                    ' Both branches convert to local time, and for_later only decides the
                    ' ORDER_TYPE code: "1" for later orders, "2" otherwise. Status-only rows use
                    ' "3". ToLocalTime treats an Unspecified-kind DateTime as UTC.
                    If NZ(element("for_later").InnerText, True) Then
                        fechaEntrega = fechaEntrega.ToLocalTime
                        metodoLlegar = 1
                    Else
                        fechaEntrega = fechaEntrega.ToLocalTime
                        metodoLlegar = 2
                    End If

                    fechaEntregaV = fechaEntrega

                    ' Only the last name has its quotes replaced here. The whole name is cleaned
                    ' again a few lines below.
                    nombreCliente = NZ(element("client_first_name").InnerText, "") & " " & NZ(element("client_last_name").InnerText, "").Replace("'", "`")

                    ' The "+591" prefix is stripped, so a phone with that prefix is stored and
                    ' printed without it.
                    deliveryPhone = NZ(element("client_phone").InnerText, "").Replace("+591", "").Replace("'", "`")
                    Dim deliveryEmail As String
                    deliveryEmail = NZ(element("client_email").InnerText, "").Replace("'", "`")
                    Dim deliveryReferencia As String
                    deliveryReferencia = ""


                    ' The address text depends on the order type: a delivery uses client_address,
                    ' while a table reservation, dine-in or any other type gets a fixed
                    ' description. For example, a reservation with persons "4" gives "Reservación
                    ' de mesa - 4 personas" and its payment label is replaced with "Reservación".
                    If NZ(element("type").InnerText, "") = "delivery" Then
                        If element("client_address").ToString.Length > 0 Then
                            deliveryAddress = element("client_address").InnerText
                        End If
                        If deliveryAddress.Length > 0 Then
                            deliveryAddress = deliveryAddress.Replace("'", "`")
                        End If


                    Else
                        If NZ(element("type").InnerText, "") = "table_reservation" Then
                            deliveryAddress = "Reservación de mesa - " & NZ(element("persons").InnerText, "").ToString.Replace("'", "`") &
                                            " personas"
                            paymentMethod = "Reservación"
                        Else
                            If NZ(element("type").InnerText, "") = "dine_in" Then
                                deliveryAddress = "Comer en la mesa - " & NZ(element("table_number").InnerText,
                                                                                "").ToString.Replace("'", "`")
                            Else
                                deliveryAddress = "Recogera en local"
                            End If

                        End If

                    End If

                    nombreCliente = nombreCliente.Replace("'", "`")
                    ' Empty coordinates become 0. Otherwise the text is converted with the
                    ' dot-decimal culture set above.
                    latY = If(element("latitude").InnerText.ToString.Length > 0, element("latitude").InnerText, 0)
                    lonX = If(element("longitude").InnerText.ToString.Length > 0, element("longitude").InnerText, 0)
                    deliveryPinSkiped = NZ(element("pin_skipped").InnerText, True)
                    Dim deliveryInstructions As String
                    deliveryInstructions = NZ(element("instructions").InnerText, "")
                    If deliveryInstructions.ToString.Length > 0 Then
                        deliveryInstructions = deliveryInstructions.Replace("'", "`")
                    End If
                    Dim deliveryRuc As String
                    deliveryRuc = ""
                    Dim deliveryReason As String
                    deliveryReason = ""
                    Dim deliveryNumFactura As String
                    deliveryNumFactura = ""

                    Dim dtExiste As DataTable
                    ' Any existing row with the same ORDER_NO and platform, whatever its status,
                    ' ends processing of this order. An already stored order is therefore never
                    ' inserted or printed twice across polls.
                    dtExiste = BD.ConsultaVer("count(*)", "DeliveryApp", "ORDER_NO='" & idOrden & "' and Plataforma=" & plataformaTapeke)
                    If dtExiste.Rows(0)(0) > 0 Then
                        mensajeError = "Ese pedido ya esta ingresado."
                        GoTo noImportaMeterloDeNuevo
                    End If

                    Dim descuentos As Double

                    descuentos = 0

                    ' The descuento value appears on the ticket and is stored in DISCOUNTS. It is
                    ' also added back when computing the "Pedido" amount.
                    descuentos = Str(element("descuento").InnerText)
                    Dim propina As Double
                    propina = 0
                    propina = Str(element("vaucher").InnerText)

                    deliveryRuc = NZ(element("nit").InnerText, "").ToString.Trim.Replace("'", "`")
                    deliveryReason = NZ(element("razon_social").InnerText, "").ToString.Trim.Replace("'", "`")

                    ' A missing NIT is replaced by the default VariableGeneral._sinNit2, so the
                    ' NIT column and the ticket are never blank.
                    If deliveryRuc.Length = 0 Then
                        deliveryRuc = VariableGeneral._sinNit2
                    End If


                    ' mensajeResTape is the plain-text header printed on the ticket in printing
                    ' mode.
                    mensajeResTape = "Nombre:" & nombreCliente & vbCrLf &
                                    "Cel:" & deliveryPhone & vbCrLf

                    Dim dir_str As String
                    Dim dir_aux As String
                    dir_str = "Dir. "
                    dir_aux = deliveryAddress
                    ' Wraps the address into lines of at most 40 characters, with "Dir. " only
                    ' before the first one. A 95-character address gives lines of 40, 40 and 15
                    ' characters, and an empty address adds no line at all.
                    Do While dir_aux.Length > 0
                        If dir_aux.Length < 40 Then
                            mensajeResTape = mensajeResTape + dir_str & dir_aux & vbCrLf
                            dir_aux = dir_aux.Remove(0, dir_aux.Length)

                        Else
                            mensajeResTape = mensajeResTape + dir_str & dir_aux.Substring(0, 40) & vbCrLf
                            dir_aux = dir_aux.Remove(0, 40)

                        End If
                        dir_str = ""
                    Loop


                    ' Only for this configured style: when a delivery fee is present, the operator
                    ' may enter a new fee on the numeric keypad. A non-numeric entry leaves
                    ' everything unchanged.
                    If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.delivery_Calandrias_107 Then


                        If montoDelivery > 0 Then
                            Dim resConf As MsgBoxResult
                            resConf = MsgBox("Pedido para " & deliveryAddress & " por " & montoDelivery & If(montoDescuento > 0, " | Dscto: " & montoDescuento, "") & "bs, desea cambiar la tarifa?", MsgBoxStyle.YesNo, " Cambiar Monto Delivery? ")
                            If resConf = MsgBoxResult.Yes Then
                                Dim pedirMontoDelivery As New frmTecladoNumerico1
                                If pedirMontoDelivery.ShowDialog() = Windows.Forms.DialogResult.OK Then

                                    If IsNumeric(pedirMontoDelivery._Observaciones) Then
                                        Dim montoDeliveryAux As Double = pedirMontoDelivery._Observaciones

                                        montoDescuento = 0
                                        ' Swaps the old fee for the new one inside the total and
                                        ' drops the fee discount. With total 100, fee 10 and a new
                                        ' fee of 15, the total becomes 105.
                                        total = total - montoDelivery + montoDeliveryAux
                                        montoDelivery = montoDeliveryAux

                                    Else

                                    End If
                                End If
                            End If

                        End If


                    End If


                    ' Amounts are derived from total. With total 90, descuentos 10 and delivery
                    ' 15, the lines read Pedido 85, Descuento -10, Subtotal 75, Delivery 15 and
                    ' TOTAL 90. The Descuento line appears only when descuentos is above 0.
                    mensajeResTape = mensajeResTape &
                                    "Nit:" & deliveryRuc & vbCrLf &
                                    "Factura:" & deliveryReason & vbCrLf &
                                    "Entrega:" & ArmarFechaSTR(fechaEntrega) & vbCrLf &
                                    If(deliveryInstructions.Length > 0, "Obs:" & deliveryInstructions & vbCrLf, "") &
                                    "Pagar:" & paymentMethod & vbCrLf &
                                    "Pedido        : " & (total + descuentos - montoDelivery) & vbCrLf &
                                    If(descuentos > 0, "Descuento  : " & If(descuentos > 0, "-" & descuentos, "") & vbCrLf, "") &
                                    "Subtotal      : " & total - montoDelivery & vbCrLf &
                                    "Delivery      : " & montoDelivery & If(montoDescuento > 0, " | Dscto: " & montoDescuento, "") & vbCrLf &
                                    "TOTAL         : " & total

                    ' Long texts are cut before storing: an address over 500 characters keeps 499,
                    ' instructions over 246 become 246 characters plus "...", and the billing name
                    ' and client name over 100 keep 99. The ticket text was built before this, so
                    ' it still shows the full values.
                    If deliveryAddress.Length > 500 Then
                        deliveryAddress = deliveryAddress.Substring(0, 499)
                    End If


                    If deliveryInstructions.Length > 246 Then
                        deliveryInstructions = deliveryInstructions.Substring(0, 246) & "..."
                    End If

                    If deliveryReason.Length > 100 Then
                        deliveryReason = deliveryReason.Substring(0, 99)
                    End If
                    If nombreCliente.Length > 100 Then
                        nombreCliente = nombreCliente.Substring(0, 99)
                    End If


                    ' Only accepted orders get a full row, with ORDER_TOTAL set to total minus the
                    ' delivery fee, and only they go on to item rows, printing and import.
                    If NZ(element("status").InnerText, "") = "accepted" Then


                        ' The values must stay in the same order as the column list in
                        ' camposInsert, so adding a column means editing both strings at the same
                        ' position. DELIVERY_ADDRESS_2 receives deliveryNotes, which stays empty.
                        ' DELIVERY_NOTES receives the instructions, and PICKUP_TIME receives
                        ' fechaEntregaV, which equals fechaEntrega.
                        Dim sql = plataformaTapeke & ",'" & idOrden & "'," & ArmarFecha(fechaPedido) & "," & Str(total - montoDelivery) & ",'" & paymentMethod & "','" & metodoLlegar & "','" & nombreCliente & "','" & deliveryPhone & "','" & deliveryAddress & "','" & deliveryNotes & "','" & deliveryRuc & "','" & deliveryReason & "'," & ArmarFecha(fechaEntrega) & ",'" & deliveryInstructions & "'," & Str(descuentos) & "," & ArmarFecha(fechaEntregaV) & "," & Str(latY) & "," & Str(lonX) & "," & armarBolean(deliveryPinSkiped) & ",'" & deliveryEmail & "'," & Str(montoDelivery) & "," & Str(montoDescuento)
                        Dim camposInsert = "DeliveryApp(PLATAFORMA, ORDER_NO, PLACE_TIME, ORDER_TOTAL, CHECKOUT_METHOD, ORDER_TYPE, DELIVERY_NAME, DELIVERY_PHONE,DELIVERY_ADDRESS_1,DELIVERY_ADDRESS_2,NIT,BILL_NAME,DELIVERY_TIME,DELIVERY_NOTES,DISCOUNTS,PICKUP_TIME,LATY_NUM,LONX_NUM,pin_skipped,ORDER_EMAIL,DELIVERY_TOTAL,DELIVERY_DSCTO)"

                        ' IdPedido is handed to ConsultaInsertar3 and later serves as
                        ' DeliveryAppID for the detail rows and as the argument to
                        ' textoPedidoInfo. A zero result stops the order before any detail row is
                        ' written.
                        If BD.ConsultaInsertar3(sql, camposInsert, IdPedido, "") = 0 Then
                            mensajeError = "no guardo la orden!"
                            GoTo noImportaMeterloDeNuevo
                        End If

                    Else
                        Dim dscOrderStatus As String
                        dscOrderStatus = ""
                        ' rejected and timed_out become "Rechazado" and "Perdido". pending writes
                        ' nothing, so the duplicate check will not block the order on a later
                        ' call. Any other unknown status is stored with an empty CHECKOUT_METHOD.
                        Dim tiposCancel As Object = NZ(element("status").InnerText, "")
                        If tiposCancel = "rejected" Then
                            dscOrderStatus = "Rechazado"
                        ElseIf tiposCancel = "timed_out" Then
                            dscOrderStatus = "Perdido"
                        ElseIf tiposCancel = "pending" Then
                            GoTo noImportaMeterloDeNuevo
                        ElseIf tiposCancel = "canceled" Then
                            Dim objVisitasCancel As New ctlVisitas
                            Dim dtCancel As DataTable
                            ' Looks up the visit linked to this order through
                            ' DeliveryApp.VISITA_ID and reads whether it was taken at a table.
                            dtCancel = BD.ConsultaVer("Visita_ID,PLACE_TIME,EnMesa", "DeliveryApp left join Visitas on Visitas.id = DeliveryApp.VISITA_ID", "ORDER_NO='" & idOrden & "' and PLATAFORMA=" & plataformaTapeke)
                            If dtCancel.Rows.Count > 0 Then
                                If NZ(dtCancel.Rows(0)("EnMesa"), False) Then

                                    Dim reabrirMesa As Boolean
                                    reabrirMesa = False
                                    Dim horaPlace As DateTime = NZ(dtCancel.Rows(0)("PLACE_TIME"), Now)
                                    Dim horaFinalHorario As DateTime

                                    Dim objclsTurnos As New clsTurnos

                                    ' The table is only flagged for reopening when getultimaInfo
                                    ' succeeds and the order was placed before the end time it
                                    ' returns. In that case only a message is set and no account
                                    ' line is touched.
                                    If objclsTurnos.getultimaInfo(horaFinalHorario, 0, 0, 0) Then
                                        If horaPlace < horaFinalHorario Then
                                            reabrirMesa = True
                                        End If
                                    End If
                                    If reabrirMesa = True Then
                                        ' The assignment to the local mensajeError runs on the UI
                                        ' thread through Invoke. The label later writes it to
                                        ' txtPedido.
                                        Invoke(New MethodInvoker(Sub() mensajeError = "El pedido " & idOrden & " fue cancelado, reabra la mesa"))
                                    Else
                                        ' Loads the visit so its ID and ParaLlevar flag can be
                                        ' used below.
                                        objVisitasCancel.SetID(dtCancel.Rows(0)("Visita_ID"))
                                        objVisitasCancel.llenarclase(0, 0, "")


                                        Dim objctlFacturas As New ctlFacturas
                                        Dim tieneFactura As Boolean
                                        tieneFactura = False

                                        Dim hayfactura As Integer
                                        hayfactura = objctlFacturas.visitatieneFactura(objVisitasCancel.GetID, tieneFactura, 0)

                                        Dim cuentasCan As New ctlDetalleCuenta
                                        Dim dtdetallesAnular As DataTable
                                        ' Each returned detail row is undone in a fixed order:
                                        ' delete the line, record it as deleted, return any
                                        ' prepaid amount, remove its payments and finally call
                                        ' Borrando. SetID has to come first, because clsPagos
                                        ' reads cuentasCan.GetID.
                                        dtdetallesAnular = cuentasCan.ToReturnDetalleCuentaFromVisitaIDparaBorrar1(objVisitasCancel.GetID, "")
                                        If dtdetallesAnular.Rows.Count = 0 Then
                                        Else
                                            Dim pos As Integer
                                            For pos = 0 To dtdetallesAnular.Rows.Count - 1
                                                cuentasCan.SetID(dtdetallesAnular.Rows(pos)("ID"))

                                                cuentasCan.Eliminar1(dtdetallesAnular.Rows(pos)("Cantidad"), dtdetallesAnular.Rows(pos)("productoID"), "Pedido Cancelado", objVisitasCancel.GetParaLlevarID > 0)

                                                Dim objborrados As New ctlBorrados
                                                objborrados.SetBorradoID(0)
                                                objborrados.GuardarBorrados(Now, dtdetallesAnular.Rows(pos)("ID"), dtdetallesAnular.Rows(pos)("PrecioUnit"), dtdetallesAnular.Rows(pos)("Cantidad"), "Pedido Cancelado")

                                                Dim objAnticipoCancel As New ctlAnticipos
                                                objAnticipoCancel.DevolverAnticipoPagado(dtdetallesAnular.Rows(pos)("ID"))

                                                Dim objClspagos As New clsPagos
                                                objClspagos._DetalleCuentaID = cuentasCan.GetID
                                                objClspagos.EliminarXDetalleCuentaID1("Pedido Cancelado", _gMeseroID1)
                                                Borrando(dtdetallesAnular.Rows(pos)("Cantidad"), dtdetallesAnular.Rows(pos)("productoID"), "Pedido Cancelado")
                                            Next
                                            Dim DeliveryAppIDCancel As String
                                            DeliveryAppIDCancel = ""
                                            Dim objDeliveryAppCancel As New clsDeliveryApp

                                            DeliveryAppIDCancel = objDeliveryAppCancel.getOrderNroByVisitaId(objVisitasCancel.GetID, plataformaTapeke, 0)

                                            ' Only a result longer than one character marks the
                                            ' visit's DeliveryApp rows as not ready and as
                                            ' 'Cancelada'.
                                            If DeliveryAppIDCancel.Length > 1 Then

                                                BD.ConsultaModificar("DeliveryApp", "PedidoListo=0,CHECKOUT_METHOD='Cancelada'", "VISITA_ID=" & objVisitasCancel.GetID)
                                            End If


                                            ' The cancellation ticket is printed even when no
                                            ' order number was found.
                                            ImprimirTicketPedidoCancelado(DeliveryAppIDCancel, objVisitasCancel.GetID, plataformaTapeke)

                                        End If

                                        ' Frees the visit whether or not it had detail lines to
                                        ' undo.
                                        objVisitasCancel.Ocupar1(False)

                                    End If

                                Else
                                    Invoke(New MethodInvoker(Sub() mensajeError = "El pedido " & idOrden & " fue cancelado"))
                                End If
                            End If

                            ' Cancelled orders never reach the status-only insert below, so no new
                            ' DeliveryApp row is written for them here.
                            GoTo noImportaMeterloDeNuevo


                        End If

                        ' A status-only row has a zero total, zero discounts, NULL delivery and
                        ' pickup times, and ORDER_TYPE '3'. The status label goes into
                        ' CHECKOUT_METHOD.
                        Dim sql = plataformaTapeke & ",'" & idOrden & "'," & ArmarFecha(fechaPedido) & "," & Str(0) & ",'" & dscOrderStatus & "','" & 3 & "','" & nombreCliente & "','" & deliveryPhone & "','" & deliveryAddress & "','" & deliveryNotes & "','" & deliveryRuc & "','" & deliveryReason & "',NULL,'" & deliveryInstructions & "',0,NULL," & Str(latY) & "," & Str(lonX) & "," & armarBolean(deliveryPinSkiped) & ",'" & deliveryEmail & "'," & Str(0) & "," & Str(0)
                        Dim camposInsert = "DeliveryApp(PLATAFORMA, ORDER_NO, PLACE_TIME, ORDER_TOTAL, CHECKOUT_METHOD, ORDER_TYPE, DELIVERY_NAME, DELIVERY_PHONE,DELIVERY_ADDRESS_1,DELIVERY_ADDRESS_2,NIT,BILL_NAME,DELIVERY_TIME,DELIVERY_NOTES,DISCOUNTS,PICKUP_TIME,LATY_NUM,LONX_NUM,pin_skipped,ORDER_EMAIL,DELIVERY_TOTAL,DELIVERY_DSCTO)"


                        BD.ConsultaInsertar3(sql, camposInsert, IdPedido, "")
                        GoTo noImportaMeterloDeNuevo

                    End If

                    Dim DeliveryAppDetID As Integer
                    DeliveryAppDetID = 0
                    Dim nomProductoNit As String
                    nomProductoNit = ""

                    ' nomProductoNit holds the ID of the non-deleted product named 'Delivery'. It
                    ' becomes the ORDER_SKU of the delivery-fee line and stays empty for the
                    ' Charlitas style or when no such product exists.
                    If ConfigToptech.configuration.gStyleBoliches1 <> ConfigToptech.configuration.styleBolichesId.Charlitas_260 Then

                        Dim dt As DataTable
                        dt = BD.ConsultaVer("ID", "Productos", "Nombre like 'Delivery' and Borrado =" & armarBolean(0))
                        If dt.Rows.Count > 0 Then
                            If NZ(dt.Rows(0)(0).ToString, "").ToString.Length = 0 Then
                                nomProductoNit = ""
                            Else
                                nomProductoNit = dt.Rows(0)(0)

                            End If
                        Else
                            nomProductoNit = ""
                        End If


                    Else
                        nomProductoNit = ""
                    End If

                    ' GetElementsByTagName matches "items" elements nested anywhere under this
                    ' order.
                    Dim ItemsX As XmlNodeList = element.GetElementsByTagName("items")

                    For Each Itemx As Object In ItemsX
                        Dim itemNombre As String
                        itemNombre = NZ(Itemx("name").InnerText, "")
                        Dim objCantidad As Integer
                        objCantidad = NZ(Itemx("quantity").InnerText, 0)
                        Dim objSkuProducto As String
                        objSkuProducto = NZ(Itemx("sku").InnerText, "").ToString.Replace("'", "`")

                        ' Items whose name starts with TAPEKE take the code of the product looked
                        ' up by that name. If none exists, a message box warns the operator and
                        ' the item is still stored with an empty SKU.
                        If itemNombre.ToUpper.StartsWith("TAPEKE") = True Then
                            objSkuProducto = objctlProductos.DevolverCodigoPYXNombre("TAPEKE")
                            If objSkuProducto.Length = 0 Then
                                MsgBox("No hay producto TAPEKE, avise al administrador para configurarlo")
                            End If
                        End If

                        Dim objnotePerProducto As String
                        objnotePerProducto = NZ(Itemx("instructions").InnerText, 0).Replace("'", "`")
                        If objnotePerProducto.Length > 246 Then
                            objnotePerProducto = objnotePerProducto.Substring(0, 246) & "..."
                        End If


                        ' cart_discount_rate is a rate applied to the item's total price, while
                        ' item_discount is an amount. Both stay 0 when their text is empty.
                        Dim descuentoProdTotalPorc As Double
                        descuentoProdTotalPorc = 0
                        If Itemx("cart_discount_rate").InnerText.ToString.Length > 0 Then


                            descuentoProdTotalPorc = Itemx("cart_discount_rate").InnerText
                        End If


                        Dim dscProdPorc As Double
                        dscProdPorc = 0
                        If Itemx("item_discount").InnerText.ToString.Length > 0 Then

                            dscProdPorc = Itemx("item_discount").InnerText
                        End If
                        Dim total_item_combo_x As Double
                        ' The item's whole discount is computed as a sum. With total_item_price
                        ' 50, quantity 2, rate 0.1 and item_discount 4, total_item_combo_x is 9,
                        ' descProdSingle is 2.5 + 2 = 4.5 and the unit price is (50 - 9) / 2 =
                        ' 20.5.
                        total_item_combo_x = NZ(Itemx("total_item_price").InnerText, 0) * descuentoProdTotalPorc + dscProdPorc
                        Dim descProdSingle As Double
                        ' A zero quantity makes these divisions return Infinity or NaN instead of
                        ' throwing, because / is floating-point division.
                        descProdSingle = ((NZ(Itemx("total_item_price").InnerText, 0) * descuentoProdTotalPorc / objCantidad) + dscProdPorc / objCantidad)

                        ' The per-unit discount is capped at the item's total price, and the total
                        ' discount is then set to that price times the quantity.
                        If descProdSingle > NZ(Itemx("total_item_price").InnerText, 0) Then
                            descProdSingle = NZ(Itemx("total_item_price").InnerText, 0)
                            total_item_combo_x = NZ(Itemx("total_item_price").InnerText, 0) * objCantidad

                        End If

                        Dim prcUnitProducto As Double
                        prcUnitProducto = ((NZ(Itemx("total_item_price").InnerText, 0) - total_item_combo_x) / objCantidad)

                        Dim idParentProd As String
                        idParentProd = NZ(Itemx("parent_id").InnerText, "")

                        ' A child item takes its parent's quantity. This happens after the unit
                        ' price is computed, so the price uses the item's own quantity while the
                        ' stored QUANTITY is the parent's.
                        If idParentProd.Length > 0 Then

                            For Each Itemxx As Object In ItemsX
                                If Itemxx("id").InnerText = idParentProd Then

                                    objCantidad = NZ(Itemxx("quantity").InnerText, 0)
                                    Exit For
                                End If
                            Next

                        End If


                        Dim nombreProducto As String
                        nombreProducto = NZ(Itemx("name").InnerText, 0)
                        ' Drops everything from the first "(" on, so "Pizza (grande)" becomes
                        ' "Pizza". A name without "(" is kept whole.
                        nombreProducto = nombreProducto.Split("("c)(0).Trim.Replace("'", "`")
                        Dim glosaProducto As String
                        glosaProducto = nombreProducto
                        Dim tipoDetalleOrder As Object
                        tipoDetalleOrder = Itemx("type").InnerText

                        ' For the fee line the price comes from "price". If it differs from
                        ' montoDelivery, the fee amount wins and its discount is cleared.
                        If tipoDetalleOrder = "delivery_fee" Then
                            prcUnitProducto = ((NZ(Itemx("price").InnerText, 0) - total_item_combo_x) / objCantidad)

                            If prcUnitProducto <> montoDelivery Then
                                prcUnitProducto = montoDelivery
                                descProdSingle = 0
                            End If

                            If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Charlitas_260 Then


                            Else


                                Dim objctlTipoEnvio2 As New ctlTipoEnvios


                                ' The fee line is only stored when DevolverDeliveryExterno returns
                                ' 0 for its fixed argument. In that case a DELIVERY product is
                                ' created first if it is missing, and the line is written with
                                ' quantity 1.
                                If objctlTipoEnvio2.DevolverDeliveryExterno("RESTOMENU") <> 0 Then


                                Else


                                    Dim objctlProductos2 As New ctlProductos
                                    If objctlProductos2.ExisteProductoNombre("DELIVERY") = False Then
                                        objctlProductos2.crearProducto("DELIVERY")
                                    End If

                                    Dim sqlD = "'" & 1 & "','" & nomProductoNit & "' ,'Delivery',''," & Str(descProdSingle) & "," & Str(prcUnitProducto) & "," & IdPedido
                                    Dim camposInsertD = "DeliveryApp_Detalle(QUANTITY,ORDER_SKU, ORDER_NAME, ORDER_NOTE, ORDER_DISCOUNT,ORDER_PRICE,DeliveryAppID)"
                                    BD.ConsultaInsertar3(sqlD, camposInsertD, DeliveryAppDetID, "")

                                End If

                            End If


                        Else
                            ' Only "item" entries get a detail row. Any other type adds nothing
                            ' here, and its options attach to the last row inserted for this
                            ' order, or to 0 before any row.
                            If tipoDetalleOrder = "item" Then


                                Dim sqlD = Str(objCantidad) & ",'" & objSkuProducto & "','" & glosaProducto & "','" & objnotePerProducto & "'," & Str(descProdSingle) & "," & Str(prcUnitProducto) & "," & IdPedido
                                Dim camposInsertD = "DeliveryApp_Detalle(QUANTITY,ORDER_SKU, ORDER_NAME, ORDER_NOTE, ORDER_DISCOUNT,ORDER_PRICE,DeliveryAppID)"
                                BD.ConsultaInsertar3(sqlD, camposInsertD, DeliveryAppDetID, "")
                            End If

                        End If

                        Dim VaueOpt As XmlNodeList = Itemx.GetElementsByTagName("options")
                        Dim opt_total_item_price As Double
                        opt_total_item_price = 0
                        ' Each option is repeated as many times as its quantity. Every pass adds
                        ' its price to opt_total_item_price and writes a combo row with quantity
                        ' 1. An option with quantity 2 and price 5 gives two rows and adds 10.
                        For Each options As Object In VaueOpt

                            Dim cantiOpti As Integer
                            cantiOpti = NZ(options("quantity").InnerText, 0)
                            Dim ii As Integer


                            For ii = 0 To cantiOpti - 1


                                Dim objSkuOPtion As Object = NZ(options("sku").InnerText, 0).ToString.Replace("'", "`")
                                Dim objPriceOption As Double
                                objPriceOption = NZ(options("price").InnerText, 0)

                                opt_total_item_price = opt_total_item_price + objPriceOption
                                Dim nombreOpcion As String
                                nombreOpcion = NZ(options("name").InnerText, "")
                                nombreOpcion = nombreOpcion.Split("("c)(0).Trim.Replace("'", "`")
                                Dim glosaOpcion As String
                                glosaOpcion = nombreOpcion


                                Select Case options("type").InnerText


                                    Case "size"

                                        ' When TamanoEsProd is set, a size renames the detail row
                                        ' to "product size" instead of adding a combo row. Types
                                        ' other than size and option write nothing, but their
                                        ' price is still summed.
                                        If TamanoEsProd Then
                                            BD.ConsultaModificar("DeliveryApp_Detalle", "ORDER_NAME= '" & glosaProducto & " " & glosaOpcion & "'", "DeliveryDetalleID=" & DeliveryAppDetID)

                                        Else

                                            Dim sqlC = "'" & objSkuOPtion & "',1,'" & glosaOpcion & "'," & Str(objPriceOption) & "," & DeliveryAppDetID & ",0"
                                            Dim camposInsertC = "DeliveryApp_Detalle_Combo(ORDER_SKU, QUANTITY, ORDER_NAME, PRICE, DeliveryApp_DetalleID,MODIFICA_PRECIO)"
                                            BD.ConsultaInsertar3(sqlC, camposInsertC, 0, "")


                                        End If


                                    Case "option"
                                        Dim sqlC = "'" & objSkuOPtion & "',1,'" & glosaOpcion & "'," & Str(objPriceOption) & "," & DeliveryAppDetID & ",0"
                                        Dim camposInsertC = "DeliveryApp_Detalle_Combo(ORDER_SKU, QUANTITY,ORDER_NAME, PRICE, DeliveryApp_DetalleID,MODIFICA_PRECIO)"
                                        BD.ConsultaInsertar3(sqlC, camposInsertC, 0, "")


                                End Select

                            Next



                        Next

                        ' The summed option prices are added onto the stored unit price of the
                        ' detail row, for example ORDER_PRICE 20.5 plus 10 gives 30.5.
                        If opt_total_item_price > 0 Then
                            BD.ConsultaModificar("DeliveryApp_Detalle", "ORDER_PRICE=ORDER_PRICE+" & Str(opt_total_item_price), "DeliveryDetalleID=" & DeliveryAppDetID)

                        End If

                    Next


                Catch ex As Exception

                    ' Rows already inserted for this order stay in place. Printing and import are
                    ' skipped for it.
                    mensajeError = "algun problema leyendo el xml," & ex.Message.ToString
                    GoTo noImportaMeterloDeNuevo

                End Try

                Dim textoPedido As String

                textoPedido = ""

                Dim idCtaDelApp As Integer
                idCtaDelApp = 0
                Try

                    ' In printing mode the ticket goes to the account printer, then the invoice
                    ' printer, and to the general printer only when neither of the first two is
                    ' configured.
                    If _soloImprimir = True Then

                        Dim objctlImpresoras As New ctlImpresoras
                        Dim esImpresoraTermicaCuentaDeliveryApp As Boolean
                        esImpresoraTermicaCuentaDeliveryApp = False

                        Dim nameImpresoraCuentas As String
                        nameImpresoraCuentas = objctlImpresoras.devolverImpresoraCuentaFisico

                        If nameImpresoraCuentas <> "" Then
                            ' esImpresoraTermicaCuentaDeliveryApp is passed to PrinterClass, and
                            ' the ticket is only written when it is True afterwards. The same
                            ' variable is reused for the later printers without being reset.
                            Dim p As New PrinterClass(My.Application.Info.DirectoryPath, nameImpresoraCuentas, esImpresoraTermicaCuentaDeliveryApp, "WelravioRestomenu", False)

                            If esImpresoraTermicaCuentaDeliveryApp = True Then
                                p.Bold = True
                                p.NormalBiggerFont()
                                p.WriteLine("RESTOMENU")
                                p.AlignLeft()
                                p.NormalFont()
                                p.WriteLine(Now)
                                ' Layout: header, time, the text built in mensajeResTape, a line,
                                ' the order detail from textoPedidoInfo, the location QR and the
                                ' paper cut.
                                p.WriteLine(mensajeResTape)
                                p.Bold = False
                                p.DrawLine()

                                textoPedido = textoPedidoInfo(IdPedido)
                                txtPedido.Text = textoPedido
                                p.WriteLine(textoPedido)


                                QRubicacion(deliveryPinSkiped, latY, lonX, p)

                                p.CutPaper()
                                p.EndDoc()
                            End If
                        End If

                        Dim objnameImpresoraCuentasTermica As String
                        objnameImpresoraCuentasTermica = objctlImpresoras.DevolverImprimirFacturaFisico
                        If objnameImpresoraCuentasTermica <> "" Then
                            Dim p As New PrinterClass(My.Application.Info.DirectoryPath, objnameImpresoraCuentasTermica, esImpresoraTermicaCuentaDeliveryApp, "WelravioRestomenu", False)

                            If esImpresoraTermicaCuentaDeliveryApp = True Then
                                p.Bold = True
                                p.NormalBiggerFont()
                                p.WriteLine("RESTOMENU")
                                p.AlignLeft()
                                p.NormalFont()
                                p.WriteLine(Now)
                                p.WriteLine(mensajeResTape)
                                p.Bold = False
                                p.DrawLine()
                                textoPedido = textoPedidoInfo(IdPedido)
                                txtPedido.Text = textoPedido
                                p.WriteLine(textoPedido)


                                QRubicacion(deliveryPinSkiped, latY, lonX, p)

                                p.CutPaper()
                                p.EndDoc()
                            End If


                        End If
                        ' Uses And rather than AndAlso; both checks are plain string comparisons.
                        If nameImpresoraCuentas = "" And objnameImpresoraCuentasTermica = "" Then
                            nameImpresoraCuentas = objctlImpresoras.DevolverImpresora
                            If nameImpresoraCuentas <> "" Then
                                Dim p As New PrinterClass(My.Application.Info.DirectoryPath, nameImpresoraCuentas, esImpresoraTermicaCuentaDeliveryApp, "WelravioRestomenu", False)

                                If esImpresoraTermicaCuentaDeliveryApp = True Then
                                    p.Bold = True
                                    p.NormalBiggerFont()
                                    p.WriteLine("RESTOMENU")
                                    p.AlignLeft()
                                    p.NormalFont()
                                    p.WriteLine(Now)
                                    p.WriteLine(mensajeResTape)
                                    p.Bold = False
                                    p.DrawLine()

                                    textoPedido = textoPedidoInfo(IdPedido)
                                    txtPedido.Text = textoPedido
                                    p.WriteLine(textoPedido)


                                    QRubicacion(deliveryPinSkiped, latY, lonX, p)

                                    p.CutPaper()
                                    p.EndDoc()
                                End If


                            End If
                        End If

                    Else
                        ' When not printing, table reservations are not imported into an account
                        ' at all.
                        If NZ(element("type").InnerText, "") = "table_reservation" Then

                        Else

                            textoPedido = textoPedidoInfo(IdPedido)
                            txtPedido.Text = textoPedido


                            Dim objDetalleCuentasIntermediaria As New ctlDetalleCuentaIntermediaria
                            ' idCtaDelApp is handed to MeterEnLaCuentaDeliveryPlataforma, and a
                            ' value of 0 afterwards is what raises the warning. The method's
                            ' result is not used.
                            If objDetalleCuentasIntermediaria.MeterEnLaCuentaDeliveryPlataforma(idOrden, _gMeseroID1, mensajeError, idCtaDelApp, plataformaTapeke, "") Then
                            Else

                            End If
                            If idCtaDelApp = 0 Then
                                MsgBox("No se pudo meter al sistema el pedido de " & nombreCliente)
                            End If
                        End If


                    End If

                Catch ex As Exception


                    ' Appended, so a message set earlier by the import call is kept in front of
                    ' the exception text.
                    mensajeError = mensajeError & "algun problema metiendo la orden " & ex.Message.ToString

                End Try

' Every order ends here, whether it was stored, skipped, cancelled or failed. Any accumulated
' message is written to txtPedido on the UI thread.
noImportaMeterloDeNuevo:
                Try

                    If mensajeError.Length > 0 Then
                        Invoke(New MethodInvoker(Sub() txtPedido.Text = mensajeError))

                    End If

                Catch ex As Exception


                End Try
            Next

        Catch ex As Exception


            mensajeResTapeError = mensajeResTapeError & ex.Message
        End Try


        ' The grid is reloaded once per call rather than once per order.
        If hayPedidosNuevos Then


            cargarGrillaTapeke()


        End If

        If mensajeResTapeError.Length > 0 Then
            Invoke(New MethodInvoker(Sub() timerBorrarMensaje()))

        End If


        ' Restores the configured culture with comma decimals and dot grouping. This runs after
        ' the outer Catch too, so any run that got past the culture switch also switches back.
        Thread.CurrentThread.CurrentCulture = New CultureInfo(CulturaString)
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."

    End Function
End Class
