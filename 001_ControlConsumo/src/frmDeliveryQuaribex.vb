' Polls a remote orders API for up to three configured remote IDs, turns each returned order into
' local account entries or undoes a cancelled one, and then posts the handled IDs back with status
' 5. ComenzarLlamadaPedidosYaApi drives the cycle: getOrdersToptechAPI fetches a batch,
' comenzarProcesarAPIpeya works through it and returns a comma-terminated ID list, and
' UpdateOrdersToptechAPI sends that list, so the update must only follow processing.
' comenzarProcesarAPIPatio follows the same pattern for payloads whose status sits inside the
' order JSON. Every request picks the primary or secondary base URL from butServidorSecundario and
' sends the same bearer key, and all label updates go through Invoke.
Imports System.IO
Imports System.Net
Imports ControlConsumoLib
Imports Newtonsoft.Json
Imports ControlConsumo.frmDeliveryRestomenu

Partial Public Class frmDeliveryQuaribex
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Profile name for slot 1 (likewise 2 and 3); it is passed as the last argument of
    ''' MeterEnLaCuentaDeliveryPlataforma when an order's restaurant matches that slot's store.
    ''' </summary>
    Dim PedidosYaNombre1 As String
    Dim PedidosYaNombre2 As String
    Dim PedidosYaNombre3 As String

    ''' <summary>
    ''' Remote ID per slot; it becomes the last path segment of the GET URL and the StoreID of the
    ''' status update, and an empty value makes the poll skip that slot.
    ''' </summary>
    Dim PeYaRemoteID1 As String
    Dim PeYaRemoteID2 As String
    Dim PeYaRemoteID3 As String
    ''' <summary>
    ''' Store IDs compared, in slot order, with platformRestaurant.id of each inserted order to
    ''' choose the slot.
    ''' </summary>
    Dim StoreID1 As Long
    Dim StoreID2 As Long
    Dim StoreID3 As Long

    ''' <summary>
    ''' Per-slot ID handed to ProcesarPedidosYaAPI; only a value above zero lets an order be
    ''' processed and acknowledged.
    ''' </summary>
    Dim peYaId1 As Integer
    Dim peYaId2 As Integer
    Dim peYaId3 As Integer

    ''' <summary>
    ''' Waiter ID used when orders are inserted into an account and when payments on cancelled lines
    ''' are removed.
    ''' </summary>
    Public _gMeseroID1 As Integer

    ''' <summary>
    ''' Primary API base URL: the GET appends the remote ID, the DELETE appends /deleteOrders and
    ''' the status POST goes to the base itself.
    ''' </summary>
    Dim _ApiWelravio As String
    ''' <summary>
    ''' Used instead of the primary URL while butServidorSecundario is checked; the check is read on
    ''' every request, so toggling it takes effect on the next call.
    ''' </summary>
    Dim _ApiWelravioSecundario As String
    ''' <summary>
    ''' Bearer token sent in the Authorization header of every request.
    ''' </summary>
    Dim _KeyApiWelravio As String
    ''' <summary>
    ''' When True, processed orders are not inserted into an account, but their IDs are still
    ''' returned for acknowledgement.
    ''' </summary>
    Public _soloImprimir As Boolean
    ''' <summary>
    ''' Obtiene la primer palabra de una cadena
    ''' </summary>
    ''' <param name="aString">Cadena</param>
    ''' <returns>Primer palabra</returns>
    Public Function FirstWord(ByVal aString As String) As String
        ' On any exception the whole input comes back unchanged instead of the collected prefix.
        Try
            Dim rtn As String = ""
            ' Only unaccented ASCII letters count; digits, spaces, punctuation, accented letters
            ' and ñ all end the word.
            Dim abecedario() As Char = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ".ToCharArray()
            If Not String.IsNullOrEmpty(aString) Then
                ' Scans from the start and stops at the first non-letter, so "Ana Maria" gives
                ' "Ana", "José" gives "Jos", and " Ana" gives an empty string because the leading
                ' space stops it at once. Null or empty input also gives an empty string.
                For i = 0 To aString.Length - 1
                    If (abecedario.Contains(Convert.ToChar(aString.Substring(i, 1)))) Then
                        rtn &= aString.Substring(i, 1)
                    Else
                        Exit For
                    End If
                Next
            End If
            Return rtn
        Catch ex As Exception
            Return aString
        End Try


    End Function
    ''' <summary>
    ''' Nothing is printed when pin_skipped is True; otherwise the coordinates become a Google Maps
    ''' query whose QR image goes to PrintQRfactura1.
    ''' </summary>
    Public Sub QRubicacion(pin_skipped As Boolean, LATY_NUM As Double, LONX_NUM As Double, ByRef P As ControlConsumoLib.PrinterClass)

        If pin_skipped = False Then
            Dim HyperlinkUbiclink As String = ""

            ' Str always writes a period as decimal separator and puts a leading space before
            ' non-negative numbers, which Trim removes; for -34.9 and -56.16 the query ends in
            ' q=-34.9,-56.16.
            HyperlinkUbiclink = "https://maps.google.com/?q=" + Str(LATY_NUM).Trim + "," + Str(LONX_NUM).Trim

            Dim E As New ThoughtWorks.QRCode.Codec.QRCodeEncoder

            '----------------definiciones
            E.QRCodeEncodeMode = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ENCODE_MODE.BYTE
            E.QRCodeScale = (Integer.Parse(2))
            ' Highest error-correction level, so the code stays readable if part of the printed
            ' image is smudged.
            E.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.H
            E.QRCodeVersion = 0
            E.QRCodeBackgroundColor = System.Drawing.Color.FromArgb(System.Drawing.Color.White.ToArgb)
            E.QRCodeForegroundColor = System.Drawing.Color.FromArgb(System.Drawing.Color.Black.ToArgb)
            Dim imgqr As Image
            ' Any failure to encode or print is swallowed, so the ticket simply goes out without
            ' the code.
            Try
                Dim enquar As Boolean = True
                imgqr = E.Encode(HyperlinkUbiclink, System.Text.Encoding.UTF8)
                P.PrintQRfactura1(imgqr)

            Catch ex As Exception

            End Try

        End If

    End Sub

    Private Sub TimerProcesar_Tick(sender As Object, e As EventArgs) Handles TimerQuaribex.Tick
        tick1()
    End Sub

    ''' <summary>
    ''' Marks a batch of orders with status 5 for one store; whereStr is the comma-terminated ID
    ''' list returned by the processing functions.
    ''' </summary>
    Public Sub UpdateOrdersToptechAPI(whereStr As String, storeID As String)
        Try
            ' Line breaks are stripped because a raw CR or LF inside the quoted StoreID would make
            ' the JSON body invalid.
            storeID = storeID.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")

            ' Drops the trailing comma and wraps the list in brackets, so "12,15," becomes the
            ' JSON array [12,15]; the IDs go in unquoted, exactly as they were written into the
            ' list.
            If whereStr.EndsWith(",") Then
                whereStr = whereStr.Substring(0, whereStr.Length - 1)
            End If

            whereStr = "[" & whereStr & "]"

            ' The body is assembled by hand as an object with Identifiers, StatusID 5 and StoreID;
            ' the CR separators are plain JSON whitespace.
            Dim originalString As String = "{" & vbCr &
                """Identifiers"":" & whereStr & "," & vbCr &
                """StatusID"":" & 5 & "," & vbCr &
                """StoreID"":""" & storeID & """" & vbCr &
                "}"
            Dim myClient = New WebClient()
            myClient.Headers("content-type") = "application/json"
            myClient.Headers("Authorization") = "Bearer " & _KeyApiWelravio

            Dim byRequestData() As Byte
            Dim requestData = System.Text.Encoding.Default.GetBytes(JsonConvert.SerializeObject(originalString, Formatting.None))
            ' The bytes sent are the UTF-8 encoding of the hand-built text.
            requestData = System.Text.Encoding.UTF8.GetBytes(originalString)

            Dim LeerlaAPIde As String = ""
            ' Server choice, repeated in each request method: checked secondary means
            ' _ApiWelravioSecundario, otherwise _ApiWelravio.
            If butServidorSecundario.Checked = True Then
                LeerlaAPIde = _ApiWelravioSecundario
            Else
                LeerlaAPIde = _ApiWelravio
            End If



            ' The POST goes to the base URL itself; the response bytes are not inspected, so only
            ' an exception signals failure.
            byRequestData = myClient.UploadData(LeerlaAPIde, "post", requestData)
        Catch ex As Exception
            ' Invoke runs SetErrorLabel on the form's thread, which the label update needs
            ' whenever this method is reached from another thread.
            Me.Invoke(Sub() SetErrorLabel("No se cargaron pedidos Api, " + ex.Message))
        End Try
    End Sub


    Public Sub DeleteOrdersToptechAPI()

        ' Sends a DELETE to the selected base URL plus /deleteOrders and reads the body only to
        ' discard it; every failure, including an error status that GetResponse raises as a
        ' WebException, is swallowed without a message.
        Try
            Dim LeerlaAPIde As String = ""
            If butServidorSecundario.Checked = True Then
                LeerlaAPIde = _ApiWelravioSecundario
            Else
                LeerlaAPIde = _ApiWelravio
            End If

            Dim request As HttpWebRequest = WebRequest.Create(LeerlaAPIde + "/deleteOrders")
            request.Method = "DELETE"
            request.Headers.Add("Authorization", "Bearer " & _KeyApiWelravio)

            Dim response As HttpWebResponse = request.GetResponse()
            Dim responseString As String
            ' Get the stream containing content returned by the server.
            ' Open the stream using a StreamReader for easy access.
            Using reader As StreamReader = New StreamReader(response.GetResponseStream)
                responseString = reader.ReadToEnd()

            End Using
            response.Close()
        Catch ex As Exception

        End Try
    End Sub
    'Esta funcion usa lo que llaman Rapido Web Service o webApi que tiene un Controler y dentro de este hay un Action o metodo 
    'nesesita el nombre de del controlers a usar y el Nombre del metodo
    Public Function getOrdersToptechAPI(storeID As String) As WelravioRDS()

        ' Fetches the pending orders for one remote ID with GET base/remoteID and deserializes the
        ' body into a WelravioRDS array.
        Try
            Dim LeerlaAPIde As String = ""
            If butServidorSecundario.Checked = True Then
                LeerlaAPIde = _ApiWelravioSecundario
            Else
                LeerlaAPIde = _ApiWelravio
            End If

            storeID = storeID.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")

            Dim requestTT As HttpWebRequest = WebRequest.Create(LeerlaAPIde + "/" + storeID)
            ' This overload takes a single "Name: value" string, giving the same Authorization
            ' Bearer header the other requests add as name and value.
            requestTT.Headers.Add("Authorization: Bearer " & _KeyApiWelravio)
            requestTT.Method = "GET"
            Using response As WebResponse = requestTT.GetResponse()
                Using reader As StreamReader = New StreamReader(response.GetResponseStream)
                    ' The Using blocks close reader and response even as the result is returned.
                    Return JsonHelper.ToClass(Of WelravioRDS())(reader.ReadToEnd, Nothing)
                End Using
            End Using
        Catch ex As Exception
            Me.Invoke(Sub() SetErrorLabel("No se cargaron pedidos Api, " + ex.Message))
            ' Nothing, not an empty array, signals failure; ComenzarLlamadaPedidosYaApi then skips
            ' that slot for this cycle.
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Handles one fetched batch and returns the IDs to acknowledge, each followed by a comma, such
    ''' as "12,15,"; an empty string means nothing is acknowledged.
    ''' </summary>
    Function comenzarProcesarAPIpeya(Ordenes As WelravioRDS()) As String
        Dim Rtn As String = ""
        ' Platform number 1 is written with inserted orders and used as PLATAFORMA when cancelled
        ' orders are looked up, so both sides refer to the same rows.
        Dim PlataForma As Integer = 1
        ' An exception outside the inner Try blocks leaves this loop, so the list for the whole
        ' batch is lost and none of its orders is acknowledged in that cycle.
        For Each Resto As WelravioRDS In Ordenes
            Dim ResultPeyaTot As String = ""
            Dim ObjTempDelA As clsPeyaAPi.clsPeyaNewAPIobject = New clsPeyaAPi.clsPeyaNewAPIobject
            ' Only Insertada and Cancelada are handled; any other status adds nothing to the list.
            Select Case Resto.Status
                Case Constantes.DeliveryApp.Estados.Insertada
                    Try
                        ObjTempDelA = JsonConvert.DeserializeObject(Of clsPeyaAPi.clsPeyaNewAPIobject)(Resto.JSON)
                    Catch ex As Exception
                        ' A payload that fails to deserialize is reported and skipped without
                        ' acknowledgement.
                        ObjTempDelA = Nothing
                        Me.Invoke(Sub() SetErrorLabel("Error al procesar pedido " + Resto.Ordersistema + "." + ex.Message))
                    End Try

                    If Not ObjTempDelA Is Nothing Then
                        Dim OrderGma As String = ""
                        Dim PEYAID As Integer = 0
                        Dim platOrigen As String = ObjTempDelA.platformRestaurant.id
                        Dim storeIDpatio As String = ""

                        ' The restaurant id is tested against StoreID1, StoreID2 and StoreID3 in
                        ' that order, so if two slots share a store the first wins; no match
                        ' leaves PEYAID at 0.
                        Select Case platOrigen
                            Case StoreID1
                                PEYAID = peYaId1
                                storeIDpatio = PedidosYaNombre1
                            Case StoreID2
                                PEYAID = peYaId2
                                storeIDpatio = PedidosYaNombre2
                            Case StoreID3
                                PEYAID = peYaId3
                                storeIDpatio = PedidosYaNombre3
                            Case Else

                                Me.Invoke(Sub() SetErrorLabel("El ID de la plataFormaPeya: " + platOrigen + " no corresponde a ninguno de los Perfil de este computador"))

                        End Select
                        ' An order is processed and acknowledged only when a slot matched with a
                        ' positive ID.
                        If PEYAID > 0 Then
                            Dim ResultPeya2 As String = ProcesarPedidosYaAPI(ObjTempDelA, OrderGma, PEYAID)

                            ' An empty result with a non-empty OrderGma is reported as a customer
                            ' change on an existing order, and nothing new is inserted.
                            If ResultPeya2.Length = 0 And OrderGma.Length > 0 Then
                                ' siguen iguales
                                Me.Invoke(Sub() SetOkLabel("Modificado cliente ORDEN:" & Resto.Ordersistema))
                            End If

                            ' A non-empty result is what gets inserted; with _soloImprimir True
                            ' this step is skipped.
                            If ResultPeya2.Length > 0 And _soloImprimir = False Then

                                Dim ErrorMete As String = ""
                                Dim objTempDet As ctlDetalleCuentaIntermediaria = New ctlDetalleCuentaIntermediaria
                                Dim VisitaIDMete As Integer
                                ' PlataForma and the slot's profile name tag the inserted order;
                                ' ErrorMete is read afterwards to choose which message to show.
                                If objTempDet.MeterEnLaCuentaDeliveryPlataforma(ResultPeya2, Me._gMeseroID1, ErrorMete, VisitaIDMete, PlataForma, storeIDpatio) = True Then

                                Else
                                    ' Without error text the failure gets both a timed message
                                    ' naming the order and a label; with text only the label shows
                                    ' it.
                                    If ErrorMete.Length = 0 Then
                                        MessageTimeOut("No metió el pedido " + ResultPeya2 + ", verifique e ingreselo manualmente.", "API Pedidos Ya", 4)
                                        Me.Invoke(Sub() SetErrorLabel("No metió el pedido, revisarlo y meterlo manualmente."))
                                    Else
                                        Me.Invoke(Sub() SetErrorLabel(ErrorMete))
                                    End If
                                End If

                            End If
                            ' The ID is added whenever a slot matched, even if the insert failed,
                            ' so that failure is left to the manual follow-up the messages ask
                            ' for.
                            Rtn &= Resto.ID & ","
                        Else

                        End If

                    End If
                Case Constantes.DeliveryApp.Estados.Cancelada

                    ' A cancelled order is acknowledged before the undo work, but an exception
                    ' below still discards the whole list, as at the loop.
                    Rtn &= Resto.ID & ","

                    ' For gStyleBoliches1 values 268 and 389 the cancellation is only acknowledged
                    ' and nothing local is undone.
                    If ConfigToptech.configuration.gStyleBoliches1 = 268 Or ConfigToptech.configuration.gStyleBoliches1 = 389 Then

                    Else
                        Dim objVisita As ctlVisitas = New ctlVisitas
                        ' The filter matches this order number on platform 1, with single quotes
                        ' doubled so the value stays inside its SQL literal; when no row comes
                        ' back nothing is undone.
                        Dim DT As DataTable = BD.ConsultaVer("Visita_ID,PLACE_TIME,EnMesa", "DeliveryApp left join Visitas on Visitas.id = DeliveryApp.VISITA_ID", "ORDER_NO='" & Replace(Resto.OrderNo, "'", "''") & "' and PLATAFORMA=1")
                        If DT.Rows.Count > 0 Then
                            ' Only table visits are undone automatically; a missing EnMesa counts
                            ' as not at a table.
                            If NZ(DT.Rows(0)("EnMesa"), False) Then
                                ' Si la visita es en mesas
                                Dim bCalculoOK As Boolean = False
                                Dim dtPlace_Time As Date = NZ(DT.Rows(0)("PLACE_TIME"), Now)
                                Dim objT As New ControlConsumoLib.clsTurnos
                                Dim dthora As Date
                                Dim dtextra As Double = 0
                                Dim dtacumulada As Double = 0
                                Dim intTurno As Integer = 0
                                If objT.getultimaInfo(dthora, dtextra, dtacumulada, intTurno) = True Then

                                    ' An order placed before the last recorded shift time belongs
                                    ' to a closed shift and is left for managers; if getultimaInfo
                                    ' returns False the order is treated as current.
                                    If DateTime.Compare(dtPlace_Time, dthora) < 0 Then
                                        ' es del turno anterior.                                    
                                        bCalculoOK = True
                                    End If

                                End If

                                If bCalculoOK = True Then
                                    Me.Invoke(Sub() SetErrorLabel("El pedido es del turno anterior, por favor aclararlo a managers."))
                                Else

                                    objVisita.SetID(DT.Rows(0)("Visita_ID"))
                                    objVisita.llenarclase()
                                    Dim objFACTURA As New ctlFacturas
                                    Dim numfactura As Boolean = False

                                    Dim nrofac As Integer = objFACTURA.visitatieneFactura(objVisita.GetID, numfactura)
                                    Dim objDetalleC As New ctlDetalleCuenta

                                    Dim DETALLEc As DataTable = objDetalleC.ToReturnDetalleCuentaFromVisitaIDparaBorrar1(objVisita.GetID, "")
                                    If DETALLEc.Rows.Count = 0 Then
                                        ' no hay productos
                                    Else
                                        ' Each account line is undone in turn: removed, logged as
                                        ' deleted with its price and quantity, its paid advance
                                        ' returned, payments on it removed, then passed to
                                        ' Borrando.
                                        For i = 0 To DETALLEc.Rows.Count - 1
                                            ' objDetalleC is reused across rows; this SetID is
                                            ' what makes objpago below target the current line.
                                            objDetalleC.SetID(DETALLEc.Rows(i)("ID"))
                                            ' The last argument is True when the visit has a
                                            ' take-away ID.
                                            objDetalleC.Eliminar1(DETALLEc.Rows(i)("Cantidad"), DETALLEc.Rows(i)("productoID"), "Pedido Cancelado", objVisita.GetParaLlevarID > 0)

                                            Dim objBorrados As New ctlBorrados
                                            objBorrados.SetBorradoID(0)
                                            objBorrados.GuardarBorrados(Now, DETALLEc.Rows(i)("ID"), DETALLEc.Rows(i)("PrecioUnit"), DETALLEc.Rows(i)("Cantidad"), "Pedido Cancelado")

                                            ' Eliminando anticipos pagados.
                                            Dim objAntic As New ctlAnticipos
                                            objAntic.DevolverAnticipoPagado(DETALLEc.Rows(i)("ID"))

                                            ' Eliminar pagos de ctlPagos si tuviera, no deberia tener.
                                            Dim objpago As New clsPagos
                                            objpago._DetalleCuentaID = objDetalleC.GetID
                                            objpago.EliminarXDetalleCuentaID1("Pedido Cancelado", Me._gMeseroID1)

                                            Borrando(DETALLEc.Rows(i)("Cantidad"), DETALLEc.Rows(i)("productoID"), "Pedido Cancelado")
                                        Next

                                        Dim OrderNo As String = ""

                                        '--------------------------busca numero de pedido------------------------------------   
                                        Dim dpp As New clsDeliveryApp
                                        ' The DeliveryApp row is marked cancelled only when the
                                        ' order number has more than one character, yet the
                                        ' cancellation ticket prints even when it is empty; a
                                        ' visit with no account lines skips all of this, ticket
                                        ' included.
                                        OrderNo = dpp.getOrderNroByVisitaId(objVisita.GetID, PlataForma)

                                        If OrderNo.Length > 1 Then
                                            BD.ConsultaModificar("DeliveryApp", "PedidoListo=0,CHECKOUT_METHOD='Cancelada'", "VISITA_ID=" & objVisita.GetID)
                                        End If
                                        ImprimirTicketPedidoCancelado(OrderNo, objVisita.GetID, PlataForma)

                                    End If
                                    ' The visit is released whether or not it had account lines.
                                    objVisita.Ocupar1(False)

                                End If

                            Else
                                ' Es en barra. le imprime aviso para q lo saque
                                Me.Invoke(Sub() SetErrorLabel("El pedido ya está en barra, revisar y avisar a los managers."))
                            End If
                        End If
                    End If

            End Select

        Next
        Return Rtn

    End Function
    ''' <summary>
    ''' Same flow as comenzarProcesarAPIpeya for another platform: the status comes from
    ''' order.status inside the payload, a non-empty patioID replaces the slot match, and
    ''' plataformaPatio and nombreIntegracion tag the insert.
    ''' </summary>
    Function comenzarProcesarAPIPatio(Ordenes As WelravioRDS(), nombreIntegracion As String, patioID As String) As String
        Dim rtn As String = ""
        For Each Resto As WelravioRDS In Ordenes
            Dim ResultPeyaTot As String = ""
            Dim ObjTempDelA As clsPatioAPI.clsPatioNewAPIobject = New clsPatioAPI.clsPatioNewAPIobject
            Try
                ObjTempDelA = JsonConvert.DeserializeObject(Of clsPatioAPI.clsPatioNewAPIobject)(Resto.JSON)
            Catch ex As Exception
                ObjTempDelA = Nothing
                Me.Invoke(Sub() SetErrorLabel("Error al procesar pedido " + Resto.Ordersistema + "." + ex.Message))
            End Try

            If Not ObjTempDelA Is Nothing Then
                Dim estado As String = ObjTempDelA.order.status 'pending,acepted,canceled,
                ' The strings must match exactly, including "acepted"; any other status adds
                ' nothing to the list.
                Select Case estado
                    Case "pending", "acepted"
                        Dim OrderGma As String = ""


                        ' An empty patioID leaves every non-cancelled order unprocessed and
                        ' unacknowledged.
                        If patioID.Length > 0 Then
                            Dim ResultPeya2 As String = ProcesarPatioAPI(ObjTempDelA, OrderGma, patioID)

                            If ResultPeya2.Length = 0 And OrderGma.Length > 0 Then
                                'sin cambios
                                Me.Invoke(Sub() SetOkLabel("Modificado cliente ORDEN: " & Resto.Ordersistema))
                            End If

                            ' With _soloImprimir True the insert is skipped but the ID is still
                            ' acknowledged below.
                            If ResultPeya2.Length > 0 And _soloImprimir = False Then

                                Dim ErrorMete As String = ""
                                Dim objTempDet As ctlDetalleCuentaIntermediaria = New ctlDetalleCuentaIntermediaria
                                Dim VisitaIDMete As Integer
                                If objTempDet.MeterEnLaCuentaDeliveryPlataforma(ResultPeya2, Me._gMeseroID1, ErrorMete, VisitaIDMete, plataformaPatio, nombreIntegracion) = True Then

                                Else
                                    If ErrorMete.Length = 0 Then
                                        MessageTimeOut("No metió el pedido " + ResultPeya2 + ", verifique e ingreselo manualmente.", "API Patio", 4)
                                        Me.Invoke(Sub() SetErrorLabel("No metió el pedido, revisarlo y meterlo manualmente."))
                                    Else
                                        Me.Invoke(Sub() SetErrorLabel(ErrorMete))
                                    End If
                                End If
                            End If
                            ' Acknowledged whenever patioID is set, whether or not the insert
                            ' succeeded.
                            rtn &= Resto.ID & ","
                        Else

                        End If


                    Case "canceled"

                        ' Cancelled orders are acknowledged up front, as on the other platform.
                        rtn &= Resto.ID & ","

                        If ConfigToptech.configuration.gStyleBoliches1 = 268 Or ConfigToptech.configuration.gStyleBoliches1 = 389 Then

                        Else
                            Dim objVisita As ctlVisitas = New ctlVisitas
                            ' Same lookup as for platform 1 but filtered by plataformaPatio; the
                            ' order number comes from the record's OrderNo, not from the payload.
                            Dim DT As DataTable = BD.ConsultaVer("Visita_ID,PLACE_TIME,EnMesa", "DeliveryApp left join Visitas on Visitas.id = DeliveryApp.VISITA_ID", "ORDER_NO='" & Replace(Resto.OrderNo, "'", "''") & "' and PLATAFORMA=" & plataformaPatio)
                            If DT.Rows.Count > 0 Then
                                If NZ(DT.Rows(0)("EnMesa"), False) Then
                                    ' Si la visita es en mesas
                                    Dim bCalculoOK As Boolean = False
                                    Dim dtPlace_Time As Date = NZ(DT.Rows(0)("PLACE_TIME"), Now)
                                    Dim objT As New ControlConsumoLib.clsTurnos
                                    Dim dthora As Date
                                    Dim dtextra As Double = 0
                                    Dim dtacumulada As Double = 0
                                    Dim intTurno As Integer = 0
                                    If objT.getultimaInfo(dthora, dtextra, dtacumulada, intTurno) = True Then

                                        If DateTime.Compare(dtPlace_Time, dthora) < 0 Then
                                            ' es del turno anterior.                                    
                                            bCalculoOK = True
                                        End If

                                    End If

                                    If bCalculoOK = True Then
                                        Me.Invoke(Sub() SetErrorLabel("El pedido es del turno anterior, por favor aclararlo a managers."))
                                    Else

                                        objVisita.SetID(DT.Rows(0)("Visita_ID"))
                                        objVisita.llenarclase()
                                        Dim objFACTURA As New ctlFacturas
                                        Dim numfactura As Boolean = False

                                        Dim nrofac As Integer = objFACTURA.visitatieneFactura(objVisita.GetID, numfactura)
                                        Dim objDetalleC As New ctlDetalleCuenta

                                        Dim DETALLEc As DataTable = objDetalleC.ToReturnDetalleCuentaFromVisitaIDparaBorrar1(objVisita.GetID, "")
                                        If DETALLEc.Rows.Count = 0 Then
                                            ' no hay productos
                                        Else
                                            For i = 0 To DETALLEc.Rows.Count - 1
                                                objDetalleC.SetID(DETALLEc.Rows(i)("ID"))
                                                objDetalleC.Eliminar1(DETALLEc.Rows(i)("Cantidad"), DETALLEc.Rows(i)("productoID"), "Pedido Cancelado", objVisita.GetParaLlevarID > 0)

                                                Dim objBorrados As New ctlBorrados
                                                objBorrados.SetBorradoID(0)
                                                objBorrados.GuardarBorrados(Now, DETALLEc.Rows(i)("ID"), DETALLEc.Rows(i)("PrecioUnit"), DETALLEc.Rows(i)("Cantidad"), "Pedido Cancelado")

                                                ' Eliminando anticipos pagados.
                                                Dim objAntic As New ctlAnticipos
                                                objAntic.DevolverAnticipoPagado(DETALLEc.Rows(i)("ID"))

                                                ' Eliminar pagos de ctlPagos si tuviera, no deberia tener.
                                                Dim objpago As New clsPagos
                                                objpago._DetalleCuentaID = objDetalleC.GetID
                                                objpago.EliminarXDetalleCuentaID1("Pedido Cancelado", Me._gMeseroID1)

                                                Borrando(DETALLEc.Rows(i)("Cantidad"), DETALLEc.Rows(i)("productoID"), "Pedido Cancelado")
                                            Next

                                            Dim OrderNo As String = ""

                                            ' Uses plataformaPatio, so the order number and the
                                            ' ticket match the platform of the lookup above.
                                            OrderNo = New clsDeliveryApp().getOrderNroByVisitaId(objVisita.GetID, plataformaPatio)

                                            If OrderNo.Length > 1 Then
                                                BD.ConsultaModificar("DeliveryApp", "PedidoListo=0,CHECKOUT_METHOD='Cancelada'", "VISITA_ID=" & objVisita.GetID)
                                            End If
                                            ImprimirTicketPedidoCancelado(OrderNo, objVisita.GetID, plataformaPatio)

                                        End If
                                        objVisita.Ocupar1(False)

                                    End If

                                Else
                                    ' Es en barra. le imprime aviso para q lo saque
                                    Me.Invoke(Sub() SetErrorLabel("El pedido ya está en barra, revisar y avisar a los managers."))
                                End If
                            End If
                        End If

                End Select

            End If

        Next
        Return rtn

    End Function
    ''' <summary>
    ''' Set while a poll is running; a call arriving meanwhile returns at once instead of fetching
    ''' the same orders twice.
    ''' </summary>
    Dim procesadoPeYaAPI As Boolean
    Sub ComenzarLlamadaPedidosYaApi()
        Try
            ' No polling while the hour is 1 through 6, that is 01:00 to 06:59, and it resumes at
            ' 07:00; this check comes before the flag is set, so it never leaves the flag raised.
            If Now.Hour >= 1 And Now.Hour <= 6 Then
                Exit Sub
            End If
            'para evitar que simultaneamente se duplique la consulta
            If procesadoPeYaAPI = True Then
                Exit Sub
            Else
                procesadoPeYaAPI = True
            End If

            Dim huboCambios As Boolean = False
            ' Each slot runs the same fetch, process, acknowledge sequence, sending the update
            ' only when processing returned at least one ID; an exception in one slot jumps to the
            ' outer handler, so later slots are not polled in that cycle.
            If PeYaRemoteID1.Length > 0 Then
                Dim Ordenes As WelravioRDS() = getOrdersToptechAPI(PeYaRemoteID1)
                ' Nothing means the fetch failed and was already reported on the label.
                If Ordenes Is Nothing Then
                Else
                    If Ordenes.Length > 0 Then
                        ' Any non-empty batch counts as a change, even if none of its orders ended
                        ' up acknowledged.
                        huboCambios = True
                        Dim reestring As String = comenzarProcesarAPIpeya(Ordenes)
                        If reestring.Length > 0 Then
                            UpdateOrdersToptechAPI(reestring, PeYaRemoteID1)
                        End If
                    End If

                End If

            End If
            If PeYaRemoteID2.Length > 0 Then
                Dim Ordenes As WelravioRDS() = getOrdersToptechAPI(PeYaRemoteID2)
                If Ordenes Is Nothing Then
                Else
                    If Ordenes.Length > 0 Then
                        huboCambios = True
                        Dim reestring As String = comenzarProcesarAPIpeya(Ordenes)
                        If reestring.Length > 0 Then
                            UpdateOrdersToptechAPI(reestring, PeYaRemoteID2)
                        End If
                    End If

                End If

            End If

            If PeYaRemoteID3.Length > 0 Then
                Dim Ordenes As WelravioRDS() = getOrdersToptechAPI(PeYaRemoteID3)
                If Ordenes Is Nothing Then
                Else
                    If Ordenes.Length > 0 Then
                        huboCambios = True
                        Dim reestring As String = comenzarProcesarAPIpeya(Ordenes)
                        If reestring.Length > 0 Then
                            UpdateOrdersToptechAPI(reestring, PeYaRemoteID3)
                        End If
                    End If

                End If

            End If

            Try
                ' The grid reload runs on the form's thread, and its own failures are shown
                ' without ending the cycle.
                If huboCambios Then
                    Me.Invoke(Sub() cargarGrillaPedidosYA())
                End If
            Catch ex As Exception
                MessageTimeOut(ex.Message, "Excepcion", 10)
            End Try
        Catch ex As Exception
            MessageTimeOut(ex.Message, "Excepcion.", 10)
        End Try
        ' Reset after both handlers, so an exception in any slot still lets the next poll run.
        procesadoPeYaAPI = False
    End Sub

    ''' <summary>
    ''' Platform number for the second integration; being ReadOnly it can only be set in a
    ''' declaration or constructor. It keys the insert, the DeliveryApp lookup, the order-number
    ''' lookup and the cancellation ticket.
    ''' </summary>
    Private ReadOnly plataformaPatio As Integer

End Class
