' Takes cash payment for an order entered in the grid and prints a slip when a product is deleted.
' The payment path checks the order, asks for card digits when needed, and offers to cancel any
' invoice the visit already has. It then takes the next order number, saves each product and
' account line, and records gym or salon packages. After that it may open the invoice form, settle
' old debts, print kitchen orders or a ticket, and finally free the visit and reset or close the
' form. The imprimirFactura flag links the payment path to cfacturandoThread; Borrando stands
' alone and prints to the printer of the product's type.
Imports System.Data.SqlClient
Imports ControlConsumoLib
Imports System.Drawing.Printing

Partial Public Class frmOrdenesPedidoIndependiente
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Does nothing unless pagoAlContadoComidaRapida has set imprimirFactura. It is called only
    ''' after the order lines are saved and _nroOrden is taken. It opens the invoice form modally
    ''' with the visit ID, the amount, the order number, the waiter, the notes, the user type, the
    ''' payment account and the table.
    ''' </summary>
    Sub cfacturandoThread()
        If imprimirFactura = False Then Exit Sub
        ImprimiendoFacturahilos = False
        Dim ctlImp1 As New ControlConsumoLib.ctlImpresoras
        ' An empty printer name means no physical invoice is printed, so the form is not opened.
        If ctlImp1.DevolverImprimirFacturaFisico.Length > 0 Then
            Dim monto As Double = CalcularMontoFactura()
            ' A zero or negative amount opens no invoice form.
            If monto > 0 Then
                Dim frmfac As New frmFacturacion1
                frmfac.ini_(ctlVis.GetID, 0, monto, _nroOrden, 0, ctlMesero1.GetMeseroID, txtObs.Text, "", 0, _tipoUsuarioID, _pagandoConCuenta, ctlMesa1.GetID)
                frmfac.ShowDialog()
            End If
        End If
    End Sub

    Private Sub butPagoContado_Click(sender As Object, e As EventArgs) Handles butPagoalcontado.Click
        pagoAlContadoComidaRapida()
    End Sub

    ''' <summary>
    ''' Every check before imprimirFactura is set exits without writing anything. After it,
    ''' products, account lines, packages and payments are written row by row and are not rolled
    ''' back if a later step exits.
    ''' </summary>
    Sub pagoAlContadoComidaRapida()
        ' Double.Parse throws on text that is not a number. An amount of 0 skips the whole payment
        ' and goes straight to the freeing and closing steps at the end.
        If Double.Parse(txtMontoPedido.Text) <> 0 Then
            ' When checkFacturacionHilosopen returns True, the payment is dropped with no further
            ' action.
            If checkFacturacionHilosopen() Then
                Exit Sub
            End If
            ' The cash drawer opens before the checks below, so it also opens when one of them
            ' exits.
            abrirCajaDinero()
            Dim nrotarjeta As String = ""
            Dim nrotarjeta2 As String = ""


            Dim ctlcuentas1 As New ControlConsumoLib.ctlCuentas
            ' Card digits are asked only when the selected account is a card method and invoicing
            ' type is 2. And evaluates both sides.
            If ctlcuentas1.esTarjetaMetodoPagoSIN(cboCuentas.SelectedValue) And ConfigToptech.configuration.gTipoFacturacion = 2 Then
                nrotarjeta = InputBox("Primeros 4 numeros de tarjeta", "")
                ' Cancelling the InputBox returns an empty string, which fails the exact
                ' four-character rule and exits.
                If nrotarjeta.Length <> 4 Then
                    MsgBox("Es obligatorio especificar el nro de la tarjeta")
                    Exit Sub
                End If
                nrotarjeta2 = InputBox("Ultimos 4 numeros de tarjeta", "")
                If nrotarjeta2.Length <> 4 Then
                    MsgBox("Es obligatorio especificar el nro de la tarjeta")
                    Exit Sub
                End If

            End If
            ' Masks the card as first four, eight zeros, last four: "1234" and "5678" give
            ' "1234000000005678". Without a card prompt this is just "00000000".
            _NroTarjeta = nrotarjeta & "00000000" & nrotarjeta2

            If ConfigToptech.configuration.gTipoFacturacion = 2 Then
                ' Under invoicing type 2, the activity, code and unit lists must all have a
                ' non-zero selection.
                If CboCodigoSIN.SelectedValue = 0 Or cboUnidadSIN.SelectedValue = 0 Or cboActividad.SelectedValue = 0 Then
                    MsgBox("Debe escoger la actividad/codigo/unidad de los items")
                    Exit Sub
                End If
            End If


            ' For salon or gym, a row with a positive quantity whose product has package months or
            ' a package ID needs a client and a quantity of exactly 1.
            If ConfigToptech.configuration.gPeluqueria Or ConfigToptech.configuration.gGimnasio Then
                For j = 0 To Me.dgvPedido.RowCount - 1
                    If Me.dgvPedido.Rows(j).Cells("Cantidad").Value > 0 Then
                        ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(j).Cells("ProductoID").Value))
                        Dim meses As Integer
                        Dim paqueteID As Integer
                        ctlPro.EsPaquete(paqueteID, meses)
                        If meses > 0 Or paqueteID > 0 Then
                            If cboCliente.SelectedValue = 0 Then
                                MsgBox("Seleccione un cliente por favor")
                                Exit Sub
                            End If
                            If Me.dgvPedido.Rows(j).Cells("Cantidad").Value > 1 Then
                                MsgBox("No puede vender mas de un paquete " & Me.dgvPedido.Rows(j).Cells("Producto").Value & " a la vez")
                                Exit Sub
                            End If
                        End If
                    End If
                Next
            Else
                ' The last grid row is left out here. NZ turns an empty cell into -1, which marks
                ' a missing quantity or price.
                For j = 0 To dgvPedido.RowCount - 2
                    If VariableGeneral.NZ(Me.dgvPedido.Rows(j).Cells("Cantidad").Value, -1) = -1 Then
                        MsgBox("El Producto " & Me.dgvPedido.Rows(j).Cells("Producto").Value & " no tiene cantidad")
                        Exit Sub
                    End If
                    If VariableGeneral.NZ(Me.dgvPedido.Rows(j).Cells("Precio").Value, -1) = -1 Then
                        MsgBox("El Producto " & Me.dgvPedido.Rows(j).Cells("Producto").Value & " no tiene Precio")
                        Exit Sub
                    End If
                Next
            End If
            ' Read by cfacturandoThread; it is cleared again if the user keeps the old invoice.
            imprimirFactura = True
            Dim clsF = New ControlConsumoLib.ctlFacturas
            Dim facturaBorrada As Boolean = False
            Dim facturaEnviada As Integer = 0

            ' Returns a positive invoice number when the visit already has one, along with its
            ' deleted and sent states, which are passed on to the cancellation.
            Dim nrofactura As Integer = clsF.visitatieneFactura(ctlVis.GetID, facturaBorrada, facturaEnviada)
            If nrofactura > 0 Then
                Dim resp = MsgBox("Esta cuenta ya tiene una factura con el nro " & nrofactura & ", desea anularla y crear una nueva? (sino no se podra imprimir otra factura)", MsgBoxStyle.YesNo, " con factura ")
                ' Yes cancels the current invoice using clsF.GetFacturaID and goes on. No frees
                ' the visit, resets the account and exits with nothing saved.
                If resp = MsgBoxResult.Yes Then
                    Dim clsanularFacturas1 = New ControlConsumoLib.clsAnularFacturas
                    clsanularFacturas1.AnularFactura1(clsF.GetFacturaID, True, Now, True, ctlMesero1.GetMeseroID, "Esta cuenta tiene una nueva factura", facturaBorrada, 0, facturaEnviada)
                Else
                    imprimirFactura = False
                    ctlVis.Ocupar1(False)
                    reiniciarCuenta()
                    Exit Sub
                End If
            End If

            Dim apellido1 As String = ""
            ' With both grids empty, the method exits at the Else below without printing or
            ' closing.
            If Me.dgvPedido.RowCount > 0 Or Me.dgvDetalle.RowCount > 0 Then
                If ConfigToptech.configuration.gComidaRapida Then
                    ' Fast food with no visit yet saves one first, so the lines below have a visit
                    ' ID to attach to.
                    If ctlVis.GetID = 0 Then
                        ctlVis.SetID(0)
                        ctlVis.Save(Now, 0, 0, 1, 0, txtObs.Text, ctlMesero1.GetMeseroID) 'para que no agarre al ultimo y se duplique, si es vacio necesito un id nuevo que nunca exista
                    End If
                End If

                If _DescuentoEnFactura > 0 Then
                    ctlVis.DescuentoEnFactura(_DescuentoEnFactura)
                End If
                Dim clsCon As New ControlConsumoLib.ctlConfiguraciones
                ' Reads the counter and stores it plus one. Reading 57 saves 58, and this order
                ' uses 57.
                _nroOrden = clsCon.devolverNroOrden()
                clsCon.GuardarNroOrden(_nroOrden + 1)


                Dim cantAtender As Integer
                ' Upper bound of the loop, inclusive. With 5 rows, rows 0 to 4 are processed, or 0
                ' to 3 when keyboard express mode is on.
                cantAtender = dgvPedido.RowCount - 1
                If ConfigToptech.configuration.gVentaExpressTeclado Then 'ya que en este caso ya viene con una fila vacia desde el evento
                    cantAtender = cantAtender - 1
                End If
                Dim guardarVisitaInicial As Boolean = False
                ' The first cell of the first row is the product type given to every product
                ' created below. An empty table makes Rows(0) throw.
                Dim id_it_hel As Integer = ctlPro.devolverTiposProductosPorDescripcionXConfig.Rows(0).Item(0)
                For j = 0 To cantAtender
                    ' Rows with zero or negative quantity are not saved.
                    If Me.dgvPedido.Rows(j).Cells("Cantidad").Value > 0 Then
                        ctlPro.SetProductoID(0)
                        ' Double and single quotes in the name become backticks before the name
                        ' lookup and save, so the stored name matches later lookups.
                        Me.dgvPedido.Rows(j).Cells("Producto").Value = Me.dgvPedido.Rows(j).Cells("Producto").Value.ToString().Replace("""", "`").Replace("'", "`")
                        ' The lookup is by name. A match has its price and tax codes updated.
                        ' Otherwise a new product is created with the next code.
                        If ctlPro.ExisteProductoNombre(Me.dgvPedido.Rows(j).Cells("Producto").Value) Then
                            'si existe
                            Dim unidadSIN As Integer = 0
                            ' A positive unit on the row wins; otherwise the unit selected on the
                            ' form is used.
                            If VariableGeneral.NZ(Me.dgvPedido.Rows(j).Cells("UnidadSINColumn").Value, 0) > 0 Then
                                unidadSIN = CInt(Me.dgvPedido.Rows(j).Cells("UnidadSINColumn").Value)
                            Else
                                unidadSIN = CInt(cboUnidadSIN.SelectedValue)
                            End If
                            ctlPro.modificarPrecioUnidad(dgvPedido.Rows(j).Cells("Precio").Value, CboCodigoSIN.SelectedValue, unidadSIN, cboActividad.SelectedValue)
                        Else
                            'no existe producto creo
                            Dim codigoNew As Integer = ctlPro.proximoCodigo
                            Dim unidadSIN As Integer = 0
                            If VariableGeneral.NZ(Me.dgvPedido.Rows(j).Cells("UnidadSINColumn").Value, 0) > 0 Then
                                unidadSIN = CInt(Me.dgvPedido.Rows(j).Cells("UnidadSINColumn").Value)
                            Else
                                unidadSIN = CInt(cboUnidadSIN.SelectedValue)
                            End If
                            ' On failure the method exits, but lines saved for earlier rows stay
                            ' saved.
                            If (ctlPro.Save(Me.dgvPedido.Rows(j).Cells("Producto").Value, "", dgvPedido.Rows(j).Cells("Precio").Value, Now, 0, 0, 0, False, False, id_it_hel, False, False, False, 0, codigoNew, False, 0, 0, 0, 0, "", "", "", 0, False, 0, 0, 0, 0, 0, 0, 0, Nothing, "", False, 0, 0, CboCodigoSIN.SelectedValue, unidadSIN, cboActividad.SelectedValue, False, "", False, False, False) = False) Then
                                MsgBox("No se pudo grabar el producto, revise que esta todo bien llenado")
                                Exit Sub
                            End If
                        End If
                        ' Writes the product ID back to the grid so the account line and the
                        ' package lookup below use it.
                        Me.dgvPedido.Rows(j).Cells("ProductoID").Value = ctlPro.GetProductoID

                        ' Resets the line to ID 0 before each save, as done for the product above.
                        ctlDet.SetID(0)
                        Me.dgvPedido.Rows(j).Cells("Observaciones").Value = VariableGeneral.NZ(Me.dgvPedido.Rows(j).Cells("Observaciones").Value, "")
                        Me.dgvPedido.Rows(j).Cells("Observaciones").Value.ToString().Replace("""", "`").Replace("'", "`")
                        ctlDet.SetComentarios(Me.dgvPedido.Rows(j).Cells("Observaciones").Value)
                        ' The line total is quantity times price, e.g. 3 × 12.5 = 37.5. It carries
                        ' the order number and masked card.
                        ctlDet.Save1(Me.dgvPedido.Rows(j).Cells("Cantidad").Value, Now, ctlVis.GetID, CInt(Me.dgvPedido.Rows(j).Cells("ProductoID").Value), Me.dgvPedido.Rows(j).Cells("Precio").Value, Me.dgvPedido.Rows(j).Cells("Cantidad").Value * Me.dgvPedido.Rows(j).Cells("Precio").Value, 0, True, _meseroIDlogged, VariableGeneral.NZ(Me.dgvPedido.Rows(j).Cells("ManejarStock").Value, False), VariableGeneral.NZ(Me.dgvPedido.Rows(j).Cells("ProductosCombo").Value, ""), False, _pagandoConCuenta, _meseroIDlogged, "", cboCliente.SelectedValue, guardarVisitaInicial, 0, _nroOrden, 0, 0, False, 0, _NroTarjeta)

                        If ConfigToptech.configuration.gGimnasio Then
                            ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(j).Cells("ProductoID").Value))
                            Dim meses As Integer
                            Dim paqueteID As Integer
                            ctlPro.EsPaquete(meses, paqueteID)
                            Dim ctlDetPaqTiempoFin As New ctlDetalleCuentas_Paquetes
                            ctlDetPaqTiempoFin.ClienteTienePaqueteVigente(cboCliente.SelectedValue)
                            Dim fecha1 As Date
                            ' An expiry more than 14 days past starts the new period today.
                            ' Otherwise it extends from that expiry: one 10 days past still counts
                            ' from the old date.
                            If ctlDetPaqTiempoFin.GetFechaxpiracion < Today.AddDays(-14) Then
                                fecha1 = Today
                            Else
                                fecha1 = ctlDetPaqTiempoFin.GetFechaxpiracion
                            End If
                            If meses > 0 Then
                                ctlDetPaq.SetDetalleCuenta_PaqueteID(0)
                                ' The month count is in days. A multiple of 30 is added as months
                                ' (60 gives 2 months); anything else as days (45 gives 45 days).
                                If meses Mod 30 = 0 Then
                                    'multiplo de 30 o sea en meses nomas
                                    ctlDetPaq.GuardarDetalleCuentas_Paquete(paqueteID, 0, fecha1.AddMonths(meses / 30), ctlDet.GetID)
                                Else
                                    'aniadimos solo en dia de meses
                                    ctlDetPaq.GuardarDetalleCuentas_Paquete(paqueteID, 0, fecha1.AddDays(meses), ctlDet.GetID)
                                End If


                            End If
                        ElseIf ConfigToptech.configuration.gPeluqueria Then
                            ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(j).Cells("ProductoID").Value))
                            Dim meses As Integer
                            Dim paqueteID As Integer
                            ctlPro.EsPaquete(meses, paqueteID)
                            ' The salon case runs only when the package ID is positive and always
                            ' starts from today.
                            If paqueteID > 0 Then
                                ctlDetPaq.SetDetalleCuenta_PaqueteID(0)
                                If meses Mod 30 = 0 Then
                                    'multiplo de 30 o sea en meses nomas
                                    ctlDetPaq.GuardarDetalleCuentas_Paquete(paqueteID, 0, Today.AddMonths(meses \ 30), ctlDet.GetID)
                                Else
                                    'aniadimos solo en dia de meses
                                    ctlDetPaq.GuardarDetalleCuentas_Paquete(paqueteID, 0, Today.AddDays(meses), ctlDet.GetID)
                                End If


                            End If
                        End If

                    End If
                Next

                ' When the dialog returns OK, "name|phone" is stored as the visit note. The name
                ' then prints on the ticket as apellido1.
                If ConfigToptech.configuration.gIdentificadorPersonaRecoge Then
                    Dim frmR As New frmRecoge
                    Dim res = frmR.ShowDialog()
                    If res = DialogResult.OK Then
                        apellido1 = frmR._nombre1
                        ctlVis.ModificarObservacion(frmR._nombre1 & "|" & frmR._celular)
                    End If
                End If





                dgvPedido.Focus()
                Dim ctlImp1 As New ControlConsumoLib.ctlImpresoras
                ' The invoice form opens only when a physical invoice printer is configured.
                If ctlImp1.DevolverImprimirFacturaFisico.Length > 0 Then

                    cfacturandoThread()


                End If
            Else
                Exit Sub
            End If

            ' In history mode, each old account line with a debt is marked fully paid and gets one
            ' payment record. All records share one grouping ID.
            If _desdeHistorico Then
                Dim ctlPagos1 As New ControlConsumoLib.clsPagos
                ' A single grouping ID ties together all payments made in this pass.
                Dim agruparPagoID As Integer = ctlPagos1.getMaxAgruparPagoID
                Dim suma As Double = 0
                Dim ctlp1 As New ControlConsumoLib.ctlProductos
                For i = 0 To Me.dgvDetalle.RowCount - 1
                    ctlp1.SetProductoID(dgvDetalle.Rows(i).Cells("ProductoID").Value)
                    ctlp1.CargarPrecio()
                    ' Uses the product's current price. With price 10, quantity 3 and debt 25, the
                    ' discount recorded is 30 - 25 = 5.
                    suma = ctlp1.getPrecio * dgvDetalle.Rows(i).Cells("Cantidad").Value
                    If Me.dgvDetalle.Rows(i).Cells("Debe").Value > 0 Then
                        ctlDet.SetID(dgvDetalle.Rows(i).Cells("ID").Value)
                        ctlDet.PagoParcialCuenta(dgvDetalle.Rows(i).Cells("Pago").Value + dgvDetalle.Rows(i).Cells("Debe").Value, 0, True, "")
                        Dim ctlPag1 As New ControlConsumoLib.clsPagos
                        ctlPag1._Fecha = Now
                        ctlPag1._MaquinaPago = My.Computer.Name
                        ctlPag1._DetalleCuentaID = Me.dgvDetalle.Rows(i).Cells("ID").Value
                        ' Account 3 also records the masked card; any other value is stored as
                        ' account 1.
                        If _pagandoConCuenta = 3 Then
                            ctlPag1._MontoBs = Me.dgvDetalle.Rows(i).Cells("Debe").Value
                            ctlPag1._cuentaID = 3
                            ctlPag1._nroTarjeta = nrotarjeta & "00000000" & nrotarjeta2
                        Else
                            ctlPag1._MontoBs = Me.dgvDetalle.Rows(i).Cells("Debe").Value
                            ctlPag1._cuentaID = 1
                        End If
                        ctlPag1._Descuento = suma - dgvDetalle.Rows(i).Cells("Debe").Value
                        ' A failed insert restores the line's previous paid and owed amounts, then
                        ' closes the form and exits.
                        If ctlPag1.Insertar(agruparPagoID, _meseroIDlogged) > 0 Then

                        Else
                            ctlDet.PagoParcialCuenta(dgvDetalle.Rows(i).Cells("Pago").Value, Me.dgvDetalle.Rows(i).Cells("Debe").Value, False, "")
                            MsgBox("Problema pagando, revise nuevamente")
                            Me.Close()
                            Exit Sub
                        End If
                    End If
                Next


            End If

            Try
                ' Outside fast food, kitchen orders are printed. A second copy marked for takeaway
                ' is printed when the visit has a takeaway ID.
                If ConfigToptech.configuration.gComidaRapida = False Then
                    Dim dt As DataTable
                    dt = dgvPedido.DataSource
                    ImprimiendoComandas.printComandas(dt, False, _nroOrden, "", False, ctlMesero1.devolverNombre, lblMesa.Text, txtMesa.Text, True, ctlVis.GetID, "", "")
                    If ctlVis.GetParaLlevarID > 0 Then
                        Dim dt2 As DataTable
                        dt2 = dgvPedido.DataSource
                        ImprimiendoComandas.printComandas(dt2, False, _nroOrden, "", True, ctlMesero1.devolverNombre, lblMesa.Text, txtMesa.Text, True, ctlVis.GetID, "", "")
                    End If
                Else
                    ' Fast food in small format prints the customer ticket, then the kitchen
                    ' orders. Large format prints neither here.
                    If ConfigToptech.configuration.gFormatoFacturaGrande = False Then
                        ImprimiendoComandas.printTicketComidaRapida(dgvPedido.DataSource, False, _nroOrden, apellido1, True, ctlMesero1.devolverNombre, lblMesa.Text, txtMesa.Text, True, CDbl(txtMontoPedido.Text), False, False, False, ctlVis.GetID)
                        Dim dt As DataTable
                        dt = dgvPedido.DataSource
                        ImprimiendoComandas.printComandas(dt, False, _nroOrden, apellido1, True, ctlMesero1.devolverNombre, lblMesa.Text, txtMesa.Text, True, ctlVis.GetID, "", "")

                        Dim ctlImp1 As New ControlConsumoLib.ctlImpresoras
                        ' The "Pagando" message appears only when no invoice printer is set.
                        If ctlImp1.DevolverImprimirFacturaFisico.Length = 0 Then
                            MsgBox("Pagando....")
                        End If

                    End If
                End If

            Catch exc As Exception
                ' Print errors are only shown. The saved data stays and the closing steps still
                ' run.
                MsgBox(exc.Message)
            End Try
        End If

        ' History, secondary and waiting orders close the form; only waiting orders free the visit
        ' first. Fast food frees and resets to take the next order, and other modes free and
        ' close.
        If _desdeHistorico Or _pedidoSecundario Or _pedidoEspera Then
            If _pedidoEspera Then
                ctlVis.Ocupar1(False)
            End If
            Me.Close()
        Else
            If ConfigToptech.configuration.gComidaRapida Then
                ctlVis.Ocupar1(False)
                reiniciarCuenta()
            Else
                ctlVis.Ocupar1(False)
                Me.Close()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Prints a deletion slip with the quantity, product name, and, outside fast food, the table
    ''' and user. It goes to the printer assigned to the product's type.
    ''' </summary>
    Public Sub Borrando(Cant As Integer, ProductoID As Integer)
        Dim imprimir = False
        Dim clsImp As New ControlConsumoLib.ctlImpresoras
        Dim ctlPro As New ControlConsumoLib.ctlProductos
        ctlPro.SetProductoID(ProductoID)
        Dim ctlPro1 = ctlPro.LlenarClase
        ctlPro.setTipoProductos(ctlPro.getProductoTipoProductoID)
        Dim clsTipProd = ctlPro.LlenarClaseTiposProductos
        clsImp.SetImpresora(clsTipProd._ImpresoraID)
        Dim NombreFisico As String
        Dim impresionOK = False
        NombreFisico = clsImp.devolverNombreFisicoPorID()
        ' A type with no printer name prints nothing and shows no message.
        If NombreFisico.Length = 0 Then Exit Sub
        Dim p As New ControlConsumoLib.PrinterClass(Application.StartupPath, NombreFisico, impresionOK, "Welravio Orden", False)
        ' The PrinterClass constructor reports through impresionOK whether the printer was found.
        If Not impresionOK Then
            MsgBox("No puedo encontrar la impresora " & NombreFisico)
        Else
            With p
                .AlignCenter()
                ' The Chicharroneria style uses one font size smaller at each step than the other
                ' styles.
                If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Chicharroneria Then
                    .BigFont()
                Else
                    .MaxFont()
                End If


                .Bold = True
                .WriteLine("XxXx  BORRANDO  xXxX")
                .GotoSixth(1)
                .NormalBiggerFont()
                .WriteLine(DateTime.Now.ToString)
                .DrawLine()
                If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Chicharroneria Then
                    .NormalBiggerFont()
                Else
                    .BigFont()
                End If
                .GotoSixth(1)
                .WriteChars("")
                .GotoSixth(1)
                .WriteChars("Cant.")
                .GotoSixth(2)
                .WriteChars("Descripcion")
                .WriteLine("")
                .DrawLine()

                If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Chicharroneria Then
                    .NormalBiggerFont()
                Else
                    .BigFont()
                End If
                ' The quantity goes in column 1 and the product name in column 2, matching the
                ' header row above.
                .GotoSixth(1)
                .WriteChars(Cant)
                .GotoSixth(2)
                .WriteChars(ctlPro1._Nombre)
                .WriteLine("")
                If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Chicharroneria Then
                    .BigFont()
                Else
                    .MaxFont()
                End If
                .DrawLine()
                .GotoSixth(1)
                If ConfigToptech.configuration.gComidaRapida = False Then
                    .WriteChars("Mesa: " & txtMesa.Text)
                    .WriteLine("")
                    .WriteChars("Usuario: " & ctlMesero1.devolverNombre)
                End If
                .CutPaper()
                .EndDoc()

            End With
        End If
    End Sub


End Class
