' Polls a folder beside the program for order XML files and turns each order into a visit with
' product lines in the database, then opens the invoice form for it. The start button enables
' Timer1 and runs tick at once. Each tick uses the processing flag to skip a run while one is in
' progress, and chooses procesarZendatec or procesarTelteLix from the value of gStyleBoliches1.
' Both processors follow the same path: parse the file into the nested XML classes, move
' unreadable files to .xmlError and delete parsed ones, skip order numbers already found in
' Visitas, store the visit and its lines, and show frmFacturacion1 modally. The identifier in
' _meseroIDlogged is read once, when the form is built, and is passed as the user of every visit
' and line.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Xml.Serialization
Imports System.Xml
Imports ControlConsumoLib
Imports ConfigRennelor

Public Class frmZendatec
    ''' <summary>
    ''' Set by tick for the length of one pass so that a tick arriving meanwhile returns without
    ''' starting a second pass over the same files.
    ''' </summary>
    Private processing As Boolean = False
    ''' <summary>
    ''' Filled in the Load handler from ctlImpresoras.DevolverImprimirFacturaFisico.
    ''' </summary>
    Private FactImpresoraFisico As String = ""

    ''' <summary>
    ''' Takes the first cell of the first row that ConsultaVer returns for MeseroID over meseros,
    ''' once per form instance; if no row comes back, Rows(0) throws while the form is being
    ''' created.
    ''' </summary>
    Private ReadOnly _meseroIDlogged As Integer = ControlConsumoLib.BD.ConsultaVer("MeseroID", "meseros").Rows(0)(0)

    Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs tick directly after starting the timer, so the first pass does not wait a full
    ''' interval. Disabling the button keeps a second click from starting the timer again.
    ''' </summary>
    Private Sub butstart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butstart.Click
        Timer1.Enabled = True
        Timer1.Start()
        tick()
        butstart.Enabled = False
    End Sub

    ''' <summary>
    ''' Each interval runs the same guarded pass as the start button.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        tick()
    End Sub

    ''' <summary>
    ''' Returns at once while a pass is running. Otherwise it stamps the title with the time of this
    ''' pass and runs the processor for the configured style.
    ''' </summary>
    Sub tick()
        If processing Then Return

        processing = True
        Me.Text = "Welravio - Reviso  : " & Now()

        ' Only 271 and 511 do any work; any other value of gStyleBoliches1 just refreshes the
        ' title on each tick.
        If gStyleBoliches1 = 271 Then
            procesarZendatec()
        ElseIf gStyleBoliches1 = 511 Then
            procesarTelteLix()
        End If
        processing = False
    End Sub

    ''' <summary>
    ''' Handles every .xml file found in one pass, in the order GetFiles returns them. A file is
    ''' parsed, then deleted, and then stored as a visit with its lines. When the order has a
    ''' positive total, an invoice dialog is shown before the next file is taken.
    ''' </summary>
    Sub procesarZendatec()
        ' Only .xml files directly in the Zendatec folder under the program folder are read;
        ' subfolders and renamed .xmlError files are ignored.
        For Each Archivo As String In My.Computer.FileSystem.GetFiles(Application.StartupPath & "\Zendatec", FileIO.SearchOption.SearchTopLevelOnly, "*.xml")
            ' A new ctlProductos for each file. The default product type is the first cell of the
            ' first row from devolverTiposProductosPorDescripcion1, and it is given to every
            ' product this file creates.
            Dim ctlPro As New ctlProductos
            Dim ProductoTipoDefectoID As Integer = ctlPro.devolverTiposProductosPorDescripcion1().Rows(0)(0)
            ' Passed unchanged to Save1 for every line, together with the printer flag below.
            Dim Cantidad As Integer = 1
            Dim usarImpresoraPredeterminada As Boolean = False
            Dim ImpresoraNombreEspecifica As String = ""
            'Lee el archivo y lo pasa a objeto PedidoZendatec

            Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
            Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
            Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ","
            Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
            Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ","

            Dim pedido As ZendatecPedido
            ' The root element must be PEDIDO with no namespace. Malformed XML, a missing root, or
            ' a non-numeric QUANTITY all land in the Catch.
            Try
                Dim serializer As New XmlSerializer(GetType(ZendatecPedido))
                Using reader As New StreamReader(Archivo)
                    pedido = CType(serializer.Deserialize(reader), ZendatecPedido)
                End Using
            Catch ex As Exception
                processing = False
                Me.Label1.Text = ex.Message & vbCr & Me.Label1.Text
                ' Renaming to .xmlError takes the file out of the *.xml search, so it is not
                ' retried on later ticks. File.Move throws if a file with that name already
                ' exists.
                Dim ArchivoError As String = Path.ChangeExtension(Archivo, ".xmlError")
                File.Move(Archivo, ArchivoError)
                Continue For
            End Try
            ' The file is removed as soon as it parses, before anything is stored. From here on,
            ' the order exists only in memory for this pass.
            File.Delete(Archivo)

            Dim index As Integer = 0
            Dim ctlVis As New ctlVisitas
            Dim TotSinDescuento As Double = 0
            Dim Descuento As Double = 0
            Dim SubTotal As Double = 0
            Dim TotalDeTodo As Double = 0
            Dim NitCliente As String = ""
            Dim NombreCliente As String = ""
            Dim NombProducto As String = ""
            ' NZ turns a missing NIT or billing name into an empty string. ORDER_NO gets no such
            ' default, so a file without it fails at the Replace.
            Dim HoraPedido As String = pedido.PLACE_TIME
            NitCliente = ControlConsumoLib.VariableGeneral.NZ(pedido.ORDER_NIT, "").ToString
            NombreCliente = ControlConsumoLib.VariableGeneral.NZ(pedido.ORDER_BILLING, "").ToString
            ' Removes every occurrence of "Order ", so "Order 1045" becomes "1045". That value is
            ' the key for the duplicate check and is stored with the visit.
            Dim NroPedido As String = pedido.ORDER_NO.Replace("Order ", "")
            ' Counts Visitas rows whose Observacion matches the order number with LIKE and no
            ' added wildcards. Single quotes are doubled so an apostrophe in the number cannot end
            ' the SQL literal early.
            Dim Existe As Boolean = ControlConsumoLib.BD.ConsultaVer("count(*)", "Visitas", "Observacion like '" & NroPedido.Replace("'", "''") & "'").Rows(0)(0) > 0
            If Existe Then
                processing = False
                Me.Label1.Text = "Ya existe este nro de ticket" & vbCr & Me.Label1.Text
                processing = False
                ' Return, not Continue For, ends the whole pass. Files not yet handled stay in the
                ' folder for the next tick, but this duplicate file has already been deleted.
                Return
            End If

            Dim DescuentoMesero As Double = 0

            ' The lines and the invoice below read the visit's id back from ctlVis.GetID after
            ' this Save.
            ctlVis.SetID(0)
            'se graba la visita
            ctlVis.Save(Now(), 0, 0, 0, 0, NroPedido, _meseroIDlogged)
            ' The visit is saved before this check, so an order with no ORDEN elements leaves a
            ' visit without lines. The MsgBox blocks the pass until it is closed, and Return then
            ' ends the pass.
            If pedido.ORDEN Is Nothing Then
                MsgBox("El pedido " & NroPedido & " no tiene items")
                Return
            End If
            For Each item As ZendatecPedidoOrden In pedido.ORDEN
                ' In this format UNIT_PRICE carries the line total. For example, "25.00 Bs." with
                ' QUANTITY 2 gives PrecioTotalItem 25 and a unit price PreProducto of 12.5.
                NombProducto = item.ORDER_NAME
                Dim PreProducto As Double = 0


                Dim PrecioTotalItem As Double = PreProducto
                ' Convert.ToInt32 rounds a Decimal to the nearest even integer on a tie, so 2.5
                ' becomes 2 and 3.5 becomes 4. A quantity that rounds to 0 makes the Double
                ' division give Infinity or NaN instead of throwing.
                Dim CantPro As Integer = Convert.ToInt32(item.QUANTITY)
                ' Only the exact suffix " Bs." is removed. Any other text left in the price makes
                ' the implicit conversion throw, and the exception leaves the pass.
                PrecioTotalItem = item.UNIT_PRICE.Replace(" Bs.", "")
                PreProducto = PrecioTotalItem / CantPro

                ' Negative lines count as discounts and positive lines as sales. Lines of 30, 20
                ' and -5 give TotSinDescuento 50 and DescuentoMesero 5. Every line, negative ones
                ' included, is still stored below.
                If PrecioTotalItem < 0 Then
                    DescuentoMesero = DescuentoMesero + (PrecioTotalItem * -1)
                End If
                If PrecioTotalItem >= 0 Then
                    TotSinDescuento = TotSinDescuento + PrecioTotalItem
                End If

                ' Clears the id left from the previous item before the lookup, because the detail
                ' line below takes its product from ctlPro.GetProductoID.
                ctlPro.SetProductoID(0)
                ' Products are matched by exact name. When one is found, its price is overwritten
                ' with this order's unit price.
                If ctlPro.ExisteProductoNombre(NombProducto) Then
                    ctlPro.modificarPrecio(PreProducto)
                Else
                    Dim CuentaIngresosID As Integer = 61125 'SELECT * FROM cuentas where nombre like "%Ingreso%"
                    Dim CuentaCostosID As Integer = 560000 'SELECT * FROM cuentas where nombre like "%Costo%"
                    Dim CuentaActivoID As Integer = 62 ''SELECT * FROM cuentas where nombre like "%Activo%"
                    ' New products get the next internal code from proximoCodigo, the default type
                    ' read above, and the fixed income, cost and asset account ids.
                    Dim CodigoInterno As String = ctlPro.proximoCodigo()
                    ctlPro.Save(NombProducto, "", PreProducto, Now(), 0, 0, 0, False, False, ProductoTipoDefectoID, False, False, False,
                                                 0, CodigoInterno, False, 0, 0, 0, 0, "", "", "", 0, False, 0, 0, 0, 0, 0, 0, 0, Nothing,
                                                 "", False, 0, 0, CuentaIngresosID, CuentaActivoID, CuentaCostosID, False, "", False, False, False)
                End If

                ' One detail row per ORDEN element, holding the rounded quantity, the visit id,
                ' the product id, the unit price and the line total.
                Dim detalleCuenta As New ctlDetalleCuenta
                detalleCuenta.SetID(0)
                detalleCuenta.SetComentarios("")
                detalleCuenta.Save1(CantPro, Now(), ctlVis.GetID, ctlPro.GetProductoID, PreProducto, PrecioTotalItem, 0, True, _meseroIDlogged, False, "", False, Cantidad, _meseroIDlogged, "", 0, usarImpresoraPredeterminada, 0, 0, 0, 1, False, 0, 0)
            Next
            ' The sum of the negative lines is applied once to the whole visit, and only when at
            ' least one negative line was present.
            If DescuentoMesero > 0 Then
                ctlVis.DescuentoEnFactura(ControlConsumoLib.VariableGeneral.toDecimalSIN(DescuentoMesero, 2))
            End If

            ' When NIT or name are empty, the _sinNit2 and _SinNombre2 values take their place on
            ' the invoice.
            If NitCliente.Length = 0 Then NitCliente = _sinNit2
            If NombreCliente.Length = 0 Then NombreCliente = _SinNombre2
            ' No invoice is opened for an order with no positive lines; its visit and lines stay
            ' stored.
            If TotSinDescuento > 0 Then
                'Se abre factura
                Dim detalleCuenta As New ctlDetalleCuenta

                Dim frmFact = New frmFacturacion1
                frmFact._tipoUsuarioID = frmFacturacion1.TipoUsuario.Administracion
                ' The amount given to the invoice form comes from ReturnMontoTotalVisita over the
                ' stored lines of the visit, not from TotSinDescuento.
                frmFact.ini_(ctlVis.GetID, 0, detalleCuenta.ReturnMontoTotalVisita(ctlVis.GetID), 0, ctlVis.GetParaLlevarID, _meseroIDlogged, "", "", 0, 1, 1, 1)
                frmFact.txtNit.Text = NitCliente.ToString.Trim
                frmFact.cboNombre.Text = NombreCliente.ToString.Trim

                ' No owner and TopMost make the dialog appear above other windows even while this
                ' form is in the background. ShowDialog holds the pass until the dialog is closed,
                ' so invoices come up one at a time, and the processing flag keeps timer ticks out
                ' meanwhile.
                frmFact.cboCuentas.Visible = True
                frmFact.ShowInTaskbar = True
                frmFact.Owner = Nothing
                frmFact.TopMost = True

                frmFact.ShowDialog()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shape of a Zendatec order file with root PEDIDO. Every value is a string so prices such as
    ''' "12.50 Bs." deserialize; conversion happens in procesarZendatec.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True), _
     System.Xml.Serialization.XmlRootAttribute(ElementName:="PEDIDO", [Namespace]:="", IsNullable:=False)> _
    Public Class ZendatecPedido

        Private oRDER_NOField As String

        Private pLACE_TIMEField As String

        Private oRDER_TOTALField As String

        ''' <summary>
        ''' With XmlElementAttribute on an array, each CHECKOUT_METHOD element directly under PEDIDO
        ''' becomes one entry, with no wrapping element.
        ''' </summary>
        Private cHECKOUT_METHODField() As String

        Private oRDER_ADDRESS_1Field As String

        Private oRDER_ADDRESS_2Field As String

        Private oRDER_TYPEField As String

        Private dELIVERY_NAMEField As String

        Private dELIVERY_PHONEField As String

        Private oRDER_BILLINGField As String

        Private oRDER_NITField As String

        ''' <summary>
        ''' Each ORDEN element directly under PEDIDO becomes one item. When there are none, the
        ''' property stays Nothing, which procesarZendatec checks before looping.
        ''' </summary>
        Private oRDENField() As ZendatecPedidoOrden

        '''<remarks/>
        Public Property ORDER_NO() As String
            Get
                Return Me.oRDER_NOField
            End Get
            Set(value As String)
                Me.oRDER_NOField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PLACE_TIME() As String
            Get
                Return Me.pLACE_TIMEField
            End Get
            Set(value As String)
                Me.pLACE_TIMEField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ORDER_TOTAL() As String
            Get
                Return Me.oRDER_TOTALField
            End Get
            Set(value As String)
                Me.oRDER_TOTALField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("CHECKOUT_METHOD")>
        Public Property CHECKOUT_METHOD() As String()
            Get
                Return Me.cHECKOUT_METHODField
            End Get
            Set(value As String())
                Me.cHECKOUT_METHODField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ORDER_ADDRESS_1() As String
            Get
                Return Me.oRDER_ADDRESS_1Field
            End Get
            Set(value As String)
                Me.oRDER_ADDRESS_1Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property ORDER_ADDRESS_2() As String
            Get
                Return Me.oRDER_ADDRESS_2Field
            End Get
            Set(value As String)
                Me.oRDER_ADDRESS_2Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property ORDER_TYPE() As String
            Get
                Return Me.oRDER_TYPEField
            End Get
            Set(value As String)
                Me.oRDER_TYPEField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DELIVERY_NAME() As String
            Get
                Return Me.dELIVERY_NAMEField
            End Get
            Set(value As String)
                Me.dELIVERY_NAMEField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DELIVERY_PHONE() As String
            Get
                Return Me.dELIVERY_PHONEField
            End Get
            Set(value As String)
                Me.dELIVERY_PHONEField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ORDER_BILLING() As String
            Get
                Return Me.oRDER_BILLINGField
            End Get
            Set(value As String)
                Me.oRDER_BILLINGField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ORDER_NIT() As String
            Get
                Return Me.oRDER_NITField
            End Get
            Set(value As String)
                Me.oRDER_NITField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ORDEN")>
        Public Property ORDEN() As ZendatecPedidoOrden()
            Get
                Return Me.oRDENField
            End Get
            Set(value As ZendatecPedidoOrden())
                Me.oRDENField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One ORDEN element of a Zendatec order. QUANTITY is a Decimal, so it must be a plain XML
    ''' number such as "2" or "1.5", while UNIT_PRICE is text holding the line total with its " Bs."
    ''' suffix.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Public Class ZendatecPedidoOrden

        Private oRDER_NAMEField As String

        Private oPTIONSField As String

        Private qUANTITYField As Decimal

        Private uNIT_PRICEField As String

        Private oRDER_NOTEField As String

        '''<remarks/>
        Public Property ORDER_NAME() As String
            Get
                Return Me.oRDER_NAMEField
            End Get
            Set(value As String)
                Me.oRDER_NAMEField = value
            End Set
        End Property

        '''<remarks/>
        Public Property OPTIONS() As String
            Get
                Return Me.oPTIONSField
            End Get
            Set(value As String)
                Me.oPTIONSField = value
            End Set
        End Property

        '''<remarks/>
        Public Property QUANTITY() As Decimal
            Get
                Return Me.qUANTITYField
            End Get
            Set(value As Decimal)
                Me.qUANTITYField = value
            End Set
        End Property

        '''<remarks/>
        Public Property UNIT_PRICE() As String
            Get
                Return Me.uNIT_PRICEField
            End Get
            Set(value As String)
                Me.uNIT_PRICEField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ORDER_NOTE() As String
            Get
                Return Me.oRDER_NOTEField
            End Get
            Set(value As String)
                Me.oRDER_NOTEField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Shape of an order file read by procesarTelteLix, also with root PEDIDO. ORDER_NO,
    ''' ORDER_TOTAL and the item prices are typed, so they must be plain XML numbers; a non-integer
    ''' ORDER_NO fails the whole file.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True), _
     System.Xml.Serialization.XmlRootAttribute(ElementName:="PEDIDO", [Namespace]:="", IsNullable:=False)> _
    Public Class LubricanteTalviLorPedido

        Private oRDER_NOField As Integer

        Private pLACE_TIMEField As String

        Private oRDER_TOTALField As Decimal

        ''' <summary>
        ''' A single element here, unlike the array in the Zendatec format. Upper-cased, it selects
        ''' the payment account for the invoice.
        ''' </summary>
        Private cHECKOUT_METHODField As String

        ''' <summary>
        ''' Read only when CHECKOUT_METHOD is TARJETA; it becomes the card number on the invoice
        ''' form.
        ''' </summary>
        Private CHECKOUT_CARDfield As String

        ''' <summary>
        ''' Upper-cased to choose the document-type radio button on the invoice; unknown values fall
        ''' back to CI.
        ''' </summary>
        Private tIPO_DOCTOField As String

        Private nITField As String

        Private fACTURA_NOMBREField As String

        Private tELEFONOField As String

        Private eMAILField As String

        Private oRDENField() As LubricanteTalviLorOrden


        '''<remarks/>
        Public Property ORDER_NO() As Integer
            Get
                Return Me.oRDER_NOField
            End Get
            Set(value As Integer)
                Me.oRDER_NOField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PLACE_TIME() As String
            Get
                Return Me.pLACE_TIMEField
            End Get
            Set(value As String)
                Me.pLACE_TIMEField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ORDER_TOTAL() As Decimal
            Get
                Return Me.oRDER_TOTALField
            End Get
            Set(value As Decimal)
                Me.oRDER_TOTALField = value
            End Set
        End Property

        Public Property CHECKOUT_CARD() As String
            Get
                Return Me.CHECKOUT_CARDfield
            End Get
            Set(value As String)
                Me.CHECKOUT_CARDfield = value
            End Set
        End Property
        '''<remarks/>
        Public Property CHECKOUT_METHOD() As String
            Get
                Return Me.cHECKOUT_METHODField
            End Get
            Set(value As String)
                Me.cHECKOUT_METHODField = value
            End Set
        End Property

        '''<remarks/>
        Public Property TIPO_DOCTO() As String
            Get
                Return Me.tIPO_DOCTOField
            End Get
            Set(value As String)
                Me.tIPO_DOCTOField = value
            End Set
        End Property

        '''<remarks/>
        Public Property NIT() As String
            Get
                Return Me.nITField
            End Get
            Set(value As String)
                Me.nITField = value
            End Set
        End Property

        '''<remarks/>
        Public Property FACTURA_NOMBRE() As String
            Get
                Return Me.fACTURA_NOMBREField
            End Get
            Set(value As String)
                Me.fACTURA_NOMBREField = value
            End Set
        End Property

        '''<remarks/>
        Public Property TELEFONO() As String
            Get
                Return Me.tELEFONOField
            End Get
            Set(value As String)
                Me.tELEFONOField = value
            End Set
        End Property

        '''<remarks/>
        Public Property EMAIL() As String
            Get
                Return Me.eMAILField
            End Get
            Set(value As String)
                Me.eMAILField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ORDEN")>
        Public Property ORDEN() As LubricanteTalviLorOrden()
            Get
                Return Me.oRDENField
            End Get
            Set(value As LubricanteTalviLorOrden())
                Me.oRDENField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One ORDEN element of this format. CODE is the product key, UNIT_PRICE is the per-unit
    ''' selling price used on the line, and KARDEX_UNIT_PRICE is the price written to the product
    ''' record.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Public Class LubricanteTalviLorOrden

        Private cODEField As String

        Private oRDER_NAMEField As String

        Private qUANTITYField As Decimal

        Private uNIT_PRICEField As Decimal

        Private Kardex_uNIT_PRICEField As Decimal

        Private oRDER_NOTEField As String

        '''<remarks/>
        Public Property CODE() As String
            Get
                Return Me.cODEField
            End Get
            Set(value As String)
                Me.cODEField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ORDER_NAME() As String
            Get
                Return Me.oRDER_NAMEField
            End Get
            Set(value As String)
                Me.oRDER_NAMEField = value
            End Set
        End Property

        '''<remarks/>
        Public Property QUANTITY() As Decimal
            Get
                Return Me.qUANTITYField
            End Get
            Set(value As Decimal)
                Me.qUANTITYField = value
            End Set
        End Property

        '''<remarks/>
        Public Property UNIT_PRICE() As Decimal
            Get
                Return Me.uNIT_PRICEField
            End Get
            Set(value As Decimal)
                Me.uNIT_PRICEField = value
            End Set
        End Property

        '''<remarks/>
        Public Property KARDEX_UNIT_PRICE() As Decimal
            Get
                Return Me.Kardex_uNIT_PRICEField
            End Get
            Set(value As Decimal)
                Me.Kardex_uNIT_PRICEField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ORDER_NOTE() As String
            Get
                Return Me.oRDER_NOTEField
            End Get
            Set(value As String)
                Me.oRDER_NOTEField = value
            End Set
        End Property
    End Class


    ' Elimina comas entre los números dentro de las etiquetas XML
    Public Function RemoveCommasFromNumericValues(ByVal xmlContent As String) As String
        ' Matches a number that is the whole text of an element, with commas every three digits,
        ' e.g. ">1,234.50<" becomes ">1234.50<". XmlSerializer reads the Decimal and Integer
        ' fields of LubricanteTalviLorPedido in XML number format, which rejects group separators.
        ' Text with any other character, such as "12,5" or "1,234 Bs.", is left as is, while a
        ' string field holding only such a number, like a NIT of "1,234", loses its commas too.
        Dim patronSinComas As String = "(>\d{1,3}(,\d{3})*(\.\d+)?<)"

        ' The evaluator returns the whole match with only its commas removed, so the surrounding
        ' '>' and '<' are kept and the markup stays unchanged.
        Dim result As String = Regex.Replace(xmlContent, patronSinComas, Function(match)
                                                                             ' Remove commas from the numeric values
                                                                             Dim modifiedNumber As String = match.Value.Replace(",", "")
                                                                             Return modifiedNumber
                                                                         End Function)

        Return result
    End Function

    ''' <summary>
    ''' Follows the same flow as procesarZendatec over the Integracion folder. Differences: the text
    ''' is cleaned of digit-group commas before parsing, products are matched by CODE, a duplicate
    ''' or empty order skips only its own file, the item sum is checked against ORDER_TOTAL, payment
    ''' account and document type are set on the invoice, and an accepted invoice is copied to
    ''' IntegracionFinal.
    ''' </summary>
    Sub procesarTelteLix()
        For Each Archivo As String In My.Computer.FileSystem.GetFiles(Application.StartupPath & "\Integracion", FileIO.SearchOption.SearchTopLevelOnly, "*.xml")
            Dim ctlPro As New ctlProductos
            Dim ProductoTipoDefectoID As Integer = ctlPro.devolverTiposProductosPorDescripcion1().Rows(0)(0)
            Dim Cantidad As Integer = 1
            Dim usarImpresoraPredeterminada As Boolean = False
            Dim ImpresoraNombreEspecifica As String = ""
            'Lee el archivo y lo pasa a objeto LubricanteTalviLorPedido

            Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
            Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
            Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ","
            Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
            Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ","

            Dim pedido As LubricanteTalviLorPedido
            Try
                ' The file is read whole into a string so RemoveCommasFromNumericValues can
                ' rewrite it before XmlSerializer sees it. StringReader then feeds the cleaned
                ' text to the serializer.
                Dim PedidoStringContent As String
                Using reader As New StreamReader(Archivo)
                    PedidoStringContent = reader.ReadToEnd()
                End Using
                PedidoStringContent = RemoveCommasFromNumericValues(PedidoStringContent)
                Dim serializer As New XmlSerializer(GetType(LubricanteTalviLorPedido))
                Using stringReader As New StringReader(PedidoStringContent)
                    pedido = CType(serializer.Deserialize(stringReader), LubricanteTalviLorPedido)
                End Using
            Catch ex As Exception
                processing = False
                ' Unlike the Zendatec path, the message includes the file path.
                Me.Label1.Text = ex.Message & " " & Archivo & vbCr & Me.Label1.Text
                Dim ArchivoError As String = Path.ChangeExtension(Archivo, ".xmlError")
                File.Move(Archivo, ArchivoError)
                Continue For
            End Try
            File.Delete(Archivo)

            Dim index As Integer = 0
            Dim ctlVis As New ctlVisitas
            Dim TotSinDescuento As Double = 0
            Dim Descuento As Double = 0
            Dim TotalDeTodo As Double = pedido.ORDER_TOTAL
            Dim NitCliente As String = ControlConsumoLib.VariableGeneral.NZ(pedido.NIT, "").ToString
            Dim NombreCliente As String = ControlConsumoLib.VariableGeneral.NZ(pedido.FACTURA_NOMBRE, "").ToString
            Dim HoraPedido As String = pedido.PLACE_TIME
            Dim TelefonoCliente As String = pedido.TELEFONO
            Dim EmailCliente As String = pedido.EMAIL
            Dim NombProducto As String = ""
            ' ORDER_NO is an Integer, so the string holds only digits and possibly a minus sign,
            ' for example 1045 becomes "1045". That keeps quotes out of the LIKE literal below.
            Dim NroPedido As String = CStr(pedido.ORDER_NO)

            Dim Existe As Boolean = ControlConsumoLib.BD.ConsultaVer("count(*)", "Visitas", "Observacion like '" & NroPedido & "'").Rows(0)(0) > 0
            If Existe Then
                processing = False
                Me.Label1.Text = "Ya existe este nro de ticket " & NroPedido & vbCr & Me.Label1.Text
                processing = False
                ' Continue For skips only this file; the rest of the folder is still handled in
                ' this pass. The duplicate file itself has already been deleted.
                Continue For
            End If
            Dim DescuentoMesero As Double = 0

            ctlVis.SetID(0)
            'se graba la visita
            ctlVis.Save(Now(), 0, 0, 0, 0, NroPedido, _meseroIDlogged)
            If pedido.ORDEN Is Nothing Then
                MsgBox("El pedido " & NroPedido & " no tiene items")
                ' The visit is already stored when this check runs, so an order without items
                ' leaves an empty visit. The pass then moves on to the next file.
                Continue For
            End If
            For Each item As LubricanteTalviLorOrden In pedido.ORDEN
                NombProducto = item.ORDER_NAME
                ' Here UNIT_PRICE is already per unit, unlike the Zendatec format; the line total
                ' is unit price times the rounded quantity, e.g. 15.50 × 2 = 31.00.
                Dim PreProducto As Double = item.UNIT_PRICE
                ' Fractional quantities are rounded to even on a tie, and the line total uses the
                ' rounded value: 1.5 × 10.00 is stored as 2 × 10.00 = 20.00.
                Dim CantPro As Integer = Convert.ToInt32(item.QUANTITY)

                Dim PrecioTotalItem As Double = item.UNIT_PRICE * CantPro

                If PrecioTotalItem < 0 Then
                    DescuentoMesero = DescuentoMesero + (PrecioTotalItem * -1)
                End If
                If PrecioTotalItem >= 0 Then
                    TotSinDescuento = TotSinDescuento + PrecioTotalItem
                End If

                Dim Codigo As String = item.CODE

                ctlPro.SetProductoID(0)

                ' Products are looked up by CODE. A match gets its price replaced by
                ' KARDEX_UNIT_PRICE, not by the selling price used on the line.
                If ctlPro.BuscarProductosXCodigo(Codigo) Then
                    ctlPro.modificarPrecio(item.KARDEX_UNIT_PRICE)
                Else
                    Dim CuentaIngresosID As Integer = 99100 'SELECT * FROM cuentas where nombre like "%Ingreso%"
                    Dim CuentaCostosID As Integer = 473020 'SELECT * FROM cuentas where nombre like "%Costo%"
                    Dim CuentaActivoID As Integer = 62 ''SELECT * FROM cuentas where nombre like "%Activo%"
                    ' New products take CODE as their internal code and KARDEX_UNIT_PRICE as their
                    ' price. The ninth argument is True here, while the Zendatec path passes
                    ' False.
                    ctlPro.Save(NombProducto, "", item.KARDEX_UNIT_PRICE, Now(), 0, 0, 0, False, True, ProductoTipoDefectoID, False, False, False,
                                                         0, Codigo, False, 0, 0, 0, 0, "", "", "", 0, False, 0, 0, 0, 0, 0, 0, 0, Nothing, "", False, 0, 0, CuentaIngresosID, CuentaActivoID, CuentaCostosID, False, "", False, False, False)
                End If


                Dim detalleCuenta As New ctlDetalleCuenta
                detalleCuenta.SetID(0)
                detalleCuenta.SetComentarios("")
                detalleCuenta.Save1(CantPro, Now(), ctlVis.GetID, ctlPro.GetProductoID, PreProducto, PrecioTotalItem, 0, True, _meseroIDlogged, False, "", False, Cantidad, _meseroIDlogged, "", 0, usarImpresoraPredeterminada, 0, 0, 0, 1, False, 0, 0)
            Next
            If DescuentoMesero > 0 Then
                ctlVis.DescuentoEnFactura(ControlConsumoLib.VariableGeneral.toDecimalSIN(DescuentoMesero, 2))
            End If
            If NitCliente.Length = 0 Then NitCliente = _sinNit2
            If NombreCliente.Length = 0 Then NombreCliente = _SinNombre2
            ' Both sides are rounded to 2 decimals. TotSinDescuento leaves out negative lines, so
            ' items 50 and -5 against an ORDER_TOTAL of 45 show "50 vs 45". The message only
            ' warns; the invoice still opens.
            If Math.Round(TotSinDescuento, 2) <> CDbl(Math.Round(pedido.ORDER_TOTAL, 2)) Then
                MsgBox("Hay diferencia entre los items y el Total del pedido: " & TotSinDescuento & " vs " & pedido.ORDER_TOTAL)
            End If
            If TotSinDescuento > 0 Then
                'Se abre factura
                Dim Cuenta As Integer = 1
                Dim ctlCuen As New ctlCuentas
                Dim PagandoConTarjeta As String = ""

                ' Matching is case-insensitive: "tarjeta" selects account 3 and keeps the card
                ' number, "efectivo" selects 1, and any other name is looked up with
                ' devolverCuentaIdPorNombre. A missing CHECKOUT_METHOD makes ToUpper throw.
                Select Case pedido.CHECKOUT_METHOD.ToUpper
                    Case "TARJETA"
                        Cuenta = 3
                        PagandoConTarjeta = ControlConsumoLib.VariableGeneral.NZ(pedido.CHECKOUT_CARD, "")
                    Case "EFECTIVO"
                        Cuenta = 1
                    Case Else
                        Cuenta = ctlCuen.devolverCuentaIdPorNombre(pedido.CHECKOUT_METHOD.ToUpper)
                End Select

                Dim detalleCuenta As New ctlDetalleCuenta
                Dim frmFact = New frmFacturacion1
                frmFact._tipoUsuarioID = frmFacturacion1.TipoUsuario.Administracion
                ' Cuenta, the payment account chosen above, goes in as the eleventh argument of
                ' ini_.
                frmFact.ini_(ctlVis.GetID, 0, detalleCuenta.ReturnMontoTotalVisita(ctlVis.GetID), 0, ctlVis.GetParaLlevarID, _meseroIDlogged, "", "", 0, 1, Cuenta, 1)
                ' A missing TIPO_DOCTO throws at ToUpper, just as CHECKOUT_METHOD does above.
                Select Case pedido.TIPO_DOCTO.ToUpper
                    Case "NIT"
                        frmFact.rbTipoNIT.Checked = True
                    Case "CI"
                        frmFact.rbTipoCI.Checked = True
                    Case "EXTRANJERO"
                        frmFact.rbTipoExtranjero.Checked = True
                    Case "OTRO"
                        frmFact.rbTipoOtro.Checked = True
                    Case Else
                        frmFact.rbTipoCI.Checked = True
                End Select
                ' The card number is set only for account 3. If the name lookup also returns 3 for
                ' another method, the number set is the empty string.
                If Cuenta = 3 Then
                    frmFact._PagandoConNroTarjeta = PagandoConTarjeta
                End If
                frmFact.txtNit.Text = NitCliente.ToString.Trim
                frmFact.cboNombre.Text = NombreCliente.ToString.Trim
                frmFact.txtCorreo.Text = EmailCliente

                frmFact.cboCuentas.Visible = True
                frmFact.ShowInTaskbar = True
                frmFact.Owner = Nothing
                frmFact.TopMost = True

                frmFact.ShowDialog()
                ' Only an invoice closed with OK is exported. The current Xml\Factura.xml is
                ' copied to IntegracionFinal under the order number, replacing any earlier copy.
                ' Any copy error is swallowed, leaving no file and no message.
                If frmFact.DialogResult = Windows.Forms.DialogResult.OK Then
                    'guarda factura con nombre NroPedido.xml
                    Try
                        File.Copy(Application.StartupPath() & "\Xml\Factura.xml", Application.StartupPath() & "\IntegracionFinal\" & NroPedido & ".xml", True)
                    Catch ex As Exception

                    End Try
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds the integration's label to the title and loads the physical-printer setting once, when
    ''' the form opens.
    ''' </summary>
    Private Sub frmTordelia_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If gStyleBoliches1 = 271 Then
            Me.Text = Me.Text & " Zendatec"
        ElseIf gStyleBoliches1 = 511 Then
            Me.Text = Me.Text & " Lubricantes TalviLor"
        End If

        Dim Imprimir As New ctlImpresoras
        FactImpresoraFisico = Imprimir.DevolverImprimirFacturaFisico()

    End Sub

    ''' <summary>
    ''' Stops polling before closing the monitor form, so no tick starts a pass during the close.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butstop.Click
        Timer1.Enabled = False
        Timer1.Stop()
        Me.Close()
        butstart.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens an order-entry form alongside the monitor without blocking it, so polling continues.
    ''' Style 271 uses the logged-in id for both user arguments. Style 511 first asks for a
    ''' password, then opens frmOrdenesPedido with the user id and user type returned by
    ''' frmInputBoxPassword.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butmanual.Click
        If gStyleBoliches1 = 271 Then
            Dim frmP = New frmOrdenesPedidoIndependiente

            frmP.ini_(False, 0, _meseroIDlogged, _meseroIDlogged, 1, False, False, False)
            frmP.Show()
        ElseIf gStyleBoliches1 = 511 Then
            Dim FrmClave = New frmInputBoxPassword
            FrmClave._soloClave = True
            FrmClave.ShowDialog()

            Dim FrmP = New frmOrdenesPedido
            FrmP.ini_(False, 0, FrmClave._MeseroID, FrmClave._MeseroID, FrmClave._TipoUsuarioID, True, False, False)
            FrmP.Show()
        End If
    End Sub
End Class
