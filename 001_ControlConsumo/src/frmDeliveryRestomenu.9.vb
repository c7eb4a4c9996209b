' Polls the configured order sources on each timer tick and brings in delivery orders for the
' form's grid. For each store ID, LlamarApiRennelor fetches pending orders from the relay over
' HTTP. A caller-supplied lambda turns each order into a text order that MeterPedidoApi enters
' into a delivery account. The IDs of handled orders are then posted back to the relay. The
' remaining members read the day's orders, colour grid cells by status, print a map QR for the
' delivery point, and show errors on a label that clears itself.
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports ControlConsumoLib
Imports ControlConsumoLib.clsDeliveryRestomenu
Imports Newtonsoft.Json

Partial Public Class frmDeliveryRestomenu
    Inherits Form

    ' The order relay that receives the PedidosYa and Patio orders for this computer.
    Dim _ApiRennelor As String
    ''' <summary>
    ''' Sent as a Bearer token in the Authorization header of every relay request.
    ''' </summary>
    Dim _KeyApiRennelor As String
    ''' <summary>
    ''' Re-entry guard for ComenzarLlamadaPedidosYaApi. It is set before the pull and cleared after
    ''' it.
    ''' </summary>
    Dim procesandoApi As Boolean


    ''' <summary>
    ''' Runs the sources in a fixed order: ProcesarRestomenu, then an awaited ProcesarTapeke, then
    ''' each relay pull whose flag is on.
    ''' </summary>
    Public Async Sub tick1() Handles TimerRestomenu.Tick
        ProcesarRestomenu()
        Await ProcesarTapeke()
        If _PedidosYaAPI Then
            ComenzarLlamadaPedidosYaApi()
        End If

        If _PatioAPI Then
            ComenzarLlamadaPatioApi()
        End If
    End Sub

    ''' <summary>
    ''' Obtiene la primer palabra de una cadena
    ''' </summary>
    Public Function FirstWord(ByVal aString As String) As String
        ' Null and empty input both give "".
        If String.IsNullOrEmpty(aString) Then Return ""
        Dim rtn As String = ""
        For Each c As Char In aString
            ' And binds tighter than Or, so this keeps only ASCII letters. "Juan Pérez" gives
            ' "Juan", "José" gives "Jos", and "1abc" gives "".
            If Not (c >= "a"c And c <= "z"c Or c >= "A"c And c <= "Z"c) Then Exit For
            rtn &= c
        Next
        Return rtn
    End Function

    ''' <summary>
    ''' Prints a QR with the map link of the delivery address, unless the customer skipped the pin.
    ''' </summary>
    Public Sub QRubicacion(pin_skipped As Boolean, LATY_NUM As Double, LONX_NUM As Double, ByRef P As ControlConsumoLib.PrinterClass)
        ' A skipped pin means the coordinates are not meaningful, so nothing is printed.
        If pin_skipped Then Exit Sub
        Try
            Dim E As New ThoughtWorks.QRCode.Codec.QRCodeEncoder
            E.QRCodeEncodeMode = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ENCODE_MODE.BYTE
            E.QRCodeScale = 2
            E.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.H
            E.QRCodeVersion = 0
            ' Str always uses a period as the decimal separator and puts a leading space before
            ' non-negative numbers, hence Trim. For example, -17.5 and 65.25 give
            ' "?q=-17.5,65.25". Any encoding or printing error is swallowed so the rest of the
            ' ticket still prints.
            P.PrintQRfactura1(E.Encode("https://maps.google.com/?q=" + Str(LATY_NUM).Trim + "," + Str(LONX_NUM).Trim, System.Text.Encoding.UTF8))
        Catch ex As Exception
        End Try
    End Sub

    Public Function getDatatable() As DataTable
        ' Selects this platform's orders whose PLACE_TIME lies from the picker's value to one day
        ' later, newest first. The left joins keep orders that have no delivery person or QR
        ' charge.
        Return BD.ConsultaVer("DeliveryApp.DELIVERYID,  DELIVERY_NAME AS Cliente, DELIVERY_PHONE as Telefono, CHECKOUT_METHOD as PagandoCon, ORDER_NO as Nro, DELIVERY_TIME as FechaEntrega, ORDER_TOTAL as Total, DELIVERY_TOTAL as Delivery, NIT + ' - ' + BILL_NAME as Factura, DELIVERY_ADDRESS_1 as Direccion, laty_num, lonx_num, Meseros.Nombre as Repartidor1, QT_ID, QT_STATE, CobrosQR.Estado as QR_STATE", "(DeliveryApp left join Meseros on Meseros.MeseroID =DeliveryApp.REPARTIDOR_ID) left join CobrosQR on CobrosQR.DeliveryId=DeliveryApp.DeliveryId", "PLATAFORMA=" & plataformaRestomenu & " and PLACE_TIME between " & VariableGeneral.ArmarFecha(dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(dtpDesdeDate.Value.AddDays(1)), "PLACE_TIME desc")
    End Function

    ''' <summary>
    ''' Colours the Cliente cell by QT_STATE, but only when gQuestTag is set.
    ''' </summary>
    Public Sub refreshGridwithReloadingQuestTag()
        Try
            If VariableGeneral.gQuestTag.Length = 0 Then Exit Sub
            Dim dtt As DataTable = getDatatable()
            Dim colores() As Color = {Color.LightBlue, Color.Yellow, Color.Orange, Color.LightGreen, Color.Blue, Color.Green}
            ' Rows are matched by position, so this relies on the grid having been filled from
            ' getDatatable in the same order. Min stops at the shorter of the two row counts.
            For i = 0 To Math.Min(dtt.Rows.Count, dgvPedidos.Rows.Count) - 1
                Dim estado As Integer = VariableGeneral.NZ(dtt.Rows(i).Item("QT_STATE"), 0)
                ' State 3 picks colores(2), which is Orange. Null gives 0, and 0 or anything above
                ' 6 leaves the cell unchanged.
                If estado >= 1 And estado <= 6 Then dgvPedidos.Rows(i).Cells("Cliente").Style.BackColor = colores(estado - 1)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Sub refreshGridwithReloadingQR()
        Try
            ' Runs only when QR charging is enabled (gCobrosQR1 is non-zero).
            If VariableGeneral.gCobrosQR1 = 0 Then Exit Sub
            Dim dtt As DataTable = getDatatable()
            Dim colores() As Color = {Color.LightBlue, Color.LightGreen, Color.LightGray}
            For i = 0 To Math.Min(dtt.Rows.Count, dgvPedidos.Rows.Count) - 1
                Dim estado As Integer = VariableGeneral.NZ(dtt.Rows(i).Item("QR_STATE"), 0)
                If estado >= 1 And estado <= 3 Then
                    dgvPedidos.Rows(i).Cells("PagandoCon").Style.BackColor = colores(estado - 1)
                    ' The selection colour is set as well, so the state colour still shows while
                    ' the row is selected. For example, state 2 gives LightGreen.
                    dgvPedidos.Rows(i).Cells("PagandoCon").Style.SelectionBackColor = colores(estado - 1)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ' args: the text and the exception of a failed read.
    Sub Mensaje(args As Object())
        ' args(1) must be an Exception, or the cast throws.
        SetErrorLabel(args(0) & ": " & CType(args(1), Exception).Message)
    End Sub

    Sub MsgPlataforma(args As Object())
        SetErrorLabel(args(0))
    End Sub

    ' Clears the error shown on the label after a few seconds.
    Sub timerBorrarMensaje()
        ' A separate one-shot 10-second timer is created per call. The handler stops and disposes
        ' it, then restores the label's base text.
        Dim t As New Timer With {.Interval = 10000}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               t.Dispose()
                               lblErrors.Text = "Errores:"
                           End Sub
        t.Start()
    End Sub

    Public Sub DeleteOrdersRennelorAPI()
        Try
            ' Clears the relay's orders. Any failure, including a non-success status that makes
            ' GetResponse throw, is ignored.
            Dim request As HttpWebRequest = WebRequest.Create(_ApiRennelor + "/deleteOrders")
            request.Method = "DELETE"
            request.Headers.Add("Authorization", "Bearer " & _KeyApiRennelor)
            request.GetResponse().Close()
        Catch ex As Exception
        End Try
    End Sub

    Function getOrdersRennelorAPI(storeID As String) As WelravioRDS()
        Try
            ' Line breaks are stripped because the ID becomes the last segment of the URL.
            storeID = storeID.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")
            Dim request As HttpWebRequest = WebRequest.Create(_ApiRennelor + "/" + storeID)
            request.Headers.Add("Authorization: Bearer " & _KeyApiRennelor)
            request.Method = "GET"
            Using response As WebResponse = request.GetResponse()
                Using reader As New StreamReader(response.GetResponseStream)
                    ' The body must be a JSON array of orders.
                    Return JsonConvert.DeserializeObject(Of WelravioRDS())(reader.ReadToEnd)
                End Using
            End Using
        Catch ex As Exception
            Me.Invoke(Sub() SetErrorLabel("No se cargaron pedidos Api, " + ex.Message))
            ' Nothing is treated by LlamarApiRennelor the same as an empty list, so that store is
            ' skipped.
            Return Nothing
        End Try
    End Function

    ' Marks the given relay rows as taken (StatusID 5).
    Sub UpdateOrdersRennelorAPI(ids As String, storeID As String)
        Try
            ' The IDs are placed unquoted in the array. For example, "12,15," with store "abc"
            ' gives {"Identifiers":[12,15],"StatusID":5,"StoreID":"abc"}.
            Dim cuerpo As String = "{""Identifiers"":[" & ids.TrimEnd(","c) & "],""StatusID"":5,""StoreID"":""" & storeID.Replace(vbCr, "").Replace(vbLf, "") & """}"
            Using myClient As New WebClient()
                myClient.Headers("content-type") = "application/json"
                myClient.Headers("Authorization") = "Bearer " & _KeyApiRennelor
                ' The update is POSTed to the base relay URL, not to a store path.
                myClient.UploadData(_ApiRennelor, "post", System.Text.Encoding.UTF8.GetBytes(cuerpo))
            End Using
        Catch ex As Exception
            Me.Invoke(Sub() SetErrorLabel("No se cargaron pedidos Api, " + ex.Message))
        End Try
    End Sub

    ' Puts one processed order into its account; a failure is shown on the label.
    Sub MeterPedidoApi(pedido As String, plataforma As Integer, nombreIntegracion As String)
        ' An empty string means the processing step produced no order. In print-only mode, orders
        ' are never entered.
        If pedido.Length = 0 Or _soloImprimir Then Exit Sub
        Dim errorMete As String = ""
        Dim visitaIDMete As Integer
        If Not New ctlDetalleCuentaIntermediaria().MeterEnLaCuentaDeliveryPlataforma(pedido, _gMeseroID1, errorMete, visitaIDMete, plataforma, nombreIntegracion) Then
            ' Uses the error text the entry call returned, or a generic message naming the order
            ' when that text is empty.
            Me.Invoke(Sub() SetErrorLabel(If(errorMete.Length = 0, "No metió el pedido " + pedido + ", revisarlo y meterlo manualmente.", errorMete)))
        End If
    End Sub

    ' Reads each store's orders from the relay, enters them and marks them as taken.
    ' Returns whether any store had orders.
    Function LlamarApiRennelor(remoteIDs As String(), procesar As Func(Of WelravioRDS, Integer, String)) As Boolean
        Dim huboCambios As Boolean = False
        ' n is also passed to procesar, so callers can index their per-store arrays at the same
        ' position as remoteIDs.
        For n = 0 To remoteIDs.Length - 1
            If String.IsNullOrEmpty(remoteIDs(n)) Then Continue For
            Dim ordenes As WelravioRDS() = getOrdersRennelorAPI(remoteIDs(n))
            If ordenes Is Nothing OrElse ordenes.Length = 0 Then Continue For
            ' Set as soon as a store returns any order, even if every order then fails to process.
            huboCambios = True
            Dim ids As String = ""
            For Each orden In ordenes
                Try
                    ' An order whose processing throws adds no ID, so it is left out of the update
                    ' sent below.
                    ids &= procesar(orden, n) & ","
                Catch ex As Exception
                    Me.Invoke(Sub() SetErrorLabel("Error al procesar pedido " + orden.OrderNo + "." + ex.Message))
                End Try
            Next
            ' Trim removes the trailing comma. "7,9," becomes "7,9", and a list of only commas
            ' sends no update.
            If ids.Trim(","c).Length > 0 Then UpdateOrdersRennelorAPI(ids.Trim(","c), remoteIDs(n))
        Next
        Return huboCambios
    End Function

    Sub ComenzarLlamadaPedidosYaApi()
        If procesandoApi Then Exit Sub
        procesandoApi = True
        Try
            ' These arrays are index-aligned with the three remote IDs passed below.
            Dim peyaIds() As Integer = {peYaId1, peYaId2, peYaId3}
            Dim nombres() As String = {PedidosYaNombre1, PedidosYaNombre2, PedidosYaNombre3}
            If LlamarApiRennelor({PeYaRemoteID1, PeYaRemoteID2, PeYaRemoteID3},
                                 Function(orden, n)
                                     Dim errorPeya As String = ""
                                     Dim pedido = JsonConvert.DeserializeObject(Of clsPeyaAPi.clsPeyaNewAPIobject)(orden.JSON)
                                     ' The platform code passed here is the literal 1.
                                     MeterPedidoApi(ProcesarPedidosYaAPI(pedido, errorPeya, peyaIds(n)), 1, nombres(n))
                                     Return orden.ID
                                 End Function) Then
                ' The grid is reloaded only when some store returned orders.
                Me.Invoke(Sub() cargarGrillaPedidosYA())
            End If
        Catch ex As Exception
            SetErrorLabel(ex.Message)
        End Try
        ' Reached even after an exception because the Try catches it, so the guard never stays
        ' set.
        procesandoApi = False
    End Sub

    Sub ComenzarLlamadaPatioApi()
        Try
            ' Four stores, index-aligned with remotos. Unlike the other pull, this one has no
            ' re-entry flag.
            Dim nombres() As String = {Patio1nombre, Patio2nombre, Patio3nombre, Patio4nombre}
            Dim remotos() As String = {PatioRemoteID1, PatioRemoteID2, PatioRemoteID3, PatioRemoteID4}
            If LlamarApiRennelor(remotos,
                                 Function(orden, n)
                                     Dim errorPatio As String = ""
                                     Dim pedido = JsonConvert.DeserializeObject(Of clsPatioAPI.clsPatioNewAPIobject)(orden.JSON)
                                     ' The store's own remote ID is passed to ProcesarPatioAPI,
                                     ' and the order is entered under plataformaPatio.
                                     MeterPedidoApi(ProcesarPatioAPI(pedido, errorPatio, remotos(n)), plataformaPatio, nombres(n))
                                     Return orden.ID
                                 End Function) Then
                Me.Invoke(Sub() cargarGrillaPatio())
            End If
        Catch ex As Exception
            SetErrorLabel(ex.Message)
        End Try
    End Sub

End Class
