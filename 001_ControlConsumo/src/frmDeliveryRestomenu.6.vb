' Loads delivery orders from an external platform's API object into the DeliveryApp tables, and
' shows those orders in per-platform grids with a text summary of the clicked order.
' ProcesarPatioAPI writes the header row first and reuses its new id as DeliveryAppID for each
' detail row. Each detail's new id in turn links that detail's toppings in
' DeliveryApp_Detalle_Combo. The grid loaders read the rows back by PLATAFORMA and a one-day
' PLACE_TIME window starting at dtpDesdeDate. The CellClick handlers rebuild the detail and
' topping lines of the selected DeliveryAppID.
Imports System.Globalization
Imports System.Threading
Imports ControlConsumo.clsPatioAPI
Imports System.Data.SqlClient
Imports ControlConsumoLib


Partial Public Class frmDeliveryRestomenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, cargarGrillaPedidosYA returns after binding the grid and skips the pickup row
    ''' coloring.
    ''' </summary>
    Dim _PedidosYaAPI As Boolean
    ''' <summary>
    ''' PLATAFORMA value used to filter the PedidosYa grid.
    ''' </summary>
    ReadOnly PlataformaPedidosYa As Integer
    ''' <summary>
    ''' PLATAFORMA filters for the Tapeke and Patio grids; plataformaPatio is also the PLATAFORMA
    ''' written into each order that ProcesarPatioAPI inserts.
    ''' </summary>
    ReadOnly plataformaTapeke, plataformaPatio As Integer
    ''' <summary>
    ''' While True, the next successful grid load hides its helper columns and then clears the flag,
    ''' so the hiding runs once per flag setting.
    ''' </summary>
    Dim loadingPeYa, loadingTapeke As Boolean

    ''' <summary>
    ''' Returns the stored order number on success. On a duplicate order or any exception it sets
    ''' error2 and returns 0, which the String return type turns into "0".
    ''' </summary>
    Public Function ProcesarPatioAPI(ByVal order1 As clsPatioNewAPIobject, ByRef error2 As String, ByVal patioId As String) As String
        Try
            ' The culture change stays on the calling thread after return; it makes implicit
            ' number-to-text conversions, such as the topping quantity below, use '.' as decimal
            ' separator.
            Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")

            Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
            Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ","
            Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
            Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ","

            Dim numOrder As String
            Dim est As String
            numOrder = order1.order.id.ToString
            ' Caps the order number: an id of 60 characters is cut to its first 49.
            If numOrder.Length > 50 Then
                numOrder = numOrder.Substring(0, 49)
            End If

            ' FindSystemTimeZoneById throws if this Windows zone id is not installed, which lands
            ' in the outer Catch and returns "0".
            Dim fus As TimeZoneInfo = TimeZoneInfo.FindSystemTimeZoneById("SA Western Standard Time")

            Dim fhPlata As Date = TimeZoneInfo.ConvertTimeFromUtc(order1.order.createdAt, fus)
            ' An order created within the last half hour, or stamped in the future (negative
            ' difference), is recorded with the local clock; one created 20 minutes ago (0.33 h)
            ' gets Now, one from 2 hours ago keeps its converted time.
            If Now.Subtract(fhPlata).TotalHours <= 0.5 Then
                fhPlata = Now
            End If

            Dim fEntrega As Date = TimeZoneInfo.ConvertTimeFromUtc(order1.order.estimateDeliveryTime, fus)

            Dim gTotal As Double = order1.order.total
            Dim tipoPago As String
            ' Payment modes 1 and 3 map to cash; every other id is recorded as online payment.
            tipoPago = If(order1.order.paymentModeId = 1 Or order1.order.paymentModeId = 3, "Efectivo", "Pago online")

            Dim tipoEntrega As String
            ' ORDER_TYPE is "2" for pickup and "0" otherwise; a TOTEM order later overrides it
            ' with "3".
            tipoEntrega = If(order1.order.isPickup = 1, "2", "0")

            Dim cliente As String = order1.order.name_user
            Dim telefono As String = ""
            Try
                If String.IsNullOrEmpty(order1.order.phone_user) Then
                    telefono = ""
                Else
                    ' Strips the country prefix and symbols, then TrimStart removes any leading
                    ' run of the characters 5, 9 and 1: "+591 71234567" becomes "71234567", but
                    ' "91234" would become "234". Apostrophes are doubled for the SQL literal, and
                    ' any failure leaves the phone empty.
                    telefono = order1.order.phone_user.Replace("+591", "").Replace("+", "").Replace("*", "").Replace(" ", "").TrimStart("5"c, "9"c, "1"c).Replace("'", "''")
                End If
            Catch ex As Exception
                telefono = ""
            End Try

            ' Apostrophes become backticks so the text fits inside the quoted SQL value; a Nothing
            ' address throws here and ends in the outer Catch.
            Dim direccion As String = order1.order.to_address.Replace("'", "`")
            Dim direccion2 As String = ""
            Dim delivery_notas As String = ""
            If direccion.Length > 500 Then
                direccion = direccion.Substring(0, 499)
            End If

            Dim latitud As Double = order1.order.to_latitude
            Dim longitud As Double = order1.order.to_longitude

            Dim dctoPomelo As Double = order1.order.discount
            Dim nit As String = ""
            ' NIT, business name and email keep their text but double apostrophes; a Nothing value
            ' concatenates as empty text in the VALUES list.
            If order1.order.nit IsNot Nothing Then nit = order1.order.nit.Replace("'", "''")

            Dim businessName As String = order1.order.businessName
            If order1.order.businessName IsNot Nothing Then
                businessName = order1.order.businessName.Replace("'", "''")
            End If

            Dim email As String = ""
            If order1.order.email_user IsNot Nothing Then
                email = order1.order.email_user.Replace("'", "''")
            End If

            Dim comentario As String = ""
            If order1.order.comment IsNot Nothing Then
                comentario = order1.order.comment.Replace("'", "`")
            End If
            ' Comments longer than 250 characters are cut to 249.
            If comentario.Length > 250 Then
                comentario = comentario.Substring(0, 249)
            End If

            ' Counts existing rows with the same ORDER_NO and Plataforma=8; any match stops
            ' processing before anything is inserted.
            Dim dt1 As DataTable = ConsultaVer("count(*)", "DeliveryApp", "ORDER_NO='" & numOrder.Replace("'", "''") & "' and Plataforma=8")
            Dim VisitaID As Integer = 0
            If dt1.Rows(0).Item(0) > 0 Then
                error2 = "Orden duplicada"
                Return 0
            End If
            ' A Nothing customer name throws on Length and ends in the outer Catch.
            If cliente.Length > 0 Then
                cliente = cliente.Replace("'", "`")
            End If
            If direccion.Length > 500 Then
                direccion = direccion.Substring(0, 499)
            End If
            If cliente.Length > 100 Then
                cliente = cliente.Substring(0, 99)
            End If
            ' Both dates are kept only inside the window from two days ago to seven days ahead; a
            ' delivery time 10 days away is replaced by Now.
            If fhPlata < Now.AddDays(-2) Then
                fhPlata = Now
            End If
            If fhPlata > Now.AddDays(7) Then
                fhPlata = Now
            End If
            If fEntrega < Now.AddDays(-2) Then
                fEntrega = Now
            End If
            If fEntrega > Now.AddDays(7) Then
                fEntrega = Now
            End If


            ' Pickup orders store a fixed address text; cargarGrillaPedidosYA matches this exact
            ' text to color rows pink.
            If order1.order.isPickup = 1 Then
                direccion = "Recogera en local"
                direccion2 = ""
            End If
            ' Without a provider the earlier type and address stand. For TOTEM orders the comment
            ' text chooses between dine-in and takeaway, and the coordinates are zeroed since
            ' there is no delivery location.
            If order1.order.orderProvider Is Nothing Then

            Else
                If order1.order.orderProvider = "TOTEM" Then
                    tipoEntrega = 3
                    'Si el pedido se hizo en el KIOSCO se decidio que el tipo de pedio venga en la nota, 
                    'porque solo un cliente tiene su venta en consumo y llevar y aveces voviviiera a llevar el cliente
                    'para no hcaer campos extras carge el tipoPedido en la nota del pedido asique se tomaran del ahi
                    If Trim(order1.order.comment).Equals("PEDIDO PARA CONSUMIR EN EL LUGAR", StringComparison.OrdinalIgnoreCase) Then
                        direccion = "Comerá en mesa"
                        latitud = 0
                        longitud = 0

                    Else
                        direccion = "Para llevar"
                        latitud = 0
                        longitud = 0

                    End If

                End If
            End If


            Dim hs As String
            ' Values are in the same order as the columns listed in campos; PICKUP_TIME is always
            ' NULL. Str always writes '.' decimals and a leading space for non-negative numbers,
            ' e.g. Str(12.5) gives " 12.5".
            hs = plataformaPatio & ",'" & numOrder.Replace("'", "''") & "'," & ArmarFecha(fhPlata) &
                    "," & Str(gTotal) & ",'" & tipoPago & "','" & tipoEntrega & "','" & cliente & "','" & telefono & "','" & direccion & "','" & direccion2 & "','" & nit & "','" & businessName & "'," & ArmarFecha(fEntrega) & ",'" & comentario & "'," & Str(dctoPomelo) & ",NULL,'" & email & "'," &
                    Str(latitud) & "," & Str(longitud)


            Dim campos As String = "DeliveryApp(PLATAFORMA, ORDER_NO, PLACE_TIME, ORDER_TOTAL, CHECKOUT_METHOD, ORDER_TYPE, DELIVERY_NAME, DELIVERY_PHONE,DELIVERY_ADDRESS_1,DELIVERY_ADDRESS_2,NIT,BILL_NAME,DELIVERY_TIME,DELIVERY_NOTES,DISCOUNTS,PICKUP_TIME,ORDER_EMAIL, LATY_NUM, LONX_NUM)"
            Dim strUltId As Integer = 0
            Dim strSql As String = ""
            ' strUltId is then used as DeliveryAppID of every detail row, so the header must be
            ' inserted first. A result of 0 only shows a message and processing continues.
            If BD.ConsultaInsertar3(hs, campos, strUltId, strSql) = 0 Then
                MsgBox("no guardo en DeliveryApp!")
            End If

            Dim strUltIdDetalle As Integer = 0
            Dim ukid As String = ""
            If order1.order.baseCost > 0 And ukid.Length > 0 Then
                'si el delivery tiene costo se agrega el detalle en 0
                hs = Str(1) & ",'" & ukid & "','Delivery',''," & Str(order1.order.baseCost) & "," & Str(order1.order.baseCost) & "," & strUltId
                campos = "DeliveryApp_Detalle(QUANTITY, ORDER_SKU, ORDER_NAME, ORDER_NOTE, ORDER_DISCOUNT,ORDER_PRICE,DeliveryAppID)"
                strSql = ""
                BD.ConsultaInsertar3(hs, campos, strUltIdDetalle, strSql)
            End If
            ' Each detail becomes one DeliveryApp_Detalle row whose unit price is subtotal divided
            ' by quantity: subtotal 30 for quantity 2 stores 15. A zero quantity gives Infinity or
            ' NaN as a Double rather than an exception.
            For Each det1 As clsPatioAPI.DetailPatio In order1.order.details
                Dim cantDet As Double = det1.quantity
                Dim codProDet As String = det1.sku
                Dim notaDet As String = ""
                If det1.notes IsNot Nothing Then
                    notaDet = det1.notes.Replace("'", "`")
                End If
                Dim NomDet As String = det1.name.Replace("'", "`")
                Dim descDet As Double = 0
                Dim prodPrice As Double = det1.subtotal / cantDet

                ' A missing or "0" SKU only warns, unless the configured style is Boliches; the
                ' line is still inserted.
                If codProDet = "" Or codProDet = "0" Then
                    If ConfigRennelor.configuration.gStyleBoliches1 <> ConfigRennelor.configuration.styleBolichesId.Boliches Then
                        MsgBox("El producto " & NomDet & " no tiene codigo Patio")
                    End If
                End If
                ' Names are capped at 99 characters and notes at 249.
                If NomDet.Length > 99 Then NomDet = NomDet.Substring(0, 99)
                If notaDet.Length > 249 Then notaDet = notaDet.Substring(0, 249)

                ' strUltIdDetalle is the id the toppings of this detail are linked to, so each
                ' detail is inserted before its toppings.
                hs = Str(cantDet) & ",'" & If(codProDet, "").Replace("'", "''") & "','" & NomDet & "','" & notaDet & "'," & Str(descDet) & "," & Str(prodPrice) & "," & strUltId
                campos = "DeliveryApp_Detalle(QUANTITY, ORDER_SKU, ORDER_NAME, ORDER_NOTE, ORDER_DISCOUNT,ORDER_PRICE,DeliveryAppID)"
                strSql = ""
                BD.ConsultaInsertar3(hs, campos, strUltIdDetalle, strSql)

                ' Each topping becomes a combo row under the detail just inserted, with
                ' MODIFICA_PRECIO set to False; a missing SKU warns as for products.
                For Each topp1 In det1.toppings
                    Dim cantTopp As Double = topp1.quantity
                    Dim codProTopp As String = topp1.sku
                    Dim NomTopp As String = topp1.subToppingName.Replace("'", "`")
                    Dim PrecioTopp As Double = topp1.price
                    If codProTopp = "" Or codProTopp = "0" Then
                        If ConfigRennelor.configuration.gStyleBoliches1 <> ConfigRennelor.configuration.styleBolichesId.Boliches Then
                            MsgBox("El topping " & NomTopp & " no tiene codigo Patio")

                        End If
                    End If
                    If NomTopp.Length > 99 Then
                        NomTopp = NomTopp.Substring(0, 99)
                    End If

                    ' cantTopp is converted without Str, so its text follows the thread culture
                    ' set at the start of the method.
                    hs = cantTopp & ",'" & If(codProTopp, "").Replace("'", "''") & "','" & NomTopp & "'," & Str(PrecioTopp) & "," & strUltIdDetalle & "," & armarBolean(False)
                    campos = "DeliveryApp_Detalle_Combo(QUANTITY, ORDER_SKU, ORDER_NAME, PRICE, DeliveryApp_DetalleID, MODIFICA_PRECIO)"

                    VisitaID = 0
                    strSql = ""
                    BD.ConsultaInsertar3(hs, campos, VisitaID, strSql)
                Next
            Next
            ' The order number goes back to the caller as the success value.
            est = numOrder
            Return est
        Catch ex As Exception
            ' error2 carries the exception text; rows inserted before the failure stay in the
            ' database.
            error2 = "Procesando. " & ex.Message
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Binds PedidosYa orders for the selected day, newest first, when gPedidosYa is on; any error
    ''' is swallowed and leaves the grid as it was.
    ''' </summary>
    Sub cargarGrillaPedidosYA()
        Try
            If gPedidosYa = True Then
                ' CheckForIllegalCrossThreadCalls is a shared Control property, so this turns off
                ' cross-thread checks for all controls; a call from a non-UI thread then raises no
                ' InvalidOperationException.
                CheckForIllegalCrossThreadCalls = False
                dgvPedidosYa.DataSource = ConsultaVer("DELIVERYID,DELIVERY_NAME AS Cliente, DELIVERY_PHONE as Telefono, CHECKOUT_METHOD as Pago, ORDER_NO as Nro, PLACE_TIME as Fecha, ORDER_TOTAL as Total, NIT, BILL_NAME as Factura, PeYaId, Visita_ID as CuentaID, Delivery_Address_1 as Direccion",
            "DeliveryApp", "PLATAFORMA=" & PlataformaPedidosYa & " and PLACE_TIME between " & ArmarFecha(dtpDesdeDate.Value) & " and " & ArmarFecha(dtpDesdeDate.Value.AddDays(1)), "PLACE_TIME desc")

            Else
                Exit Sub
            End If

            ' Column hiding needs the columns created by the first binding, so it happens after
            ' DataSource is set.
            If loadingPeYa = True Then
                dgvPedidosYa.Columns("Direccion").Visible = False
                dgvPedidosYa.Columns("DELIVERYID").Visible = False
                dgvPedidosYa.Columns("PeyaID").Visible = False
                loadingPeYa = False
            End If

            If _PedidosYaAPI = True Then
                Exit Sub
            End If
            ' Pickup orders are shown pink and all others white, judged by the stored address
            ' text.
            If dgvPedidosYa.RowCount > 0 Then
                Dim i As Integer
                For i = 0 To dgvPedidosYa.RowCount - 1
                    If NZ(dgvPedidosYa.Rows.Item(i).Cells("Direccion").Value, "") = "Recogera en local" Then
                        dgvPedidosYa.Rows.Item(i).DefaultCellStyle.BackColor = System.Drawing.Color.LightPink
                    Else
                        dgvPedidosYa.Rows.Item(i).DefaultCellStyle.BackColor = System.Drawing.Color.White
                    End If
                Next
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Loads Tapeke orders for the selected day only when a Tapeke restaurant key is configured;
    ''' errors are swallowed.
    ''' </summary>
    Sub cargarGrillaTapeke()
        Try

            If keyRestaurantTapeke.Length = 0 Then
                Exit Sub
            End If

            CheckForIllegalCrossThreadCalls = False
            dgvTapeke.DataSource = ConsultaVer("DELIVERYID,DELIVERY_NAME AS Cliente, DELIVERY_PHONE as Telefono, CHECKOUT_METHOD as Pago, ORDER_NO as Nro, PLACE_TIME as Fecha, ORDER_TOTAL as Total, NIT, BILL_NAME as Factura, PeYaId, Visita_ID as CuentaID, Delivery_Address_1 as Direccion",
            "DeliveryApp", "PLATAFORMA=" & plataformaTapeke & " and PLACE_TIME between " & ArmarFecha(dtpDesdeDate.Value) & " and " & ArmarFecha(dtpDesdeDate.Value.AddDays(1)), "PLACE_TIME desc")
            ' Unlike the PedidosYa grid, the PeYaId column stays visible here.
            If loadingTapeke = True Then
                dgvTapeke.Columns("Direccion").Visible = False
                dgvTapeke.Columns("DELIVERYID").Visible = False
                loadingTapeke = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Loads Patio orders only when a Patio restaurant key is configured, and sets column
    ''' visibility on every load instead of once.
    ''' </summary>
    Sub cargarGrillaPatio()
        Try

            If keyRestaurantPatio.Length = 0 Then
                Exit Sub
            End If

            CheckForIllegalCrossThreadCalls = False
            dgvPatio.DataSource = ConsultaVer("DELIVERYID,DELIVERY_NAME AS Cliente, DELIVERY_PHONE as Telefono, CHECKOUT_METHOD as Pago, ORDER_NO as Nro,Delivery_Address_1 as Direccion, PLACE_TIME as Fecha, ORDER_TOTAL as Total, NIT, BILL_NAME as Factura, PeYaId, Visita_ID as CuentaID",
            "DeliveryApp", "PLATAFORMA=" & plataformaPatio & " and PLACE_TIME between " & ArmarFecha(dtpDesdeDate.Value) & " and " & ArmarFecha(dtpDesdeDate.Value.AddDays(1)), "PLACE_TIME desc")
            dgvPatio.Columns("Direccion").Visible = True
            dgvPatio.Columns("DELIVERYID").Visible = False
            dgvPatio.Columns("PeyaID").Visible = False

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Turns the clicked order's lines into a text ticket. The LEFT JOIN gives one row per topping,
    ''' or a single row with null topping fields for a detail without toppings. Sorting by detail id
    ''' keeps each detail's rows together.
    ''' </summary>
    Private Sub dgvPedidosYa_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPedidosYa.CellClick
        Try
            If dgvPedidosYa.CurrentRow Is Nothing Then
                Exit Sub
            End If
            Dim IndRow As Integer = dgvPedidosYa.CurrentRow.Index
            Dim deliveryID As Integer = NZ(dgvPedidosYa.Rows(IndRow).Cells("deliveryID").Value, 0)

            Dim dtConsulta = ConsultaVer("DeliveryApp_detalle.DeliveryDetalleID, DeliveryApp_detalle.QUANTITY, DeliveryApp_detalle.ORDER_NAME, DeliveryApp_detalle.ORDER_NOTE, DeliveryApp_Detalle_Combo.QUANTITY AS CANT_OPCIONES, DeliveryApp_Detalle_Combo.ORDER_NAME AS Opciones, DeliveryApp_Detalle_Combo.Price ",
                                " DeliveryApp_detalle LEFT JOIN DeliveryApp_Detalle_Combo ON DeliveryApp_detalle.DeliveryDetalleID = DeliveryApp_Detalle_Combo.DeliveryApp_DetalleID ",
                                "DeliveryApp_detalle.DeliveryAppID = " & deliveryID, "DeliveryApp_detalle.DeliveryDetalleID")


            Dim setText As String = ""
            Dim DetalleID As Integer = 0
            For i As Integer = 0 To dtConsulta.Rows.Count - 1
                Dim dr = dtConsulta.Rows(i)
                ' The first row always starts a block; later rows start a new block, preceded by a
                ' dashed separator, only when the detail id changes. A detail with two toppings
                ' yields one header line and two "-" lines.
                If i = 0 Then


                    setText &= Str(dr.Item("Quantity")) & "x  " & dr.Item("ORDER_NAME") & vbCrLf
                    If dr.Item("ORDER_NOTE").ToString.Length > 0 Then
                        setText &= "    * " & dr.Item("ORDER_NOTE") & vbCrLf
                    End If
                    ' NZ turns the null topping quantity of a detail without toppings into -1, so
                    ' no option line is written for it.
                    If NZ(dr.Item("CANT_OPCIONES"), -1) > 0 Then
                        setText &= "    - " & Str(dr.Item("CANT_OPCIONES")) & "  " & dr.Item("Opciones") & If(dr.Item("price") > 0, " | Extra " & dr.Item("price"), "") & vbCrLf
                    End If
                    DetalleID = dr.Item("DeliveryDetalleID")
                Else
                    If DetalleID <> (dr.Item("DeliveryDetalleID")) Then
                        setText &= "--------------------------------------" & vbCrLf
                        setText &= Str(dr.Item("Quantity")) & "x  " & dr.Item("ORDER_NAME") & vbCrLf
                        DetalleID = dr.Item("DeliveryDetalleID")
                        If dr.Item("ORDER_NOTE").ToString.Length > 0 Then
                            setText &= "    * " & dr.Item("ORDER_NOTE") & vbCrLf
                        End If
                    End If
                    If NZ(dr.Item("CANT_OPCIONES"), -1) > 0 Then
                        setText &= "    - " & Str(dr.Item("CANT_OPCIONES")) & "  " & dr.Item("Opciones") & If(dr.Item("price") > 0, " | Extra " & dr.Item("price"), "") & vbCrLf
                    End If
                End If
            Next
            ' Closing separator after the last block; an order with no detail rows shows only this
            ' line.
            setText &= "--------------------------------------" & vbCrLf
            txtPedidosYA.Text = setText
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the same ticket layout as the PedidosYa handler from the selected Tapeke order and
    ''' writes it to txtTapeke; errors leave the text box unchanged.
    ''' </summary>
    Private Sub dgvTapeke_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTapeke.CellClick
        Try
            If dgvTapeke.CurrentRow Is Nothing Then
                Exit Sub
            End If
            Dim IndRow As Integer = dgvTapeke.CurrentRow.Index
            Dim deliveryID As Integer = NZ(dgvTapeke.Rows(IndRow).Cells("deliveryID").Value, 0)

            Dim dtConsulta = ConsultaVer("DeliveryApp_detalle.DeliveryDetalleID, DeliveryApp_detalle.QUANTITY, DeliveryApp_detalle.ORDER_NAME, DeliveryApp_detalle.ORDER_NOTE, DeliveryApp_Detalle_Combo.QUANTITY AS CANT_OPCIONES, DeliveryApp_Detalle_Combo.ORDER_NAME AS Opciones, DeliveryApp_Detalle_Combo.Price ",
                                " DeliveryApp_detalle LEFT JOIN DeliveryApp_Detalle_Combo ON DeliveryApp_detalle.DeliveryDetalleID = DeliveryApp_Detalle_Combo.DeliveryApp_DetalleID ",
                                "DeliveryApp_detalle.DeliveryAppID = " & deliveryID, "DeliveryApp_detalle.DeliveryDetalleID")


            Dim setText As String = ""
            Dim DetalleID As Integer = 0
            For i As Integer = 0 To dtConsulta.Rows.Count - 1
                Dim dr = dtConsulta.Rows(i)
                If i = 0 Then


                    setText &= Str(dr.Item("Quantity")) & "x  " & dr.Item("ORDER_NAME") & vbCrLf
                    If dr.Item("ORDER_NOTE").ToString.Length > 0 Then
                        setText &= "    * " & dr.Item("ORDER_NOTE") & vbCrLf
                    End If
                    If NZ(dr.Item("CANT_OPCIONES"), -1) > 0 Then
                        setText &= "    - " & Str(dr.Item("CANT_OPCIONES")) & "  " & dr.Item("Opciones") & If(dr.Item("price") > 0, " | Extra " & dr.Item("price"), "") & vbCrLf
                    End If
                    DetalleID = dr.Item("DeliveryDetalleID")
                Else
                    ' A new detail id marks the start of the next line item, so the separator and
                    ' its header are written once per detail.
                    If DetalleID <> (dr.Item("DeliveryDetalleID")) Then
                        setText &= "--------------------------------------" & vbCrLf
                        setText &= Str(dr.Item("Quantity")) & "x  " & dr.Item("ORDER_NAME") & vbCrLf
                        DetalleID = dr.Item("DeliveryDetalleID")
                        If dr.Item("ORDER_NOTE").ToString.Length > 0 Then
                            setText &= "    * " & dr.Item("ORDER_NOTE") & vbCrLf
                        End If
                    End If
                    If NZ(dr.Item("CANT_OPCIONES"), -1) > 0 Then
                        setText &= "    - " & Str(dr.Item("CANT_OPCIONES")) & "  " & dr.Item("Opciones") & If(dr.Item("price") > 0, " | Extra " & dr.Item("price"), "") & vbCrLf
                    End If
                End If
            Next
            setText &= "--------------------------------------" & vbCrLf
            txtTapeke.Text = setText
        Catch ex As Exception

        End Try
    End Sub


End Class
