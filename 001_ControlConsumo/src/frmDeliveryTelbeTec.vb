' Pulls meal-plan orders from a web shop's sync endpoint, stores each new order in DeliveryApp
' with its detail and side rows, and shows the day's orders in a grid. From that grid staff assign
' couriers, message customers, and print accounts or invoices. iniciar asks for a staff id, loads
' API credentials and calls ProcesarPedidos, which downloads the JSON, maps it onto the nested
' registros classes, inserts rows and then reloads the grid through cargarGrilla. getDatatable is
' the single query behind the grid and behind both colour-refresh methods, and those methods
' depend on grid rows staying in the same order as its result. Thread culture is switched to dot
' decimals during the import and set back to es-BO afterwards, while _meseroId, set by iniciar, is
' used for logs, accounts and invoices.
Imports ControlConsumoLib
Imports ConfigRennelor
Imports System.Xml
Imports System.IO
Imports System.Text
Imports Newtonsoft.Json
Imports DgvFilterPopup
Imports System.Globalization

Public Class frmDeliveryTelbeTec
    Dim ClientID As String
    Dim ClientSecret As String
    ''' <summary>
    ''' Set by the caller before the form loads; when True, Form1_Load shows lblImpresora with the
    ''' printer that account and invoice printing would use.
    ''' </summary>
    Public _soloImprimir As Boolean = False

    ''' <summary>
    ''' Staff id chosen in iniciar and zero until then; it is written to every log entry and passed
    ''' along when orders are moved into accounts and when invoices are saved.
    ''' </summary>
    Dim _meseroId As Integer
    ''' <summary>
    ''' Created in Form1_Load over dgvPedidos with every column filter switched off at start.
    ''' </summary>
    Dim filterManager As DgvFilterManager
    ''' <summary>
    ''' Filled by reference through ctlConfiguraciones.DevolverPorcentaje in iniciar and shown
    ''' lower-cased in the window title.
    ''' </summary>
    Dim descripcion As String = ""
    ''' <summary>
    ''' Platform code written into DeliveryApp.PLATAFORMA for every imported order and used again in
    ''' the duplicate check and in getDatatable, so all three places must agree for imported orders
    ''' to be found and listed.
    ''' </summary>
    Private ReadOnly PLATAFORMA As Integer = 3
    Dim TamanoEsProd As Boolean = False


    Private ReadOnly _DatosBancarios As String = ""

    ''' <summary>
    ''' Culture restored at the end of ProcesarPedidos, where comma decimals and dot grouping are
    ''' set on top of it.
    ''' </summary>
    Public Const CulturaString As String = "es-BO"
    ''' <summary>
    ''' Shared printer lookup used by the load routine, the printer label, and the invoice and
    ''' account print buttons.
    ''' </summary>
    Private ReadOnly ctlImp As New ctlImpresoras

    Dim orden_no As Integer

    ''' <summary>
    ''' True until cargarGrilla has added the courier button column and set column visibility and
    ''' sort mode, so those one-time changes are applied on the first load only.
    ''' </summary>
    Dim loading1 As Boolean = True

    Private LastSelectedRow As Integer = 0

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles butStart.Click

        ' Runs the whole import with a password prompt (meseroId 0), then reports completion
        ' whatever happened, since iniciar catches its own errors and may also exit early without
        ' importing.
        iniciar()
        MsgBox("Termino")
    End Sub
    ''' <summary>
    ''' An id of zero makes the method ask for one through frmInputBoxPassword; any nonzero id skips
    ''' the prompt and is used as given.
    ''' </summary>
    Public Sub iniciar(Optional meseroId As Integer = 0)
        If meseroId = 0 Then
            Dim inputp As New frmInputBoxPassword
            inputp._soloClave = True
            inputp.ShowDialog()
            _meseroId = inputp._MeseroID
        Else
            _meseroId = meseroId
        End If
        ' A cancelled or failed prompt leaves _meseroId at 0, and nothing is imported.
        If _meseroId = 0 Then Exit Sub

        Try
            Dim APIlogin As New clsCredencialesAPI
            ' Loads the API credentials before any request; CreateSOAPWebRequest loads them again
            ' when it builds the request itself.
            APIlogin.DevolverDataTelbeTec()

            lblErrors.Focus()
            Dim ctlconf As New ctlConfiguraciones
            Dim porcentaje As Double
            Dim _mesaAdeudaTotal As Boolean
            Dim dpto1 As String = ""
            ' DevolverPorcentaje fills its arguments by reference; only descripcion is used here,
            ' for the title.
            ctlconf.DevolverPorcentaje(_mesaAdeudaTotal, porcentaje, dpto1, descripcion)

            Me.Text = "TelbeTec-On line- " + descripcion.ToString.ToLowerInvariant

            ProcesarPedidos()
        Catch ex As Exception
            ' Errors that escape ProcesarPedidos are appended to lblErrors rather than shown in a
            ' dialog, so messages from repeated runs accumulate in the label.
            Me.Text = "TelbeTec - Error"
            lblErrors.Text += ex.Message + vbCr
        End Try
    End Sub
    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        txtPedido.BackColor = PropiedadesGenerales.ColorFondo

        ' Defaults the date window to 08:00 today; assigning a value different from the current
        ' one raises ValueChanged, which calls cargarGrilla.
        dtpDesdeDate.Value = Today.AddHours(8)

        If _soloImprimir Then
            lblImpresora.Visible = True
            ' Printer fallback order: account printer first, then physical invoice printer, then
            ' the general default; the label shows the first non-empty one, or "No Impresora".
            Dim impresora = ctlImp.devolverImpresoraCuentaFisico()
            If impresora = "" Then
                impresora = ctlImp.DevolverImprimirFacturaFisico()
            End If
            If impresora = "" Then
                impresora = ctlImp.DevolverImpresora()
            End If

            If impresora <> "" Then
                lblImpresora.Text = impresora
            Else
                lblImpresora.Text = "No Impresora"
            End If

        End If


        ' Style 260 is the same setting that makes cargarGrilla add the courier button column.
        If configuration.gStyleBoliches1 = 260 Then
            Dim ctlconfig As New ctlConfiguraciones
            Dim version = ctlconfig.devolverVersion()
            Me.Text += " - " + String.Format("Version {0}", My.Application.Info.Version.ToString) + " - " + CStr(version)
        End If


        ' Column filters are attached to the grid but start inactive.
        filterManager = New DgvFilterManager(dgvPedidos)
        filterManager.ActivateAllFilters(False)


        ' Same test that refreshGridwithReloadingQuestTag uses to stop TimerColor, so courier-app
        ' features appear and run only when gQuestTag holds a value.
        If VariableGeneral.gQuestTag.Length = 0 Then
            butonPedirMoto.Visible = False
        Else
            butonPedirMoto.Visible = True
        End If

        ' Sets TLS 1.2 for every later web request in the process; it has to be in place before
        ' ProcesarPedidos opens the HTTPS request.
        Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
    End Sub

    ''' <summary>
    ''' Despite the name, returns a plain HTTP GET to the shop's order sync endpoint;
    ''' ProcesarPedidos sends it and reads the JSON body.
    ''' </summary>
    Public Function CreateSOAPWebRequest() As Net.HttpWebRequest
        Dim sqlquery As String = ""
        Dim APIlogin As New clsCredencialesAPI
        APIlogin.DevolverDataTelbeTec()

        Dim Req As Net.HttpWebRequest = CType(Net.WebRequest.Create("https://shop.example/api/orders/sync/YOUR_SYNC_KEY"), Net.HttpWebRequest)

        Req.Method = "GET"

        Return Req
    End Function


    ''' <summary>
    ''' Downloads pending orders, inserts each one not yet stored for PLATAFORMA, then refreshes the
    ''' grid. Problems with a single order are collected in mensajeerror and logged, while an
    ''' exception anywhere in the download or loop ends the import and its text goes to Errores.
    ''' </summary>
    Public Sub ProcesarPedidos()
        Dim mensajeerror As String = ""
        Dim nuevoPedido As Boolean = False
        Dim Errores As String = ""
        Dim Pagandocon As String = ""
        Dim telefono As String = ""
        ' Stays 0 throughout, so ORDER_TOTAL is stored as the charged total and DELIVERY_TOTAL as
        ' 0.
        Dim deliveryCI As Double = 0
        Dim discount As Double = 0

        Try

            Dim req As Net.HttpWebRequest = CreateSOAPWebRequest()
            Dim xmlDoc As New XmlDocument()

            Dim xmlResult As String = ""

            ' The import runs under en-US with dot separators so any culture-sensitive conversion
            ' uses one fixed convention; the end of the method switches back to es-BO.
            Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")

            Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
            Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ","
            Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
            Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ","


            Using webResponse As Net.WebResponse = req.GetResponse()
                Using rd As New StreamReader(webResponse.GetResponseStream())
                    Dim json = rd.ReadToEnd()
                    ' The endpoint body is wrapped under a registros key so it maps onto
                    ' Response(Of registros); a body [{...},{...}] becomes
                    ' {"registros":[{...},{...}]}.
                    json = "{" + """registros""" + ":" + json + "}"

                    Try
                        Dim path As String

                        ' Keeps a copy of the wrapped response in a Json folder next to the
                        ' executable, one file per run named by day, month, year, hour, minute and
                        ' second; any failure, such as a missing folder, is swallowed so the
                        ' import still continues.
                        path = Application.StartupPath + "\Json\" + "json" + Now.ToString("ddMMyyyyHHmmss") + ".txt"

                        Dim fs1 As FileStream = File.Create(path)

                        'Write some content to the file.
                        Dim info As Byte() = New UTF8Encoding(True).GetBytes(json)
                        fs1.Write(info, 0, info.Length)
                        fs1.Close()
                    Catch ex As Exception
                    End Try

                    ' JsonHelper.ToClass maps the wrapped text onto the nested classes declared at
                    ' the end of this form.
                    Dim MyJsonData As Response(Of registros) = JsonHelper.ToClass(Of Response(Of registros))(json, Nothing)

                    Dim ctlProductoItem As New ctlProductos()

                    For Each item In MyJsonData.registros
                        ' order_id is an Integer converted to text here; this string is the
                        ' ORDER_NO that is stored, matched in the duplicate check, logged with
                        ' errors and passed to the account step.
                        Dim selectedItem As String = item.order_id
                        Dim orden_no As Integer

                        If selectedItem = "435" Then
                            orden_no = 8
                        End If


                        ' Set for every order in the response, duplicates included, so any
                        ' non-empty response makes the end of the method reload the whole grid
                        ' with cargarGrilla.
                        nuevoPedido = True
                        Dim place_time As Date = item.createdAt
                        Dim delivery_time As Date = item.order_details.shipping_date.shippingDate
                        Dim ORDER_DISCOUNT As Double = 0

                        Dim ORDER_TOTAL As Double = item.total
                        ' Difference between the list price and what was charged; when it is
                        ' positive, the plan and extra prices below are scaled down so their sum
                        ' follows the charged total.
                        Dim ORDER_DELIVERY As Double = item.total_original - item.total
                        Dim CHECKOUT_METHOD As String = item.payment_method
                        ' The condition is constant, so every imported order gets ORDER_TYPE "2".
                        Dim ORDER_TYPE As String = If(1 > 0, "2", "1")
                        Dim PICKUP_TIME As Date = item.order_details.shipping_date.shippingDate
                        Dim DELIVERY_NAME As String = item.user.firstname + " " + item.user.lastname
                        ' Apostrophes in the name become backticks because DELIVERY_NAME is
                        ' concatenated into the insert without going through TextoSql.
                        DELIVERY_NAME = DELIVERY_NAME.Replace("'", "`")
                        Dim DELIVERY_PHONE As String = item.phone
                        Dim ORDER_EMAIL As String = item.user.email
                        ' Builds one address line from street, number and apartment; a Nothing
                        ' part concatenates as empty text, so a missing part leaves just its
                        ' label.
                        Dim DELIVERY_ADDRESS_1 As String = item.street + "  , Calle " + item.street_num + " , Depto " + item.apt_num
                        Dim DELIVERY_ADDRESS_2 As String = ""
                        Dim ORDER_NOTE As String = ""
                        ' The feed carries no coordinates, so 0,0 is stored with pin_skipped True;
                        ' the WhatsApp courier message in CellClick later reads PIN_SKIPPED back.
                        Dim LATY_NUM As Double = 0
                        Dim LONX_NUM As Double = 0
                        Dim pin_skipped As Boolean = True
                        Dim Punto_Entrega As String = ""
                        Dim NIT As String = ""
                        Dim BILL_NAME As String = ""

                        Dim MESAREFERENCIA As String = ""

                        ' Duplicate guard: an order already stored with this ORDER_NO for
                        ' PLATAFORMA is not inserted again, so downloading the same order on a
                        ' later run adds no new rows.
                        Dim dtLocalid = BD.ConsultaVer("count(*)", "DeliveryApp", "ORDER_NO='" + selectedItem + "' and Plataforma=" & PLATAFORMA)

                        If dtLocalid.Rows(0)(0) > 0 Then
                            mensajeerror = "Ese pedido ya esta ingresado."
                        Else

                            Dim EM_ID As Double = 0

                            ' Missing or empty billing ids are stored as "0", which the invoice
                            ' button later replaces with the configured no-NIT value.
                            NIT = item.billing_id
                            BILL_NAME = item.billing_name
                            If NIT Is Nothing Then
                                NIT = "0"
                            Else
                                If NIT.Length = 0 Then
                                    NIT = "0"
                                End If
                            End If


                            ' Length caps before insert; an over-long value keeps its first 499,
                            ' 249 or 99 characters, so a 600-character address is stored with 499.
                            If DELIVERY_ADDRESS_1.Length > 500 Then
                                DELIVERY_ADDRESS_1 = DELIVERY_ADDRESS_1.Substring(0, 499)

                            End If
                            If DELIVERY_ADDRESS_2.Length > 250 Then
                                DELIVERY_ADDRESS_2 = DELIVERY_ADDRESS_2.Substring(0, 249)

                            End If
                            If BILL_NAME.Length > 100 Then
                                BILL_NAME = BILL_NAME.Substring(0, 99)

                            End If
                            If DELIVERY_NAME.Length > 100 Then
                                DELIVERY_NAME = DELIVERY_NAME.Substring(0, 99)

                            End If

                            ' Values are positional and must line up one for one with the column
                            ' list in valorCampos. Text goes through TextoSql, dates through
                            ' ArmarFecha, and numbers through Str, which always writes a dot
                            ' decimal. PICKUP_TIME and delivery_time both come from shippingDate,
                            ' so the two date columns hold the same value.
                            Dim valor = PLATAFORMA & "," + "'" + selectedItem + "'" + "," + VariableGeneral.ArmarFecha(place_time) + "," + Str(ORDER_TOTAL - deliveryCI) + "," +
                                        "'" + TextoSql(CHECKOUT_METHOD) + "'" + "," + "'" + ORDER_TYPE + "'" + "," + "'" + DELIVERY_NAME + "'" + "," + "'" + TextoSql(DELIVERY_PHONE) + "'" + "," + "'" + TextoSql(DELIVERY_ADDRESS_1) + "'" + "," +
                                        "'" + DELIVERY_ADDRESS_2 + "'" + "," + "'" + TextoSql(NIT) + "'" + "," + "'" + TextoSql(BILL_NAME) + "'" + "," + VariableGeneral.ArmarFecha(PICKUP_TIME) + "," +
                                        "'" + ORDER_NOTE + "'" + "," + Str(ORDER_DISCOUNT) + "," + VariableGeneral.ArmarFecha(delivery_time) + "," + Str(LATY_NUM) + "," + Str(LONX_NUM) + "," +
                                        VariableGeneral.armarBolean(pin_skipped) + "," + "'" + TextoSql(ORDER_EMAIL) + "'" + "," + Str(deliveryCI)

                            Dim valorCampos = "DeliveryApp(PLATAFORMA, ORDER_NO, PLACE_TIME, ORDER_TOTAL, CHECKOUT_METHOD, ORDER_TYPE, DELIVERY_NAME, DELIVERY_PHONE,DELIVERY_ADDRESS_1,DELIVERY_ADDRESS_2,NIT,BILL_NAME,DELIVERY_TIME,DELIVERY_NOTES,DISCOUNTS,PICKUP_TIME,LATY_NUM,LONX_NUM,pin_skipped,ORDER_EMAIL,DELIVERY_TOTAL)"
                            Dim nuevoid As Integer
                            Dim errores1 As String = ""
                            ' nuevoid receives the new DeliveryApp id, which every detail row
                            ' below references; if the header insert fails no detail rows are
                            ' written, and the order is tried again on the next download because
                            ' the duplicate check still finds nothing.
                            If BD.ConsultaInsertar3(valor, valorCampos, nuevoid, errores1) = False Then
                                mensajeerror = "no guardo la orden!"
                            Else
                                Dim DetalleID As Integer = 0
                                ' insert each products
                                Dim cantidad As Integer = item.order_details.plan.quantity
                                Dim ORDER_SKU = item.order_details.plan._id
                                Dim ORDER_NAME As String
                                Dim idref As String = ""
                                Dim Price As Double = 0
                                Dim discount1 As Double = 0

                                Dim PRICE1 As Double = item.order_details.plan.price
                                If ORDER_DELIVERY > 0 Then
                                    ' Spreads the discount over the plan price using the
                                    ' non-shipping part of each total: price 100, shipping 10,
                                    ' total_original 110, total 99 gives 100 / (110 - 10) * (99 -
                                    ' 10) = 89 and discount1 = 11. If total_original equals
                                    ' shipping the divisor is zero, and Double division yields
                                    ' Infinity or NaN rather than an exception.
                                    PRICE1 = (item.order_details.plan.price / ((item.total_original) - item.order_details.plan.shipping)) * (item.total - item.order_details.plan.shipping)
                                    discount1 = item.order_details.plan.price - PRICE1

                                End If

                                ORDER_NAME = item.order_details.plan.name
                                ' plan.name is declared Double, so ORDER_NAME holds its text form;
                                ' a 0 gives "0", and with quantity 12 the label falls back to
                                ' "Plan 12 comidas".
                                If ORDER_NAME.Length = 0 Or ORDER_NAME = "0" Then
                                    ORDER_NAME = "Plan " + CStr(cantidad) + " comidas"
                                End If

                                valor = "'" + TextoSql(ORDER_SKU) + "'," + Str(1) + ",'" + TextoSql(ORDER_NAME) + "','" + idref + "'," + Str(discount1) +
                                    "," + Str(PRICE1) + "," + nuevoid.ToString

                                valorCampos = "DeliveryApp_Detalle(ORDER_SKU, QUANTITY, ORDER_NAME, ORDER_NOTE, ORDER_DISCOUNT,ORDER_PRICE,DeliveryAppID)"


                                errores1 = ""
                                BD.ConsultaInsertar3(valor, valorCampos, DetalleID, errores1)

                                ' Shipping becomes its own detail line priced at plan.shipping,
                                ' using the code of the non-deleted product named Delivery as its
                                ' SKU.
                                If item.order_details.plan.shipping > 0 Then
                                    'agregar delivery
                                    Dim codigov As String = ""
                                    Dim delivery As DataTable = BD.ConsultaVer("Codigo", "Productos", "Nombre like 'Delivery' and Borrado =" & VariableGeneral.armarBolean(0))
                                    If delivery.Rows.Count > 0 Then
                                        ' A Delivery product without a code only triggers a
                                        ' warning; the line is still inserted with an empty SKU,
                                        ' just as when no such product exists.
                                        If VariableGeneral.NZ(delivery.Rows(0).Item(0).ToString, "").ToString.Length = 0 Then
                                            MsgBox("Delivery no tiene codigo")
                                        Else
                                            codigov = delivery.Rows(0).Item(0)
                                        End If

                                    Else
                                        codigov = ""
                                    End If


                                    valor = "'" + codigov + "'," + CStr(1) + " ,'" + "Delivery" + "',''," + Str(0) + "," +
                                       Str(item.order_details.plan.shipping) + "," + nuevoid.ToString

                                    valorCampos = "DeliveryApp_Detalle(ORDER_SKU,QUANTITY, ORDER_NAME, ORDER_NOTE, ORDER_DISCOUNT,ORDER_PRICE,DeliveryAppID)"
                                    errores1 = ""
                                    BD.ConsultaInsertar3(valor, valorCampos, DetalleID, errores1)
                                End If

                                ' Each meal is stored with its own quantity and with a price and
                                ' discount of 0, since the plan line already carries the charge.
                                For Each comida In item.order_details.meals
                                    ' NZ maps a missing quantity to 0 before the conversion to
                                    ' Integer.
                                    cantidad = CInt(VariableGeneral.NZ(comida.quantity, 0))
                                    ORDER_SKU = comida._id
                                    idref = ""
                                    Price = 0
                                    discount1 = 0
                                    PRICE1 = 0
                                    ORDER_NAME = VariableGeneral.NZ(comida.name, "")
                                    ' Reset so that the sides below attach to the id reported by
                                    ' this meal's insert and not to the id of the previous line.
                                    DetalleID = 0

                                    valor = "'" + TextoSql(ORDER_SKU) + "'," + Str(cantidad) + ",'" + TextoSql(ORDER_NAME) + "','" + idref + "'," + Str(discount1) +
                                        "," + Str(PRICE1) + "," + nuevoid.ToString

                                    valorCampos = "DeliveryApp_Detalle(ORDER_SKU,QUANTITY, ORDER_NAME, ORDER_NOTE, ORDER_DISCOUNT,ORDER_PRICE,DeliveryAppID)"
                                    errores1 = ""
                                    BD.ConsultaInsertar3(valor, valorCampos, DetalleID, errores1)


                                    ' Sides are optional per meal; each becomes a
                                    ' DeliveryApp_Detalle_Combo row with quantity 1 and price 0,
                                    ' linked to its meal through DeliveryApp_DetalleID, which is
                                    ' how textoPedido later nests them under the meal.
                                    If comida.sides IsNot Nothing Then
                                        For Each opcion1 In comida.sides

                                            Dim idop2 = opcion1._id
                                            Dim PRICEBinding As Double = 0
                                            Dim ORDER_NAMEBinding As String = opcion1.name 'cogemos nombre tal como viene de la web, sin traducir

                                            valor = "'" + TextoSql(idop2) + "',1,'" + TextoSql(ORDER_NAMEBinding) + "'," + Str(PRICEBinding) + "," + DetalleID.ToString() + ",0"
                                            valorCampos = "DeliveryApp_Detalle_Combo( ORDER_SKU,QUANTITY, ORDER_NAME, PRICE, DeliveryApp_DetalleID,MODIFICA_PRECIO)"
                                            Dim nuevoidBinding As Integer = 0
                                            errores1 = ""

                                            BD.ConsultaInsertar3(valor, valorCampos, nuevoidBinding, errores1)
                                        Next
                                    End If

                                Next

                                ' Extras carry their own price and quantity; the stored
                                ' ORDER_PRICE is a per-unit price and QUANTITY is the extra's
                                ' quantity.
                                For Each extra In item.order_details.extras

                                    Dim ORDER_SKUExtra = extra._id
                                    Dim CombosIDSExtra = ""
                                    Dim PRICEExtra As Double = extra.price
                                    Dim discountExtra As Double = 0
                                    Dim ORDER_NAMEExtra As String = extra.name
                                    Dim cantidadExtras = extra.quantity

                                    'debe multiplicar la cantidad * su precio. paga es el precio total
                                    If ORDER_DELIVERY > 0 Then

                                        ' Scales the unit price by the same ratio as the plan:
                                        ' price 20, quantity 2, total_original 110, shipping 10,
                                        ' total 99 gives 20 * 2 / 100 * 89 / 2 = 17.8, with
                                        ' discountExtra 2.2. The quantity cancels out, leaving
                                        ' price * (total - shipping) / (total_original -
                                        ' shipping).
                                        PRICEExtra = (extra.price * extra.quantity / (item.total_original - item.order_details.plan.shipping)) * (item.total - item.order_details.plan.shipping) / extra.quantity
                                        discountExtra = extra.price - PRICEExtra
                                    End If


                                    Dim valorExtra = "'" + TextoSql(ORDER_SKUExtra) + "'," + Str(cantidadExtras) + ",'" + TextoSql(ORDER_NAMEExtra) + "','" + CombosIDSExtra + "'," + Str(discountExtra) +
                                        "," + Str(PRICEExtra) + "," + nuevoid.ToString

                                    Dim valorCamposExtras = "DeliveryApp_Detalle(ORDER_SKU,QUANTITY, ORDER_NAME, ORDER_NOTE, ORDER_DISCOUNT,ORDER_PRICE,DeliveryAppID)"
                                    errores1 = ""
                                    BD.ConsultaInsertar3(valorExtra, valorCamposExtras, DetalleID, errores1)
                                Next

                                Dim cuenta As New ctlDetalleCuentaIntermediaria
                                Dim Request As Integer = 0
                                ' Hands the stored order, identified by its order number and
                                ' PLATAFORMA, to ctlDetalleCuentaIntermediaria together with the
                                ' staff id; a problem is reported back through mensajeerror.
                                cuenta.MeterEnLaCuentaDeliveryPlataforma(selectedItem, _meseroId, mensajeerror, Request, PLATAFORMA, "")

                            End If
                        End If
                        ' Problems with an order are logged with its order number and appended to
                        ' lblErrors; Invoke runs the label update on the form's UI thread.
                        If mensajeerror.Length > 0 Then
                            Dim log As New clsLogg
                            log.Insertar("Cargando Web", mensajeerror + " - " + selectedItem, _meseroId)
                            Me.Invoke(New MethodInvoker(Sub() lblErrors.Text += vbCr + mensajeerror))
                        End If
                    Next
                End Using
            End Using

        Catch ex As Exception
            Errores += ex.Message
        End Try
        ' cargarGrilla rebuilds the data source and all colours; when nothing arrived, only the QR
        ' payment colours are refreshed on the rows already shown.
        If nuevoPedido Then
            cargarGrilla()
        Else
            refreshGridwithReloadingQR()
        End If

        If mensajeerror.Length > 0 Then

            Me.Invoke(New MethodInvoker(Sub() lblErrors.Text += vbCr + mensajeerror))
            Dim log As New clsLogg
            log.Insertar("Cargando Web 1 ", mensajeerror, _meseroId)


        End If
        ' Errores holds the text of the exception that ended the download or the import loop.
        If Errores.Length > 0 Then
            Me.Invoke(New MethodInvoker(Sub() lblErrors.Text += vbCr + Errores))
            Dim log As New clsLogg
            log.Insertar("Cargando Web 2 ", Errores, _meseroId)

        End If

        ' Restores the regional format after the import; it runs after the Try block, so it also
        ' follows a caught exception.
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo(CulturaString)

        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."


    End Sub

    ''' <summary>
    ''' Doubles single quotes for SQL literals, so O'Neil becomes O''Neil; Nothing is returned as
    ''' Nothing, which then concatenates as empty text.
    ''' </summary>
    Private Function TextoSql(texto As String) As String
        If texto Is Nothing Then Return texto
        Return texto.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Recolours the Cliente cells by QT_STATE on each TimerColor tick. Row i of a fresh
    ''' getDatatable result is applied to grid row i, which matches only while the grid shows that
    ''' query in the same order, and this is why cargarGrilla makes every column unsortable.
    ''' </summary>
    Public Sub refreshGridwithReloadingQuestTag()

        Try
            ' Without gQuestTag there are no courier states to show, so the timer is switched off
            ' and later ticks stop.
            If VariableGeneral.gQuestTag.Length = 0 Then
                TimerColor.Enabled = False
                TimerColor.Stop()
                Exit Sub

            End If


            Dim APIlogin As New ControlConsumoLib.clsCredencialesAPI
            Dim webRes = APIlogin.getQuestTagOrdenesActivas()

            Dim dtt As DataTable = getDatatable()
            ' Any other state, including NULL mapped to 0 by NZ, leaves the current colour in
            ' place; an index past the grid's last row throws, and the whole refresh ends silently
            ' in the Catch.
            For i = 0 To dtt.Rows.Count - 1
                If VariableGeneral.NZ(dtt.Rows(i).Item("QT_STATE"), 0) = 1 Then
                    dgvPedidos.Rows(i).Cells("Cliente").Style.BackColor = Color.LightBlue
                ElseIf VariableGeneral.NZ(dtt.Rows(i).Item("QT_STATE"), 0) = 2 Then
                    dgvPedidos.Rows(i).Cells("Cliente").Style.BackColor = Color.Yellow
                ElseIf VariableGeneral.NZ(dtt.Rows(i).Item("QT_STATE"), 0) = 3 Then
                    dgvPedidos.Rows(i).Cells("Cliente").Style.BackColor = Color.Orange
                ElseIf VariableGeneral.NZ(dtt.Rows(i).Item("QT_STATE"), 0) = 4 Then
                    dgvPedidos.Rows(i).Cells("Cliente").Style.BackColor = Color.LightGreen
                ElseIf VariableGeneral.NZ(dtt.Rows(i).Item("QT_STATE"), 0) = 5 Then
                    dgvPedidos.Rows(i).Cells("Cliente").Style.BackColor = Color.Blue
                ElseIf VariableGeneral.NZ(dtt.Rows(i).Item("QT_STATE"), 0) = 6 Then
                    dgvPedidos.Rows(i).Cells("Cliente").Style.BackColor = Color.Green
                End If

            Next

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Recolours the PagandoCon cell by the CobrosQR state, again matching query row i to grid row
    ''' i; it does nothing when QR charging is off (gCobrosQR1 = 0).
    ''' </summary>
    Public Sub refreshGridwithReloadingQR()
        Try

            If VariableGeneral.gCobrosQR1 = 0 Then Exit Sub


            Dim QR As New clsQRbnb

            Dim dtt As DataTable = getDatatable()
            For i = 0 To dtt.Rows.Count - 1
                ' Both the normal and the selection back colours are set so that the state stays
                ' visible on the selected row.
                If VariableGeneral.NZ(dtt.Rows(i).Item("QR_STATE"), 0) = 1 Then
                    dgvPedidos.Rows(i).Cells("PagandoCon").Style.BackColor = Color.LightBlue
                    dgvPedidos.Rows(i).Cells("PagandoCon").Style.SelectionBackColor = Color.LightBlue
                ElseIf VariableGeneral.NZ(dtt.Rows(i).Item("QR_STATE"), 0) = 2 Then
                    dgvPedidos.Rows(i).Cells("PagandoCon").Style.BackColor = Color.LightGreen
                    dgvPedidos.Rows(i).Cells("PagandoCon").Style.SelectionBackColor = Color.LightGreen
                ElseIf VariableGeneral.NZ(dtt.Rows(i).Item("QR_STATE"), 0) = 3 Then
                    dgvPedidos.Rows(i).Cells("PagandoCon").Style.BackColor = Color.LightGray
                    dgvPedidos.Rows(i).Cells("PagandoCon").Style.SelectionBackColor = Color.LightGray
                End If

            Next

        Catch ex As Exception

        End Try
    End Sub
    Private Sub butComparar_Click(sender As Object, e As EventArgs) Handles butComparar.Click
        Dim control As New frmCheckProductosTelbeTec
        control.Show()
    End Sub
    ''' <summary>
    ''' Single query behind the grid: orders of PLATAFORMA placed from the picker's date-time to 24
    ''' hours later, newest first. The courier name comes from Meseros and the QR state from
    ''' CobrosQR through left joins, so orders with neither still appear. With the default 08:00,
    ''' the window runs from 08:00 that day to 08:00 the next.
    ''' </summary>
    Public Function getDatatable() As DataTable

        Return BD.ConsultaVer("DeliveryApp.DELIVERYID,  DELIVERY_NAME AS Cliente, DELIVERY_PHONE as Telefono, CHECKOUT_METHOD as PagandoCon, ORDER_NO as Nro, DELIVERY_TIME as FechaEntrega, ORDER_TOTAL as Total, DELIVERY_TOTAL as Delivery, NIT + ' - ' + BILL_NAME as Factura, DELIVERY_ADDRESS_1 as Direccion, laty_num, lonx_num, Meseros.Nombre as Repartidor1, QT_ID, QT_STATE, CobrosQR.Estado as QR_STATE", "(DeliveryApp left join Meseros on Meseros.MeseroID =DeliveryApp.REPARTIDOR_ID) left join CobrosQR on CobrosQR.DeliveryId=DeliveryApp.DeliveryId", "PLATAFORMA=" & PLATAFORMA & " and PLACE_TIME between " & VariableGeneral.ArmarFecha(dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(dtpDesdeDate.Value.AddDays(1)), "PLACE_TIME desc")
    End Function
    ''' <summary>
    ''' Reloads the grid from getDatatable and recolours every row by pick-up, courier state, QR
    ''' state and payment text; only the first call also sets up the columns.
    ''' </summary>
    Public Sub cargarGrilla()


        Dim APIlogin As New clsCredencialesAPI

        Dim webres = APIlogin.getQuestTagOrdenesActivas()

        dgvPedidos.DataSource = getDatatable()

        If loading1 Then
            ' Style 260 adds a Repartidor button column shown first; CellClick uses clicks on it
            ' to assign a courier.
            If configuration.gStyleBoliches1 = 260 Then

                Dim btnColumn2 As New DataGridViewButtonColumn()
                btnColumn2.Name = "Repartidor"
                dgvPedidos.Columns.Add(btnColumn2)
                dgvPedidos.Columns("Repartidor").HeaderText = "Repart."
                dgvPedidos.Columns("Repartidor").Width = 80
                dgvPedidos.Columns("Repartidor").DisplayIndex = 0

            End If
            ' Hidden columns stay in the data source because the click handlers and colour
            ' refreshes read them by name.
            dgvPedidos.Columns("Nro").Visible = True
            dgvPedidos.Columns("QR_STATE").Visible = False
            dgvPedidos.Columns("QT_STATE").Visible = False
            dgvPedidos.Columns("QT_ID").Visible = False
            dgvPedidos.Columns("Repartidor1").Visible = False
            dgvPedidos.Columns("DELIVERYID").Visible = False
            dgvPedidos.Columns("laty_num").Visible = False
            dgvPedidos.Columns("lonx_num").Visible = False

            For j = 0 To dgvPedidos.Columns.Count - 1

                ' Sorting is disabled so grid row indexes keep matching getDatatable row indexes,
                ' which the two refresh methods rely on.
                dgvPedidos.Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable

            Next

            loading1 = False
        End If


        For i = 0 To dgvPedidos.Rows.Count - 1
            ' Pick-up orders are recognised by the fixed address text "Recogera en local", which
            ' CellClick also checks before offering couriers; a courier-state colour set below
            ' replaces this pink.
            If CStr(dgvPedidos.Rows(i).Cells("Direccion").Value.ToString) = "Recogera en local" Then
                dgvPedidos.Rows(i).Cells("Cliente").Style.BackColor = Color.LightPink
                dgvPedidos.Rows(i).Cells("Cliente").Style.SelectionBackColor = Color.LightPink
            End If

            ' Copies the assigned courier name from the hidden joined column into the visible
            ' button cell; a DBNull gives an empty string and leaves the button blank.
            If dgvPedidos.Rows(i).Cells("Repartidor1").Value.ToString.Length > 0 Then
                dgvPedidos.Rows(i).Cells("Repartidor").Value = dgvPedidos.Rows(i).Cells("Repartidor1").Value
            End If

            ' NZ turns a NULL state into 0, which matches no branch and leaves the earlier colour.
            If VariableGeneral.NZ(dgvPedidos.Rows(i).Cells("QT_STATE").Value, 0) = 1 Then
                dgvPedidos.Rows(i).Cells("Cliente").Style.BackColor = Color.LightBlue
                dgvPedidos.Rows(i).Cells("Cliente").Style.SelectionBackColor = Color.LightBlue
            ElseIf VariableGeneral.NZ(dgvPedidos.Rows(i).Cells("QT_STATE").Value, 0) = 2 Then
                dgvPedidos.Rows(i).Cells("Cliente").Style.BackColor = Color.Yellow
                dgvPedidos.Rows(i).Cells("Cliente").Style.SelectionBackColor = Color.Yellow
            ElseIf VariableGeneral.NZ(dgvPedidos.Rows(i).Cells("QT_STATE").Value, 0) = 3 Then
                dgvPedidos.Rows(i).Cells("Cliente").Style.BackColor = Color.Orange
                dgvPedidos.Rows(i).Cells("Cliente").Style.SelectionBackColor = Color.Orange
            ElseIf VariableGeneral.NZ(dgvPedidos.Rows(i).Cells("QT_STATE").Value, 0) = 4 Then
                dgvPedidos.Rows(i).Cells("Cliente").Style.BackColor = Color.LightGreen
                dgvPedidos.Rows(i).Cells("Cliente").Style.SelectionBackColor = Color.LightGreen
            ElseIf VariableGeneral.NZ(dgvPedidos.Rows(i).Cells("QT_STATE").Value, 0) = 5 Then
                dgvPedidos.Rows(i).Cells("Cliente").Style.BackColor = Color.Green
                dgvPedidos.Rows(i).Cells("Cliente").Style.SelectionBackColor = Color.Green
            ElseIf VariableGeneral.NZ(dgvPedidos.Rows(i).Cells("QT_STATE").Value, 0) = 6 Then
                dgvPedidos.Rows(i).Cells("Cliente").Style.BackColor = Color.Gray
                dgvPedidos.Rows(i).Cells("Cliente").Style.SelectionBackColor = Color.Gray
            End If


            If VariableGeneral.NZ(dgvPedidos.Rows(i).Cells("QR_STATE").Value, 0) = 1 Then
                dgvPedidos.Rows(i).Cells("PagandoCon").Style.BackColor = Color.LightBlue
                dgvPedidos.Rows(i).Cells("PagandoCon").Style.SelectionBackColor = Color.LightBlue
            ElseIf VariableGeneral.NZ(dgvPedidos.Rows(i).Cells("QR_STATE").Value, 0) = 2 Then
                dgvPedidos.Rows(i).Cells("PagandoCon").Style.BackColor = Color.LightGreen
                dgvPedidos.Rows(i).Cells("PagandoCon").Style.SelectionBackColor = Color.LightGreen
            ElseIf VariableGeneral.NZ(dgvPedidos.Rows(i).Cells("QR_STATE").Value, 0) = 3 Then
                dgvPedidos.Rows(i).Cells("PagandoCon").Style.BackColor = Color.LightGray
                dgvPedidos.Rows(i).Cells("PagandoCon").Style.SelectionBackColor = Color.LightGray

            End If

            ' Checked after the QR colours, so a Rechazado or Perdido payment text replaces any QR
            ' state colour on the same cell.
            If VariableGeneral.NZ(dgvPedidos.Rows(i).Cells("PagandoCon").Value, "") = "Rechazado" Then
                dgvPedidos.Rows(i).Cells("PagandoCon").Style.BackColor = Color.Red
                dgvPedidos.Rows(i).Cells("PagandoCon").Style.SelectionBackColor = Color.Red

            ElseIf VariableGeneral.NZ(dgvPedidos.Rows(i).Cells("PagandoCon").Value, "") = "Perdido" Then
                dgvPedidos.Rows(i).Cells("PagandoCon").Style.BackColor = Color.Tomato
                dgvPedidos.Rows(i).Cells("PagandoCon").Style.SelectionBackColor = Color.Tomato

            End If

        Next


    End Sub


    ''' <summary>
    ''' Shows the order contents for the current row, then acts on the column that was
    ''' double-clicked: Telefono opens WhatsApp to the customer, and PagandoCon with Transferencia
    ''' sends a transfer charge message. The first Try ignores any failure so the second part still
    ''' runs.
    ''' </summary>
    Private Sub dgvPedidos_double_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedidos.CellDoubleClick
        Dim deliveryID = 0
        Try
            If dgvPedidos.CurrentRow Is Nothing Then Exit Sub

            Dim fila As Integer = dgvPedidos.CurrentRow.Index
            deliveryID = VariableGeneral.NZ(dgvPedidos.Rows(fila).Cells("deliveryID").Value, 0)
            textoPedido(deliveryID)

        Catch ex As Exception
        End Try

        Try
            ' Header double-clicks (row -1) stop here, after the order text has already been
            ' updated.
            If e.RowIndex = -1 Then Exit Sub
            Dim senderGrid As DataGridView = New DataGridView
            senderGrid = CType(sender, DataGridView)
            Select Case senderGrid.Columns(e.ColumnIndex).Name

                Case "Telefono"
                    Dim telefono As String = CStr(senderGrid.Rows(e.RowIndex).Cells("telefono").Value)
                    PropiedadesGenerales.enviarWhatsapp(telefono, "", False)

                Case "PagandoCon"
                    If senderGrid.Rows(e.RowIndex).Cells("PagandoCon").Value.ToString = "Transferencia" Then
                        Dim total As Double = senderGrid.Rows(e.RowIndex).Cells("Total").Value
                        Dim telefono As String = senderGrid.Rows(e.RowIndex).Cells("telefono").Value
                        Dim cliente As String = senderGrid.Rows(e.RowIndex).Cells("Cliente").Value

                        Dim deliveryCI = CDbl(VariableGeneral.NZ(senderGrid.Rows(e.RowIndex).Cells("Delivery").Value, 0))
                        ' With QR charging on, no transfer message is sent and only a warning is
                        ' shown.
                        If VariableGeneral.gCobrosQR1 > 0 Then
                            MsgBox("no deberia tener")
                        Else
                            PropiedadesGenerales.enviarWhatsappCobroTransferencia(cliente, telefono, total, deliveryCI, _DatosBancarios)

                        End If

                    End If
            End Select
        Catch ex As Exception
            MsgBox("1. CelldoubleClick- " + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' A single click shows the order contents and, on the Repartidor button column, assigns a
    ''' courier. Orders linked to the courier app (gQuestTag set and QT_ID &gt; 0) go through the
    ''' API when the chosen staff member has an app id, and every other case falls through to a
    ''' WhatsApp message to the chosen courier.
    ''' </summary>
    Private Sub dgvPedidos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedidos.CellClick
        Dim deliveryID = 0
        Try
            If dgvPedidos.CurrentRow Is Nothing Then Exit Sub

            Dim fila As Integer = dgvPedidos.CurrentRow.Index
            ' Grid column lookup by name ignores case, so "deliveryID" reaches the DELIVERYID
            ' column and "telefono" reaches Telefono.
            deliveryID = VariableGeneral.NZ(dgvPedidos.Rows(fila).Cells("deliveryID").Value, 0)
            textoPedido(deliveryID)

        Catch ex As Exception
        End Try

        Try
            If e.RowIndex = -1 Then Exit Sub
            Dim senderGrid As DataGridView = New DataGridView
            senderGrid = CType(sender, DataGridView)
            Select Case senderGrid.Columns(e.ColumnIndex).Name
                Case "Repartidor"
                    ' Pick-up orders need no courier, so the assignment stops here.
                    If senderGrid.Rows(e.RowIndex).Cells("Direccion").Value.ToString = "Recogera en local" Then
                        MsgBox("El cliente recogera en el local")
                        Exit Sub
                    End If

                    ' Starts True so that, when gQuestTag is empty, the WhatsApp path is taken.
                    Dim pidepormenosgrande As Boolean = True

                    If VariableGeneral.gQuestTag.Length > 0 Then
                        If VariableGeneral.NZ(senderGrid.Rows(e.RowIndex).Cells("QT_ID").Value, 0) > 0 Then
                            Dim frmMeseros4 As New frmSeleccionarMesero
                            frmMeseros4.Text = "Seleccionar Repartidor con App"
                            frmMeseros4._soloRepartidores = True
                            frmMeseros4._soloApp = True
                            frmMeseros4.ShowDialog()

                            Dim mesero As New ctlMeseros
                            mesero.SetMeseroID(frmMeseros4._MeseroID)
                            ' getqtID gives the chosen staff member's app id; 0 means they have
                            ' none, which sends the flow to the WhatsApp path with a second
                            ' selection dialog.
                            Dim QTid = mesero.getqtID()

                            If QTid > 0 Then
                                ' NZ turns an empty courier into 0, whose text has length 1, so
                                ' only names of two or more characters count as already assigned.
                                If VariableGeneral.NZ(senderGrid.Rows(e.RowIndex).Cells("Repartidor1").Value, 0).ToString.Length > 1 Then
                                    MsgBox("Ya fue asignado un repartidor")
                                Else
                                    Dim APIlogin As New clsCredencialesAPI
                                    ' The API assignment, the grid cell and REPARTIDOR_ID are
                                    ' updated together so that the grid matches the stored
                                    ' courier.
                                    APIlogin.asignarRepartidorAPedido(CStr(senderGrid.Rows(e.RowIndex).Cells("QT_ID").Value), QTid)
                                    senderGrid.Rows(e.RowIndex).Cells("Repartidor").Value = frmMeseros4._MeseroNombre
                                    BD.ConsultaModificar("DeliveryApp", "REPARTIDOR_ID=" & frmMeseros4._MeseroID, "DeliveryID=" & deliveryID)


                                End If
                                frmMeseros4.Dispose()
                                frmMeseros4 = Nothing

                                pidepormenosgrande = False
                            Else
                                pidepormenosgrande = True
                            End If


                        Else
                            pidepormenosgrande = True
                        End If
                    End If

                    If pidepormenosgrande Then

                        Dim frmMeseros As New frmSeleccionarMesero
                        frmMeseros.Text = "Seleccionar Repartidor por whatsapp"
                        frmMeseros._soloRepartidores = True

                        frmMeseros.ShowDialog()

                        senderGrid.Rows(e.RowIndex).Cells("Repartidor").Value = frmMeseros._MeseroNombre
                        Dim total As Double = senderGrid.Rows(e.RowIndex).Cells("Total").Value
                        Dim telefono As String = senderGrid.Rows(e.RowIndex).Cells("telefono").Value
                        Dim cliente As String = senderGrid.Rows(e.RowIndex).Cells("Cliente").Value
                        Dim direccion As String = senderGrid.Rows(e.RowIndex).Cells("Direccion").Value
                        Dim laty_num As String = senderGrid.Rows(e.RowIndex).Cells("laty_num").Value
                        Dim lonx_num As String = senderGrid.Rows(e.RowIndex).Cells("lonx_num").Value
                        Dim deliveryCI = CDbl(VariableGeneral.NZ(senderGrid.Rows(e.RowIndex).Cells("Delivery").Value, 0))
                        Dim pagandoCon As String = senderGrid.Rows(e.RowIndex).Cells("PagandoCon").Value
                        Dim fechaEntrega As Date = senderGrid.Rows(e.RowIndex).Cells("FechaEntrega").Value

                        Dim MeseroID = frmMeseros._MeseroID
                        ' PIN_SKIPPED is read fresh from DeliveryApp; the import always stores it
                        ' as True because the feed carries no coordinates.
                        Dim dt123 = BD.ConsultaVer("PIN_SKIPPED", "DeliveryApp", "DeliveryID=" & deliveryID)

                        Dim pin_skipped As Boolean = CBool(VariableGeneral.NZ(dt123.Rows(0).Item(0), False))


                        BD.ConsultaModificar("DeliveryApp", "REPARTIDOR_ID=" & frmMeseros._MeseroID, "DeliveryID=" & deliveryID)


                        ' Sends the chosen courier the amount, customer, phone, address,
                        ' coordinates, delivery charge, payment method, pin flag and delivery date
                        ' read from the row above.
                        PropiedadesGenerales.enviarWhatsappRepartidor(MeseroID, total, telefono, cliente, direccion, laty_num, lonx_num, 0, deliveryCI, pagandoCon, pin_skipped, fechaEntrega)

                        frmMeseros.Dispose()
                        frmMeseros = Nothing
                    End If

            End Select
        Catch ex As Exception
            MsgBox("1. CellClick- " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the plain-text order summary in txtPedido from the detail rows and their side rows.
    ''' Rows come ordered by detail id, so each item's sides are consecutive; a change of
    ''' DeliveryDetalleID starts a new item after a dashed separator, and one more separator closes
    ''' the list, which is all that shows for an order without lines.
    ''' </summary>
    Public Sub textoPedido(deliveryID As Integer)

        Dim dt As DataTable = BD.ConsultaVer("DeliveryApp_detalle.DeliveryDetalleID, DeliveryApp_detalle.QUANTITY, DeliveryApp_detalle.ORDER_NAME, DeliveryApp_detalle.ORDER_NOTE, DeliveryApp_Detalle_Combo.QUANTITY AS CANT_OPCIONES, DeliveryApp_Detalle_Combo.ORDER_NAME AS Opciones, DeliveryApp_Detalle_Combo.Price ", _
                                         " DeliveryApp_detalle LEFT JOIN DeliveryApp_Detalle_Combo ON DeliveryApp_detalle.DeliveryDetalleID = DeliveryApp_Detalle_Combo.DeliveryApp_DetalleID ", "DeliveryApp_detalle.DeliveryAppID = " & deliveryID, "DeliveryApp_detalle.DeliveryDetalleID")

        Dim resultado As String = ""
        Dim itemActual As Integer = 0
        For i = 0 To dt.Rows.Count - 1
            Dim row As System.Data.DataRow = dt.Rows(i)
            If i = 0 Then
                ' Str pads non-negative numbers with a leading space, so quantity 2 prints as " 2x
                ' " followed by the name.
                resultado &= Str(row("Quantity")) + "x  " & row("ORDER_NAME") & vbCrLf

                ' Rows without a side get NULL from the left join; NZ maps that to -1, so no
                ' option line is printed.
                If VariableGeneral.NZ(row("CANT_OPCIONES"), -1) > 0 Then
                    ' A side with a positive price adds " | Extra" and the price; imported sides
                    ' are stored with price 0, so they print without it.
                    resultado &= "    - " + Str(row("CANT_OPCIONES")) + "  " & row("Opciones") & If(row("price") > 0, " | Extra " & row("price"), "") & vbCrLf
                End If
                itemActual = row("DeliveryDetalleID")
            Else

                If itemActual <> row("DeliveryDetalleID") Then
                    resultado += "--------------------------------------" + vbCrLf
                    resultado &= Str(row("Quantity")) + "x  " & row("ORDER_NAME") & vbCrLf
                    itemActual = row("DeliveryDetalleID")
                    If Not row("ORDER_NOTE").ToString.Length = 0 Then
                        resultado &= "    * " & row("ORDER_NOTE") & vbCrLf
                    End If

                End If
                If VariableGeneral.NZ(row("CANT_OPCIONES"), -1) > 0 Then
                    resultado &= "    - " + Str(row("CANT_OPCIONES")) + "  " & row("Opciones") & If(row("price") > 0, " | Extra " & row("price"), "") & vbCrLf
                End If


            End If
        Next
        resultado += "--------------------------------------" + vbCrLf

        txtPedido.Text = resultado

    End Sub

    ''' <summary>
    ''' Changing the date reloads the grid for the new 24-hour window.
    ''' </summary>
    Private Sub dtpDesdeDate_ValueChanged(sender As Object, e As EventArgs) Handles dtpDesdeDate.ValueChanged

        cargarGrilla()

    End Sub
    ''' <summary>
    ''' Double-clicking the printer label opens the printer settings for the current printer id.
    ''' </summary>
    Private Sub lblImpresora_DoubleClick(sender As Object, e As EventArgs) Handles lblImpresora.DoubleClick
        Dim frmcarga As New FrmEntImpresoras
        frmcarga.CargarDato(ctlImp.getImpresoraID())
        frmcarga.ShowDialog()
    End Sub


    Private Sub TimerColor_Tick(sender As Object, e As EventArgs) Handles TimerColor.Tick
        refreshGridwithReloadingQuestTag()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles butonPedirMoto.Click
        Dim pedirMoto As New frmSolicitarMoto
        pedirMoto.ShowDialog()

    End Sub

    ''' <summary>
    ''' Issues physical invoices for the chosen date, and a date other than today needs
    ''' confirmation. Only visits marked enmesa and linked to a DeliveryApp order are taken, with
    ''' HoraRecoger between midnight and 23:59; pago and debe are summed per visit.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click

        If Not dtpDesdeDate.Value.Date = Today Then
            Dim result = MsgBox("Desea emitir las facturas de los pedidos a entregar el día " + dtpDesdeDate.Value.Date, MsgBoxStyle.YesNo, "Facturar ")
            If result = MsgBoxResult.Yes Then
            Else
                Exit Sub
            End If
        End If
        Dim numeroDeFactura As String = ""
        Dim dt As DataTable = BD.ConsultaVer("Visitas.Id, ParaLLevar.NIT, NombreFactura, HoraRecoger, " & " sum(pago) as pago, sum(debe) as debe",
                                            "ParaLLevar INNER JOIN Visitas ON Visitas.ParaLlevarID = ParaLLevar.ParaLlevarID" & vbCrLf & "                                             INNER JOIN DetalleCuenta ON Visitas.ID = DetalleCuenta.VisitaID inner join DeliveryApp on  Visitas.ID = DeliveryApp.VISITA_ID ",
                                             "  enmesa= " & VariableGeneral.armarBolean(1) & " and HoraRecoger between " & VariableGeneral.ArmarFecha(dtpDesdeDate.Value.Date) & " and " & VariableGeneral.ArmarFecha(dtpDesdeDate.Value.Date.AddHours(23).AddMinutes(59)),
                                             "Visitas.Id", "Visitas.Id, ParaLLevar.NIT, NombreFactura, HoraRecoger")
        Dim varl As New ctlDetalleCuentaIntermediaria
        Dim visita As New ctlVisitas
        Dim resultado As String = ""
        Dim impresora As String = ctlImp.DevolverImprimirFacturaFisico
        Dim billnamecliente As String
        Dim nitcliente As String
        Dim pendienteCobro As Boolean = False
        For i = 0 To dt.Rows.Count - 1
            ' A visit that still owes anything is not invoiced; the user is told once at the end
            ' to settle those first.
            If dt.Rows(i).Item("debe") > 0 Then
                pendienteCobro = True
            Else
                visita.SetID(dt.Rows(i).Item("id"))
                visita.Ocupar1(False)

                Dim impresorab As New ctlImpresoras
                nitcliente = ""
                billnamecliente = ""

                ' An empty or "0" NIT, which is what the import stores when no billing id was
                ' sent, is replaced by the configured no-NIT value; an empty name gets the
                ' configured no-name value.
                If dt.Rows(i).Item("NIT") = "" Or dt.Rows(i).Item("NIT") = "0" Then
                    nitcliente = VariableGeneral._sinNit2
                Else
                    nitcliente = dt.Rows(i).Item("NIT")

                End If


                If dt.Rows(i).Item("NombreFactura") = "" Then
                    billnamecliente = VariableGeneral._SinNombre2
                Else
                    billnamecliente = dt.Rows(i).Item("NombreFactura")

                End If
                ' Invoices the total paid for the visit on the physical invoice printer; resultado
                ' is passed to the call, and on failure an error text is appended and shown at the
                ' end.
                If Not varl.SaveFacturaFisicaFSV(nitcliente, billnamecliente, dt.Rows(i).Item("pago"), 0, visita.GetID(), impresora, Nothing, resultado, 0, 0, _meseroId) Then

                    resultado += "error factura " + resultado

                End If

            End If

        Next
        If pendienteCobro Then
            MsgBox("Hay cuentas con cobro pendiente, debe gestionarlas primero")
        End If
        If resultado.Length > 0 Then
            MsgBox(resultado)
        Else
            MsgBox("Termino")
        End If
    End Sub

    ''' <summary>
    ''' Prints the outstanding account for every visit picked up on the chosen date on the account
    ''' printer, under the current staff member's name; unlike invoicing, there is no enmesa or
    ''' DeliveryApp filter here.
    ''' </summary>
    Private Sub butCuentas_Click(sender As Object, e As EventArgs) Handles butCuentas.Click
        If Not dtpDesdeDate.Value.Date = Today Then
            Dim result = MsgBox("Desea emitir las cuentas de los pedidos a entregar el día " + dtpDesdeDate.Value.Date, MsgBoxStyle.YesNo, "Facturar ")
            If result = MsgBoxResult.Yes Then
            Else
                Exit Sub
            End If
        End If

        Dim dt As DataTable = BD.ConsultaVer("Visitas.Id,ParaLLevar.ParaLlevarID, ParaLLevar.Nombre",
                                            "ParaLLevar INNER JOIN Visitas ON Visitas.ParaLlevarID = ParaLLevar.ParaLlevarID ",
                                             "  HoraRecoger between " & VariableGeneral.ArmarFecha(dtpDesdeDate.Value.Date) & " and " & VariableGeneral.ArmarFecha(dtpDesdeDate.Value.Date.AddHours(23).AddMinutes(59)),
                                             "Visitas.Id")
        Dim varl As New ctlDetalleCuentaIntermediaria
        Dim visita As New ctlVisitas


        Dim resultado As String = ""


        Dim impresora As String = ctlImp.devolverImpresoraCuentaFisico
        Dim billnamecliente As String
        Dim nitcliente As String
        Dim pendienteCobro As Boolean = False
        For i = 0 To dt.Rows.Count - 1
            Dim mesero As New ctlMeseros
            mesero.SetMeseroID(_meseroId)
            Dim varl3 As New ctlDetalleCuenta
            ' ToReturnDeudaFaltanteFromVisitaParaAndroid supplies the outstanding lines for the
            ' visit, and printCuentaTotalAndroid prints them under the customer name from
            ' ParaLLevar.
            ImprimiendoComandas.printCuentaTotalAndroid(varl3.ToReturnDeudaFaltanteFromVisitaParaAndroid(dt.Rows(i).Item("id"), True), dt.Rows(i).Item("Nombre"), mesero.devolverNombre(), True, 0, True, dt.Rows(i).Item("id"), dt.Rows(i).Item("ParaLlevarID"), 0, "", Now)
        Next
        If resultado.Length > 0 Then
            MsgBox(resultado)
        Else
            MsgBox("Termino")
        End If
    End Sub

    ''' <summary>
    ''' Shape of one order in the feed; Newtonsoft maps each JsonProperty name onto its property and
    ''' leaves properties missing from the JSON at their defaults.
    ''' </summary>
    Public Class registros
        Public Sub New()
        End Sub
        <JsonProperty("country")>
        Public Property country As String
        <JsonProperty("status")>
        Public Property status As String
        ''' <summary>
        ''' Numeric in the feed; a value that cannot be read as a number makes deserialization
        ''' throw, which ends the whole import.
        ''' </summary>
        <JsonProperty("order_id")>
        Public Property order_id As Integer
        <JsonProperty("billing_name")>
        Public Property billing_name As String
        <JsonProperty("billing_id")>
        Public Property billing_id As String
        <JsonProperty("phone")>
        Public Property phone As String
        <JsonProperty("street")>
        Public Property street As String
        <JsonProperty("street_num")>
        Public Property street_num As String
        <JsonProperty("apt_num")>
        Public Property apt_num As String
        <JsonProperty("city")>
        Public Property city As String
        <JsonProperty("payment_method")>
        Public Property payment_method As String
        ''' <summary>
        ''' total is what was charged and total_original the list price; their difference drives the
        ''' price scaling in ProcesarPedidos.
        ''' </summary>
        <JsonProperty("total")>
        Public Property total As Double
        <JsonProperty("total_original")>
        Public Property total_original As Double
        <JsonProperty("createdAt")>
        Public Property createdAt As Date
        <JsonProperty("coupon")>
        Public Property coupon As coupon
        <JsonProperty("order_details")>
        Public Property order_details As order_details
        <JsonProperty("user")>
        Public Property user As user


    End Class

    ''' <summary>
    ''' Contents of an order: meals and extras are arrays, and plan is the single purchased plan
    ''' whose price and shipping become the main and delivery detail lines.
    ''' </summary>
    Public Class order_details
        Public Sub New()
        End Sub
        <JsonProperty("meals")>
        Public Property meals() As meals()

        <JsonProperty("extras")>
        Public Property extras() As extras()
        <JsonProperty("plan")>
        Public Property plan As plan
        <JsonProperty("shipping_date")>
        Public Property shipping_date As shipping_date


    End Class

    Public Class meals
        Public Sub New()
        End Sub
        <JsonProperty("_id")>
        Public Property _id As String

        ''' <summary>
        ''' May be absent for a meal; ProcesarPedidos checks for Nothing before looping over it.
        ''' </summary>
        <JsonProperty("sides")>
        Public Property sides() As sides()

        <JsonProperty("name")>
        Public Property name As String
        <JsonProperty("quantity")>
        Public Property quantity As Integer
    End Class
    Public Class sides
        Public Sub New()
        End Sub
        <JsonProperty("_id")>
        Public Property _id As String

        <JsonProperty("type")>
        Public Property type As String
        <JsonProperty("name")>
        Public Property name As String
        <JsonProperty("price")>
        Public Property price As Double
    End Class
    Public Class extras
        Public Sub New()
        End Sub
        <JsonProperty("_id")>
        Public Property _id As String

        <JsonProperty("type")>
        Public Property type As String
        <JsonProperty("name")>
        Public Property name As String
        <JsonProperty("price")>
        Public Property price As Double
        <JsonProperty("quantity")>
        Public Property quantity As Integer
    End Class

    Public Class plan
        Public Sub New()
        End Sub
        <JsonProperty("_id")>
        Public Property _id As String

        <JsonProperty("quantity")>
        Public Property quantity As Integer
        <JsonProperty("price")>
        Public Property price As Double
        ''' <summary>
        ''' Declared Double, so a JSON number maps directly, and the default 0 triggers the "Plan N
        ''' comidas" label.
        ''' </summary>
        <JsonProperty("name")>
        Public Property name As Double
        <JsonProperty("shipping")>
        Public Property shipping As Double
    End Class

    ''' <summary>
    ''' shippingDate supplies both the pickup and the delivery time stored for the order.
    ''' </summary>
    Public Class shipping_date
        Public Sub New()
        End Sub
        <JsonProperty("_id")>
        Public Property _id As String

        <JsonProperty("shippingDate")>
        Public Property shippingDate As Date

    End Class

    ''' <summary>
    ''' Customer fields; first and last name are joined with a space to form DELIVERY_NAME, and
    ''' email is stored as ORDER_EMAIL.
    ''' </summary>
    Public Class user
        Public Sub New()
        End Sub


        <JsonProperty("firstname")>
        Public Property firstname As String
        <JsonProperty("lastname")>
        Public Property lastname As String
        <JsonProperty("email")>
        Public Property email As String
    End Class


    Public Class coupon
        Public Sub New()
        End Sub
        <JsonProperty("_id")>
        Public Property _id As String

        <JsonProperty("isPercent")>
        Public Property isPercent As Boolean
        <JsonProperty("code")>
        Public Property code As String
        <JsonProperty("amount")>
        Public Property amount As Double
    End Class


    ''' <summary>
    ''' Wrapper that matches the registros key ProcesarPedidos adds around the raw response; TModel
    ''' As Class limits it to reference types.
    ''' </summary>
    Public Class Response(Of TModel As Class)
        Public Sub New()
        End Sub
        <JsonProperty("registros")>
        Public Property registros() As IList(Of TModel)
    End Class
End Class
