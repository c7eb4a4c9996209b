' Turns one delivery order object into rows of the local DeliveryApp tables. It writes a header
' row, an optional delivery-fee line, one line per product and combo rows for each chosen topping.
' ProcesarPedidosYaAPI normalizes culture, time zone, dates, quotes and text lengths, and reads
' the billing name, tax number and email out of the customer comment. It rejects an order number
' already stored for platform 1, then inserts the header before its details so the header id can
' key them. Option Strict Off lets integer literals go into the string OrderType and lets the
' count cell be compared with 0 late-bound.
Option Strict Off
Imports System.Net.Http.Headers
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel
Imports ControlConsumoLib.InterCambio
Imports System.Net.NetworkInformation.NetworkInterface
Imports ControlConsumoLib.DPFP
Imports ControlConsumoLib.ClientesB2B
Imports ControlConsumoLib.GruposConsumo
Imports ControlConsumoLib
Imports ControlConsumoLib.Conversiones
Imports ControlConsumoLib.MailMasivo
Imports ControlConsumoLib.Mesas
Imports ControlConsumoLib.Cajas
Imports ControlConsumoLib.CajeroDiario

Partial Public Class frmDeliveryRestomenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On success the method returns the order code. On a duplicate or any exception it returns 0,
    ''' which arrives as the string "0", and puts the reason in error2. peyaId is stored unchanged
    ''' as the last header column.
    ''' </summary>
    Public Function ProcesarPedidosYaAPI(order1 As clsPeyaAPi.clsPeyaNewAPIobject, ByRef error2 As String, peyaId As Integer) As String
        Try

            ' The culture change applies to the calling thread and stays after the method returns.
            ' Later culture-sensitive formatting on that thread uses "." decimals, "," grouping
            ' and dd/MM/yyyy short dates.
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
            System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ","
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ","

            Dim PlaceDate As DateTime
            Dim DELIVERY_TIME As DateTime
            Dim PICK_UP_TIME As DateTime
            Dim ORDER_SKU As String
            ' validamos el código del pedido
            ORDER_SKU = order1.code
            ' Codes longer than 50 characters are cut to their first 49, so a 60-character code
            ' keeps 49. The duplicate check, the header insert and the return value all use this
            ' cut code.
            If ORDER_SKU.Length > 50 Then ORDER_SKU = ORDER_SKU.Substring(0, 49)

            Dim ConNit As Boolean

            'validamos que la fecha de pedido sea actual y convertirlo a la zona socional pata que se mantenga todo en UTC-4
            PlaceDate = Now
            Const TimeZoneId = "SA Western Standard Time" ' <-- ("(UTC-04:00) Georgetown, La Paz, Puerto Rico, San Juan") 
            Dim tzInfo = TimeZoneInfo.FindSystemTimeZoneById(TimeZoneId)
            ' createdAt is treated as UTC and moved to UTC-4.
            PlaceDate = TimeZoneInfo.ConvertTimeFromUtc(order1.createdAt, tzInfo)
            ' The result is compared with the machine's local clock. An order created 20 minutes
            ' ago, or one that looks slightly in the future, gets Now instead. One created 3 hours
            ' ago keeps its converted time.
            If Now.Subtract(PlaceDate).TotalHours <= 0.5 Then
                PlaceDate = Now
            End If

            DELIVERY_TIME = Now
            ' With no delivery block, DELIVERY_TIME stays Now. Otherwise a rider pickup time,
            ' present only on scheduled orders, takes precedence over the expected delivery time.
            If order1.delivery Is Nothing Then
            Else
                If order1.delivery.riderPickupTime.HasValue = False Then
                    'no hay opcion de agendado
                    DELIVERY_TIME = TimeZoneInfo.ConvertTimeFromUtc(order1.delivery.expectedDeliveryTime, tzInfo)
                Else
                    'hay opcion de agendado
                    DELIVERY_TIME = TimeZoneInfo.ConvertTimeFromUtc(order1.delivery.riderPickupTime.Value, tzInfo)
                End If
            End If
            Dim ORDER_TOTAL As Double
            ORDER_TOTAL = order1.price.grandTotal

            'validamos el checkOutMetod
            Dim CHECK_OUT_METHOD As String = "Pago online"
            ' Only the exact payment type text "Efectivo" counts as cash. Any other text leaves
            ' "Pago online".
            If order1.payment.type = "Efectivo" Then
                CHECK_OUT_METHOD = "Efectivo"
            End If

            Dim OrderType As String
            Dim recoger As Boolean = False

            ' ORDER_TYPE is 2 for a pre-ordered pickup, 1 for any other pre-order and 0 otherwise.
            ' A pickup that is not a pre-order gets 0 and leaves recoger False, so its PICKUP_TIME
            ' is written as NULL.
            If order1.preOrder = True And order1.expeditionType = "pickup" Then ' El pedido es pre-orden y recoger, se produce el datetime
                OrderType = 2
                recoger = True
                PICK_UP_TIME = order1.pickup.pickupTime

            ElseIf order1.preOrder = True Then ' El pedido es pre-orden, se produce el datetime
                OrderType = 1
            Else
                OrderType = 0
            End If

            Dim DeliveryName As String = order1.customer.firstName & " " & order1.customer.lastName

            Dim deliveryPhone As String = ""

            Try
                If order1.customer.mobilePhone Is Nothing Then

                Else
                    ' The +591 prefix, plus signs, asterisks and spaces are stripped, so "+591 7
                    ' 12" becomes "712". Any exception during this step leaves the phone empty.
                    deliveryPhone = order1.customer.mobilePhone.ToString().Replace("+591", "").Replace("+", "").Replace("*", "").Replace(" ", "")
                End If
            Catch ex As Exception
                deliveryPhone = ""
            End Try

            Dim Direccion1 As String = ""
            Dim Direccion2 As String = ""
            Dim Codigo_Postal As String = ""
            Dim ubicacion_latitud As Double = 0
            Dim ubicacion_LonX As Double = 0

            ' The address and coordinates are read only when both the delivery block and its
            ' address exist. Otherwise the address stays empty and the coordinates stay 0.
            ' Direccion2 is never filled from the order.
            If order1.delivery Is Nothing Then
            Else
                If order1.delivery.address Is Nothing Then

                Else
                    Direccion1 = order1.delivery.address.street.ToString().Replace("'", "`")
                    If Direccion1.Length > 500 Then Direccion1 = Direccion1.Substring(0, 499)
                    Codigo_Postal = order1.delivery.address.postcode
                    ubicacion_latitud = order1.delivery.address.latitude
                    ubicacion_LonX = order1.delivery.address.longitude
                End If
            End If

            Dim DESCUENTO As Double = 0
            ' DESCUENTO is the plain sum of every order-level discount amount; an empty list gives
            ' 0.
            For Each item As clsPeyaAPi.DiscountPeYa In order1.discounts
                DESCUENTO = DESCUENTO + item.amount
            Next
            Dim NIT1 As String
            Dim EmailDELIVERY_NAME As String
            Dim ORDER_COMMENT As String
            Dim NitFactura As String
            Dim BILLNAME As String
            Dim Customer_Email As String
            NIT1 = ""
            EmailDELIVERY_NAME = ""
            ORDER_COMMENT = order1.comments.customerComment
            NitFactura = ""
            BILLNAME = ""
            Customer_Email = ""
            Dim REF As String = ""
            Dim ComentarioLineas As String = ""
            ' Text before the first "| |" becomes the reference note. Inside it, the literal
            ' two-character sequence \n becomes a real newline and the pipes are dropped. A match
            ' at position 0 counts as no match, and the whole comment is then scanned.
            Dim NITPos As Integer = ORDER_COMMENT.IndexOf("| |")
            If NITPos > 0 Then
                REF = ORDER_COMMENT.Substring(0, NITPos).ToString().Replace("\n", vbNewLine).Replace("|", "").Trim()
                If REF.EndsWith(vbNewLine) Then REF = REF.Substring(0, REF.Length - vbNewLine.Length)

                ComentarioLineas = ORDER_COMMENT.Substring(NITPos)
            Else
                ComentarioLineas = ORDER_COMMENT
            End If
            ' Each pipe-separated segment is tested case-insensitively, and the first matching
            ' Case wins. Payment-method and "paga con" segments are recognized but leave every
            ' value unchanged.
            For Each strline As String In ComentarioLineas.Split("|")

                Select Case True

                    Case strline.ToString().ToLower().Contains("facturar a empresa:")

                        ' For "Facturar a empresa: ACME - Nro.: 123", li1 points just past
                        ' "empresa: ", so BILLNAME becomes "ACME". Everything after "Nro.: "
                        ' becomes NitFactura, here "123". If a marker is absent the bound checks
                        ' usually leave the value empty.
                        Dim li1 As Integer = strline.IndexOf("empresa: ") + 9
                        Dim Lindex As Integer = strline.IndexOf(" - Nro.:")
                        If Lindex > li1 Then BILLNAME = strline.Substring(li1, Lindex - li1).Trim() 'no hay funcion RightB, lo hacemos tipo dynamico 

                        Dim li2 As Integer = strline.IndexOf("Nro.: ") + 6
                        Dim Lindex2 As Integer = strline.Length
                        If Lindex2 > li2 Then NitFactura = strline.Substring(li2, Lindex2 - li2).Trim() 'no hay funcion RightB, lo hacemos tipo dynamico 

                    Case strline.ToString().ToLower().Contains("email del cliente:")
                        ' Only the exact-case label "Email del Cliente:" is removed. The rest of
                        ' the segment, trimmed, becomes the email.
                        Customer_Email = strline.Replace("Email del Cliente:", "").Trim()

                    Case strline.ToString().ToLower().Contains("medio de pago:")

                    Case strline.ToString().ToLower().Contains("paga con:")

                End Select

            Next

            EmailDELIVERY_NAME = BILLNAME

            NIT1 = NitFactura.Trim()
            EmailDELIVERY_NAME = EmailDELIVERY_NAME.Trim()
            ' An order without a tax number gets the shared default from VariableGeneral._sinNit2
            ' instead of an empty NIT.
            If NIT1.Length = 0 Then NIT1 = VariableGeneral._sinNit2

            'validams que no se repita el pedido
            Dim dtDelivery As DataTable = BD.ConsultaVer("count(*)", "DeliveryApp", "ORDER_NO='" & Replace(ORDER_SKU, "'", "''") & "' and Plataforma=1")

            Dim DeliveryAppID As Integer = 0
            ' Duplicates are detected by order number together with Plataforma=1. An existing row
            ' stops the method before anything is inserted.
            If dtDelivery.Rows(0)(0) > 0 Then
                error2 = "Orden duplicada"
                Return 0

            End If

            ' nos aseguramos que no tenga ningun caracter que pueda confundir con un SQLINJECT (no necesario, pero dan seguridad)
            If DeliveryName.Length > 0 Then DeliveryName = DeliveryName.Replace("'", "`")
            ' These values are spliced into a literal VALUES list. Apostrophes are turned into
            ' backticks here, while the order code has its quotes doubled instead, so each string
            ' literal stays closed.
            If EmailDELIVERY_NAME.Length > 0 Then EmailDELIVERY_NAME = EmailDELIVERY_NAME.Replace("'", "`")
            If REF.Length > 0 Then REF = REF.Replace("'", "`")
            If Direccion1.Length > 0 Then Direccion1 = Direccion1.Replace("'", "`")
            If Direccion2.Length > 0 Then Direccion2 = Direccion2.Replace("'", "`")
            If Customer_Email.Length > 0 Then Customer_Email = Customer_Email.Replace("'", "`")
            If deliveryPhone.Length > 0 Then deliveryPhone = deliveryPhone.Replace("'", "`")
            If NIT1.Length > 0 Then NIT1 = NIT1.Replace("'", "`")

            'recortamos los textos para que valla en la tabla DeliveryApp
            If REF.Length > 250 Then REF = REF.Substring(0, 249)
            ' Each field over its limit is cut to one character less than the limit: REF to 249,
            ' address to 499, names to 99 and NIT to 49. A 120-character name keeps 99.
            If Direccion1.Length > 500 Then Direccion1 = Direccion1.Substring(0, 499)
            If EmailDELIVERY_NAME.Length > 100 Then EmailDELIVERY_NAME = EmailDELIVERY_NAME.Substring(0, 99)
            If NIT1.Length > 50 Then NIT1 = NIT1.Substring(0, 49)
            If DeliveryName.Length > 100 Then DeliveryName = DeliveryName.Substring(0, 99)
            'movemos las fechas si es que van pasadas o superan los 7 dias

            If PlaceDate < Now.AddDays(-2) Then
                PlaceDate = Now
            End If
            If PlaceDate > Now.AddDays(7) Then
                PlaceDate = Now
            End If

            If DELIVERY_TIME < Now.AddDays(-2) Then
                DELIVERY_TIME = Now
            End If
            If DELIVERY_TIME > Now.AddDays(7) Then
                DELIVERY_TIME = Now
            End If


            ' The pickup time is only clamped, and only written, when the order is a pre-ordered
            ' pickup.
            If recoger Then
                If PICK_UP_TIME < Now.AddDays(-2) Then
                    PICK_UP_TIME = Now
                End If
                If PICK_UP_TIME > Now.AddDays(7) Then
                    PICK_UP_TIME = Now
                End If
            End If


            ' Every pickup order, pre-ordered or not, stores this fixed label as its address and
            ' an empty second line.
            If order1.expeditionType = "pickup" Then
                Direccion1 = "Recogera en local"
                Direccion2 = ""
            End If

            Dim delivery_YA_Header_ADD As String
            ' The 20 values must stay in the same order as the 20 columns listed in
            ' DeliveryValores. BILL_NAME receives the billing name parsed from the comment. Str
            ' always writes "." as the decimal separator and puts a leading space before
            ' non-negative numbers.
            delivery_YA_Header_ADD = "1,'" & Replace(ORDER_SKU, "'", "''") & "'," & VariableGeneral.ArmarFecha(PlaceDate) & "," & Str(ORDER_TOTAL) & ",'" & CHECK_OUT_METHOD & "','" & OrderType & "','" & DeliveryName & "','" & deliveryPhone & "','" & Direccion1 & "','" & Direccion2 & "','" & NIT1 & "','" & EmailDELIVERY_NAME & "'," & VariableGeneral.ArmarFecha(DELIVERY_TIME) & ",'" & REF & "'," & Str(DESCUENTO) & "," & If(recoger, VariableGeneral.ArmarFecha(PICK_UP_TIME), "NULL") & ",'" & Customer_Email & "'," & Str(ubicacion_latitud) & "," & Str(ubicacion_LonX) & "," & peyaId

            Dim DeliveryValores As String
            DeliveryValores = "DeliveryApp(PLATAFORMA, ORDER_NO, PLACE_TIME, ORDER_TOTAL, CHECKOUT_METHOD, ORDER_TYPE, DELIVERY_NAME, DELIVERY_PHONE,DELIVERY_ADDRESS_1,DELIVERY_ADDRESS_2,NIT,BILL_NAME,DELIVERY_TIME,DELIVERY_NOTES,DISCOUNTS,PICKUP_TIME,ORDER_EMAIL, LATY_NUM, LONX_NUM, peyaId)"

            Dim MSG1 As String = ""
            ' DeliveryAppID is passed to this insert and then written into every detail row below,
            ' so the header insert has to come first.
            Dim resultado39 As Integer = BD.ConsultaInsertar3(delivery_YA_Header_ADD, DeliveryValores, DeliveryAppID, MSG1)

            ' A failed header insert only shows a message. Processing continues and the detail
            ' inserts still run.
            If resultado39 = 0 Then MsgBox("no guardo en DeliveryApp!")


            'Valida si en Productos existe un producto llamado Delivery, si es asi toma el PLU del mismo para mappearlo con lo que se ingreso en PeYa. Esto sirve para que se puda cobrar el delivery en caja y ademas se pueda procesar el reporte de facturas
            Dim DeliveryAppDetalle_Id As Integer = 0
            Dim PLUDelivery As String = ""

            ' When this configuration value is 260, the fee product code is fixed to "dev" and the
            ' missing-code warnings below are skipped.
            If ConfigToptech.configuration.gStyleBoliches1 = 260 Then
                PLUDelivery = "dev"
            Else
                ' The fee line uses the code of a non-deleted product named exactly Delivery. If
                ' there is no such product, or its code is empty, PLUDelivery stays empty and no
                ' fee line is written.
                Dim DTeProdDelivery As DataTable = BD.ConsultaVer("CodigoPY", "Productos", "Nombre like 'Delivery' and Borrado =" & VariableGeneral.armarBolean(0))
                If DTeProdDelivery.Rows.Count > 0 Then
                    If VariableGeneral.NZ(DTeProdDelivery.Rows(0)(0).ToString, "").ToString.Length = 0 Then
                        MsgBox("Delivery no tiene codigo Pedidos ya")
                    Else
                        PLUDelivery = DTeProdDelivery.Rows(0)(0)
                    End If
                Else
                    PLUDelivery = ""
                End If
            End If

            'Agregar el DELIVERY
            If VariableGeneral.NZ(order1.price.deliveryFee, 0) > 0 And PLUDelivery.Length > 0 Then

                Dim delivery_YA_Product_ADD As String
                ' The fee line always has quantity 1. The ORDER_DISCOUNT column gets the fee minus
                ' its discount and ORDER_PRICE gets the full fee, so a fee of 10 with 4 off writes
                ' 6 and 10.
                delivery_YA_Product_ADD = Str(1) & ",'" & PLUDelivery & "','" & "Delivery" & "'," & "''," & Str(VariableGeneral.NZ(order1.price.deliveryFee, 0) - VariableGeneral.NZ(order1.price.deliveryFeeDiscount, 0)) & "," & Str(VariableGeneral.NZ(order1.price.deliveryFee, 0)) & "," & DeliveryAppID
                Dim delivery_Valores_Detalle As String
                delivery_Valores_Detalle = "DeliveryApp_Detalle(QUANTITY, ORDER_SKU, ORDER_NAME, ORDER_NOTE, ORDER_DISCOUNT,ORDER_PRICE,DeliveryAppID)"

                MSG1 = ""
                Dim resultado40 As Integer = BD.ConsultaInsertar3(delivery_YA_Product_ADD, delivery_Valores_Detalle, DeliveryAppDetalle_Id, MSG1)
            End If

            For Each order_Detail As clsPeyaAPi.ProductPeYa In order1.products

                Dim ORDER_QUANTITY As Double = order_Detail.quantity
                Dim ORDER_SKU1 As String = order_Detail.remoteCode
                Dim ORDER_NOTE As String = ""
                If order_Detail.comment Is Nothing Then
                    ORDER_NOTE = ""
                Else
                    ORDER_NOTE = order_Detail.comment
                End If
                ORDER_NOTE = ORDER_NOTE.Replace("'", "`")
                Dim ORDER_NAME As String = order_Detail.name.ToString().Replace("'", "`")

                Dim descuento_Item As Double = 0


                If order_Detail.discountAmount Is Nothing Then
                Else
                    ' Discount and price are spread per unit. A line of 2 units with 10 discount
                    ' and 30 paid gets 5 discount and 15 price before toppings.
                    descuento_Item = VariableGeneral.NZ(order_Detail.discountAmount, 0) / ORDER_QUANTITY
                End If

                Dim Precio_Item As Double = (order_Detail.paidPrice / ORDER_QUANTITY)

                'agregar opciones
                For Each optList1 As clsPeyaAPi.Selectedtopping In order_Detail.selectedToppings

                    ' A childless EXTRA topping adds its price once. For any other topping, each
                    ' child adds its price once per unit of its quantity. With 15, an extra of 3
                    ' and a child of quantity 2 at 1.5, the price becomes 21.
                    If optList1.children.Count = 0 And optList1.type = "EXTRA" Then
                        Precio_Item = Precio_Item + optList1.price
                    Else
                        For Each chil1 As clsPeyaAPi.ChildPeYa In optList1.children

                            For i As Integer = 0 To chil1.quantity - 1
                                Precio_Item = Precio_Item + chil1.price
                            Next
                        Next
                    End If
                Next

                'validamos que el producto tenga codigo
                If ORDER_SKU1 = "" Or ORDER_SKU1 = "0" Then
                    If ConfigToptech.configuration.gStyleBoliches1 <> 260 Then MsgBox("El producto " & ORDER_NAME & " no tiene codigo PY")
                End If


                ' Names are cut to 99 characters and notes to 249 before being spliced in.
                If ORDER_NAME.Length > 99 Then ORDER_NAME = ORDER_NAME.Substring(0, 99)
                If ORDER_NOTE.Length > 249 Then ORDER_NOTE = ORDER_NOTE.Substring(0, 249)

                Dim delivery_YA_Product_ADD As String
                delivery_YA_Product_ADD = Str(ORDER_QUANTITY) & ",'" & ORDER_SKU1.ToString().Replace("'", "''") & "','" & ORDER_NAME & "','" & ORDER_NOTE & "'," & Str(descuento_Item) & "," & Str(Precio_Item) & "," & DeliveryAppID
                Dim delivery_Valores_Detalle As String
                delivery_Valores_Detalle = "DeliveryApp_Detalle(QUANTITY, ORDER_SKU, ORDER_NAME, ORDER_NOTE, ORDER_DISCOUNT,ORDER_PRICE,DeliveryAppID)"

                MSG1 = ""

                ' DeliveryAppDetalle_Id is passed to this product insert and then written into
                ' this product's combo rows, so each product's options follow its own insert.
                Dim resultado41 As Integer = BD.ConsultaInsertar3(delivery_YA_Product_ADD, delivery_Valores_Detalle, DeliveryAppDetalle_Id, MSG1)

                'INSERTAMOS LAS OPCIONES INCLUIDAS sin costo, para posterior calculo de costo
                For Each option1 As clsPeyaAPi.Selectedtopping In order_Detail.selectedToppings
                    ' A childless EXTRA topping gives one combo row with its own quantity and
                    ' price. MODIFICA_PRECIO is always written as false.
                    If option1.children.Count = 0 And option1.type = "EXTRA" Then
                        Dim Plucode As String = option1.remoteCode
                        If Plucode = "" Or Plucode = "0" Then
                            If ConfigToptech.configuration.gStyleBoliches1 <> 260 Then MsgBox("El opcional " & option1.name & " no tiene codigo PY")
                        End If
                        Dim OPTIONAL_NAME As String = option1.name.Replace("'", "`")
                        If OPTIONAL_NAME.Length > 99 Then OPTIONAL_NAME = OPTIONAL_NAME.Substring(0, 99)
                        Dim Delivery_YA_Option_ADD As String
                        Delivery_YA_Option_ADD = option1.quantity & ",'" & Replace(Plucode, "'", "''") & "','" & OPTIONAL_NAME & "'," & Str(option1.price) & "," & DeliveryAppDetalle_Id & "," & VariableGeneral.armarBolean(False)
                        Dim Delivery_YA_Option_Valores_Detalle As String
                        Delivery_YA_Option_Valores_Detalle = "DeliveryApp_Detalle_Combo( QUANTITY, ORDER_SKU,ORDER_NAME, PRICE, DeliveryApp_DetalleID,MODIFICA_PRECIO)"
                        Dim acc_InvoiceDetail_Childrens_id As Integer = 0
                        Dim acc_InvoiceDetail_Childrens As Integer
                        MSG1 = ""

                        acc_InvoiceDetail_Childrens = BD.ConsultaInsertar3(Delivery_YA_Option_ADD, Delivery_YA_Option_Valores_Detalle, acc_InvoiceDetail_Childrens_id, MSG1)

                    Else
                        'opcion de varios
                        For Each chil1 As clsPeyaAPi.ChildPeYa In option1.children
                            ' Other toppings give one row per unit of each child, and each row
                            ' records the child's full quantity. A child of quantity 2 therefore
                            ' writes two rows, each with quantity 2.
                            For i As Integer = 0 To chil1.quantity - 1


                                Dim Plucode As String = chil1.remoteCode
                                If Plucode = "" Or Plucode = "0" Then
                                    If ConfigToptech.configuration.gStyleBoliches1 <> 260 Then MsgBox("El opcional " & chil1.name & " no tiene codigo PY")
                                End If
                                Dim OPTIONAL_NAME As String = chil1.name.Replace("'", "`")
                                If OPTIONAL_NAME.Length > 99 Then OPTIONAL_NAME = OPTIONAL_NAME.Substring(0, 99)
                                Dim Delivery_YA_Option_ADD As String
                                Delivery_YA_Option_ADD = chil1.quantity & ",'" & Replace(Plucode, "'", "''") & "','" & OPTIONAL_NAME & "'," & Str(chil1.price) & "," & DeliveryAppDetalle_Id & "," & VariableGeneral.armarBolean(False)
                                Dim Delivery_YA_Option_Valores_Detalle As String
                                Delivery_YA_Option_Valores_Detalle = "DeliveryApp_Detalle_Combo( QUANTITY, ORDER_SKU,ORDER_NAME, PRICE, DeliveryApp_DetalleID,MODIFICA_PRECIO)"
                                Dim acc_InvoiceDetail_Childrens_id As Integer = 0
                                Dim acc_InvoiceDetail_Childrens As Integer
                                MSG1 = ""

                                acc_InvoiceDetail_Childrens = BD.ConsultaInsertar3(Delivery_YA_Option_ADD, Delivery_YA_Option_Valores_Detalle, acc_InvoiceDetail_Childrens_id, MSG1)
                            Next

                        Next

                    End If

                Next

            Next '(end order details)

            ' The returned code is the possibly truncated one stored in ORDER_NO.
            Return ORDER_SKU
        Catch ex As Exception
            ' Rows inserted before the exception are not undone here. Only the message and the "0"
            ' result report the failure.
            error2 = "Procesando. " & ex.Message
            Return 0
        End Try
    End Function

End Class
