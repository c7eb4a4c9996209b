' Prints a customer bill for one visit on a receipt printer. The printer comes from the venue
' style in gStyleBoliches1, the invoice flag and an optional per-table override. A single
' PrinterClass job then writes the header, item lines with combo components, totals, delivery
' charges, discounts and payments, and takeaway or waiter details, and cuts the paper. Item rows
' come from the caller's DataTable, while combo components and recorded payments are loaded per
' visit through ctlDetalleCuenta. For some styles a second ticket follows, holding either the
' configured comment or the cover charges kept out of the main bill.
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports MySql.Data.MySqlClient
Imports CloudinaryDotNet.Actions
Imports System.Net.Mail
Imports System.Math
Imports System.Windows.Forms
Imports ConfigRennelor.configuration

Partial Public Module ImprimiendoComandas
    ''' <summary>
    ''' Rows need the Producto, Cantidad, Precio, Debe, pago and ProductoID columns, plus Impresora
    ''' for one style and an optional ID column to list combo components. An empty table prints
    ''' nothing and returns True. False is returned only when the first print job cannot be opened.
    ''' desdeFactura steers printer choice, and desdeCuentaTotal decides whether blank invoice-data
    ''' lines are added.
    ''' </summary>
    Public Function printCuentaTotalAndroid(ByVal dgvTotal As DataTable, ByVal txtMesa As String, _
                                  ByVal mesero As String, ByVal desdeCuentaTotal As Boolean, ByVal NroOrden As Integer, ByVal desdeFactura As Boolean, ByVal VisitaID As Integer, ByVal ParaLlevarID As Integer _
                                  , ByVal mesaID As Integer, ByVal TipoEnvio As String, ByVal fecha As Date) As Boolean

        ' Commits pending edits on the caller's own table, so rows marked deleted are gone before
        ' the snapshot is taken.
        dgvTotal.AcceptChanges()
        ' Sorting, Compute sums and the later AcceptChanges calls all work on this copy, not on
        ' the caller's table.
        Dim dgvTotal2 As DataTable = dgvTotal.Copy()
        ' Handed to the PrinterClass constructor and checked right after it; the bill is abandoned
        ' while it is still False.
        Dim bolPrintedOK As Boolean = False
        Dim bolPHL As Boolean = False
        Dim c As New ctlImpresoras
        If dgvTotal2.Rows.Count = 0 Then
            Return True
        End If
        Dim sImpresora As String = ""
        Dim TotalCuenta As Double = 0
        Dim log As New clsLogg

        ' Used only by the sjLaPazAkapana style: cover rows are summed here during the item loop
        ' and printed on their own ticket at the end.
        Dim CoverTotal As Single = 0
        Dim cantCovers As Integer = 0
        ' Stigma maps the first row's Impresora value to a physical printer, and Chef always uses
        ' the bill printer. Other styles use the invoice printer when desdeFactura is set and fall
        ' back to the bill printer when that name comes back empty.
        If gStyleBoliches1 = styleBolichesId.Stigma Then
            sImpresora = c.devolverNombreFisicoPorNombre(dgvTotal2.Rows(0)("Impresora").ToString)
        ElseIf gStyleBoliches1 = styleBolichesId.Chef Then
            sImpresora = c.devolverImpresoraCuentaFisico
        Else
            If desdeFactura = True Then
                sImpresora = c.DevolverImprimirFacturaFisico
                If sImpresora = "" Then
                    sImpresora = c.devolverImpresoraCuentaFisico
                End If
            Else
                sImpresora = c.devolverImpresoraCuentaFisico
            End If
        End If
        ' A non-empty override configured for the table replaces whatever printer was picked
        ' above; takeaway bills (mesaID 0) never look it up.
        If mesaID > 0 Then
            Dim s As New ctlSalones
            Dim impresoraOverride As String = s.devolverImpresoraCuentaOverride(mesaID)
            If impresoraOverride.Length > 0 Then
                sImpresora = impresoraOverride
            End If
        End If
        Dim P As PrinterClass
        If gStyleBoliches1 = styleBolichesId.Bestial Then
            P = New PrinterClass("C:\Welravio Bestial", sImpresora, bolPrintedOK, "Welravio Cuenta", False)
        ElseIf gStyleBoliches1 = styleBolichesId.Alquilando Or gStyleBoliches1 = styleBolichesId.Bestial Then
            P = New PrinterClass("C:\Welravio", sImpresora, bolPrintedOK, "Welravio Cuenta", False)
        Else
            ' The logo folder is the application directory only when Logo.bmp is present there.
            ' Otherwise C:\Welravio is used.
            If File.Exists(My.Application.Info.DirectoryPath & "\Logo.bmp") Then
                P = New PrinterClass(My.Application.Info.DirectoryPath, sImpresora, bolPrintedOK, "Welravio Cuenta", False)
            Else
                P = New PrinterClass("C:\Welravio", sImpresora, bolPrintedOK, "Welravio Cuenta", False)
            End If
        End If
        ' Returning before anything is written lets the caller tell a failed printer (False) apart
        ' from an empty bill (True).
        If bolPrintedOK = False Then
            Return False
        End If
        With P
            .BigFont()
            .Bold = True
            ' Several styles print a fixed name in big bold text instead of the logo, BarCholo
            ' prints no header, and the rest print the logo unless gComidaRapida is set.
            If gStyleBoliches1 = styleBolichesId.BarCholo Then
            ElseIf gStyleBoliches1 = styleBolichesId.Paradise Then
                .GotoSixth(2)
                .WriteLine("BAHIA AZUL")
                .FeedPaper(1)
            ElseIf gStyleBoliches1 = styleBolichesId.ParadisePag Then
                .WriteLine("CASA DEL SABOR")
                .FeedPaper(1)
            ElseIf gStyleBoliches1 = styleBolichesId.Stigma Then
                .GotoSixth(2)
                .WriteLine("LA ESQUINA")
                .FeedPaper(1)
            ElseIf gStyleBoliches1 = styleBolichesId.Toptech Then
                .GotoSixth(2)
                .WriteLine("NORTESOFT")
                .FeedPaper(1)
            ElseIf gStyleBoliches1 = styleBolichesId.SjTech Then
                .GotoSixth(2)
                .WriteLine("CAFE CENTRAL")
                .FeedPaper(1)
            ElseIf gStyleBoliches1 = styleBolichesId.LaCasaDeLaNostalgia Then
                .GotoSixth(2)
                .WriteLine("EL FAROL")
                .FeedPaper(1)
            Else
                If gComidaRapida Then
                Else
                    .PrintLogo()
                End If
            End If
            Dim cv As New ctlVisitas
            ' For CasaCampoMonasterio the module-level _nroCuenta is refreshed from today's
            ' observations and printed under the title. Every style then writes the current
            ' _nroCuenta back through ModificarObservacion.
            If gStyleBoliches1 = styleBolichesId.CasaCampoMonasterio Then
                _nroCuenta = cv.DevolverObservacionNroCuenta(Today)
            End If
            cv.ModificarObservacion(_nroCuenta.ToString)
            .GotoSixth(1)
            .UnderlineOn()
            .AlignCenter()
            ' Takeaway bills use their delivery type as the title, with two spellings of a
            ' trailing tag stripped; table bills are titled CUENTA.
            If ParaLlevarID > 0 Then
                .WriteLine(TipoEnvio.Replace(" PeYa", "").Replace(" PeYA", ""))
            Else
                .WriteLine("CUENTA")
            End If
            If gStyleBoliches1 = styleBolichesId.CasaCampoMonasterio Then
                .WriteLine(_nroCuenta.ToString)
            End If
            .AlignLeft()
            .UnderlineOff()
            .GotoSixth(1)
            .NormalFont()
            .WriteLine("")
            .WriteLine("Fecha: " & ArmarFechaSTR(fecha))
            .WriteLine("")
            .NormalBiggerFont()
            ' Real tables get a "Mesa: " prefix; otherwise txtMesa is printed on its own in upper
            ' case.
            If mesaID > 0 Then
                .WriteLine("")
                .Writeline("Mesa: " & txtMesa)
            Else
                .WriteLine("")
                .WriteLine(txtMesa.ToUpper)
            End If
            If NroOrden > 0 Then
                .WriteLine("")
                .Writeline("Orden: " & NroOrden)
                .WriteLine("")
            End If
            ' Only for AmarillaCasa: the customer's name and two phone numbers are read for this
            ' visit, and nothing is printed when the query returns no row.
            If gStyleBoliches1 = styleBolichesId.AmarillaCasa Then
                Dim dtDatos As DataTable = BD.ConsultaVer("Select Nombre, Apellidos, celular, fijo from Clientes left join Visitas " + "on visitas.ClienteID  =Clientes.ID " & _
                                                          "where Visitas.ID = " & VisitaID)
                If dtDatos.Rows.Count > 0 Then
                    .WriteLine("")
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteLine("Nombre : " & dtDatos.Rows(0).Item(0).ToString & " " & dtDatos.Rows(0).Item(1).ToString)
                    .GotoSixth(1)
                    .WriteLine("Telf. : " & dtDatos.Rows(0).Item(2).ToString & " / " & dtDatos.Rows(0).Item(3).ToString)
                    .WriteLine("")
                End If
            End If
            ' Column headers sit at positions 1, 4.1, 5 and 6. Item rows reuse 5 and 6 but put the
            ' quantity at 4.5.
            .NormalFont()
            .Bold = True
            .GotoSixth(1)
            .WriteChars("Descripción")
            .GotoSixth(4.1)
            .WriteChars("Cant.")
            .GotoSixth(5)
            .WriteChars("Precio")
            .GotoSixth(6)
            .WriteChars("Total")
            .Bold = False
            .WriteLine("")
            .DrawLine()
            .NormalFont()
            dgvTotal2.AcceptChanges()
            Dim dv As New DataView(dgvTotal2)
            ' Sorting by ProductoID descending prints rows of the same product next to each other.
            dv.Sort = "ProductoID DESC"

            Dim c1 As New ctlDetalleCuenta()
            ' Combo components for the whole visit are loaded once and filtered per item row
            ' below.
            Dim dt As DataTable = c1.ToReturnCombosVisita(VisitaID)
            For Each row In dv
                ' For this style, any row whose name contains COVER (any case) is not printed and
                ' adds nothing to TotalCuenta. Its amount and quantity go to the cover ticket
                ' instead.
                If gStyleBoliches1 = styleBolichesId.sjLaPazAkapana And row("Producto").ToString.ToUpper.Contains("COVER") Then
                    CoverTotal += row("Debe")
                    cantCovers += row("Cantidad")
                Else
                    .GotoSixth(1)
                    Dim tmps As String = ""
                    ' This font is only used to measure widths; the printer's own fonts do the
                    ' printing.
                    Dim fuente As New Font("FontA1x1", 9)
                    ' Grows the name one character at a time until its measured width passes 155
                    ' pixels, then drops the last two characters. If the 20th character crosses
                    ' the limit, 18 are kept; a name that never crosses it is kept whole.
                    For i As Integer = 0 To row("Producto").ToString.Length - 1

                        tmps += row("Producto").ToString.Substring(i, 1)

                        Dim size As Size = TextRenderer.MeasureText(tmps, fuente)
                        If size.Width > 155 Then
                            tmps = tmps.Substring(0, tmps.Length - 2)
                            Exit For
                        End If
                    Next
                    ' SolisInn prints the full name and ends the line, so its quantity, price and
                    ' total land on the next line.
                    If gStyleBoliches1 = styleBolichesId.SolisInn Then
                        .WriteLine(row("Producto").ToString)
                    Else
                        .WriteChars(tmps)
                    End If

                    .GotoSixth(4.5)
                    Dim cant As Double = row("Cantidad")
                    ' The "##.##" pattern trims trailing zeros: 2 prints as "2" and 1.5 as "1.5",
                    ' while 0 prints as an empty string.
                    .WriteChars(cant.ToString("##.##"))
                    .GotoSixth(5)
                    .WriteChars(Math.Round(NZ(row("Precio"), 0), 1))
                    .GotoSixth(6)
                    ' The printed line total is Debe plus pago for the row. TotalCuenta instead
                    ' adds Cantidad × Precio. With 2 × 10 and Debe 18, the line shows 18 while 20
                    ' goes into TotalCuenta, and that gap feeds the discount block further down.
                    Dim Total As Double = NZ(row("Debe"), 0) + NZ(row("pago"), 0)
                    .WriteChars(Math.Round(Total, 1).ToString)
                    .WriteLine("")
                    TotalCuenta += row("cantidad") * row("precio")

                    ' Components are listed only when the copy has an ID column. Each row's ID is
                    ' matched as a quoted string against the ID column of the visit's combo table.
                    If dgvTotal2.Columns("ID") IsNot Nothing Then
                        Dim dvDetalle = New DataView(dt)
                        dvDetalle.RowFilter = "ID" & "= '" & row("ID") & "'"
                        For Each rowCombo In dvDetalle
                            .GotoSixth(1.2)
                            Dim tmps1 As String = ""
                            ' Same width cut as for product names, at 152 pixels because component
                            ' lines start further right at 1.2.
                            For i As Integer = 0 To rowCombo("CompuestoPor").ToString.Length - 1

                                tmps1 += rowCombo("CompuestoPor").ToString.Substring(i, 1)

                                Dim size1 As Size = TextRenderer.MeasureText(tmps1, fuente)
                                If size1.Width > 152 Then
                                    tmps1 = tmps1.Substring(0, tmps1.Length - 2)
                                    Exit For
                                End If
                            Next
                            ' Components whose trimmed text starts with RECETA, in any case, are
                            ' left off the bill.
                            If tmps1.Trim.ToUpper.StartsWith("RECETA") Then
                                'NO IMPRIME RECETAS
                            Else
                                .WriteChars("-" + tmps1)
                                .GotoSixth(4.5)
                                .WriteChars(rowCombo("Cantidad").ToString)
                                .WriteLine("")
                            End If
                        Next
                    End If
                End If

            Next
            dgvTotal2.AcceptChanges()
            .NormalBiggerFont()
            .DrawLine()
            .GotoSixth(1)

            ' "1=1" lets Compute sum every row. The cover style instead excludes rows whose
            ' Producto starts with COVER.
            Dim cond As String = "1=1"
            If gStyleBoliches1 = styleBolichesId.sjLaPazAkapana Then
                cond = "Producto not like 'COVER*'"
            End If
            ' Both sums ignore the cover rows excluded by cond; PagoYDebe holds the total of the
            ' pago column.
            Dim TotalDebe As Double = Convert.ToDouble(dgvTotal2.Compute("Sum(Debe)", cond))
            Dim PagoYDebe As Double = Convert.ToDouble(dgvTotal2.Compute("sum(pago)", cond))
            Dim saldo As Double = 0
            ' Mode 1 keeps a positive TotalDebe as it is. Mode 2 passes it through toDecimalSIN
            ' with 0 and any other mode with 2. In every mode a zero or negative debt gives saldo
            ' 0.
            If gRedonderCentavosGlocal = 1 Then
                saldo = FormatNumber(Math.Round(TotalDebe * 2) / 2, 1)
                If TotalDebe > 0 Then
                    saldo = TotalDebe
                Else
                    saldo = 0
                End If
            ElseIf gRedonderCentavosGlocal = 2 Then
                saldo = Convert.ToDouble(toDecimalSIN(If(TotalDebe > 0, TotalDebe, 0), 0))
            Else
                saldo = Convert.ToDouble(toDecimalSIN(If(TotalDebe > 0, TotalDebe, 0), 2))
            End If
            Dim delivery As Double = 0
            Dim deliveryDsct As Double = 0
            'DELIVERY
            If ParaLlevarID > 0 Then
                Dim clsPYa = New ctlParaLLevar
                clsPYa.SetParaLlevarID(ParaLlevarID)
                delivery = clsPYa.getMontoDelivery()

                Dim dtDelivery = BD.ConsultaVer("select delivery_Dscto from DeliveryApp where Visita_ID=" & VisitaID)
                If dtDelivery.Rows.Count > 0 Then
                    deliveryDsct = NZ(dtDelivery.Rows(0)(0), 0)
                End If
            End If
            ' With a delivery fee the first amount is labelled Subtotal, followed by Delivery and
            ' Total lines. For example, saldo 50, pago 0 and delivery 10 print Subtotal 50,
            ' Delivery 10 and Total 60.
            If delivery > 0 Then
                .WriteChars("Subtotal ")
            Else
                .WriteChars("Total ")
            End If
            .GotoSixth(5)
            ' Adding the paid amount back shows the full bill value, not just what is still owed.
            .WriteChars(Math.Round(saldo + PagoYDebe, 2).ToString + " Bs ")

            .WriteLine("")

            'DELIVERY
            If delivery > 0 Then
                .GotoSixth(1)
                .WriteChars("Delivery ")
                .GotoSixth(5)
                .WriteChars(Math.Round(delivery, 2).ToString + " Bs ")
                .WriteLine("")
                .DrawLine()
                .GotoSixth(1)
                .WriteChars("Total ")
                .GotoSixth(5)
                .WriteChars(Math.Round(saldo + PagoYDebe + delivery, 2).ToString + " Bs ")
                .WriteLine("")
            End If
            ' The delivery discount is printed for information only and is not subtracted from any
            ' printed total.
            If deliveryDsct > 0 Then
                .Bold = True
                .WriteLine("")
                .GotoSixth(1)
                .WriteChars("Delivery Dscto")
                .GotoSixth(5)
                .WriteChars(Math.Round(deliveryDsct, 2).ToString + " Bs ")
                .WriteLine("")
                .Bold = False
            End If
            ' This holds exactly when PagoYDebe is non-zero. Por Cobrar then shows what remains:
            ' saldo 30, pago 20 and no delivery print Total 50 and Por Cobrar 30.
            If saldo + PagoYDebe + delivery <> saldo + delivery Then
                .GotoSixth(1)
                .Bold = True
                .WriteChars("Por Cobrar")
                .GotoSixth(5)
                .WriteChars(Math.Round(saldo + delivery, 2).ToString + " Bs ")
                .WriteLine("")
                .Bold = False
            End If

            ' The Pica style skips several of these spacer lines to keep its ticket shorter.
            If gStyleBoliches1 <> styleBolichesId.Pica Then
                .WriteLine("")
            End If
            ' Entered when the list-price total, rounded to units, exceeds the rounded outstanding
            ' debt. A customer with a percentage discount gets the percentage plus its amount;
            ' otherwise only a non-zero amount is printed. List 100, Debe 80 and pago 0 give 20.
            ' List 100, Debe 50 and pago 50 enter the block but print nothing.
            If Math.Round(TotalCuenta, 0) > Math.Round(TotalDebe, 0) Then
                .NormalBiggerFont()
                .Bold = True
                .GotoSixth(1)
                Dim descuento As Double = 0
                ' descuento is filled by DevolverDescuento through its argument and stays 0 when
                ' the visit has no customer.
                Dim cliId As Integer = cv.DevolverclienteID(VisitaID)
                If cliId > 0 Then
                    Dim clie As New ctlClientes
                    clie.DevolverDescuento(cliId, descuento, 0, 0, "")
                End If
                If descuento > 0 Then
                    .MaxFont()
                    .WriteLine("Descuento del " & descuento & "%")
                    .NormalBiggerFont()
                    .WriteChars("Equivalente a " & Math.Round(TotalCuenta - TotalDebe - PagoYDebe, 1) & " Bs. ")
                Else
                    If TotalCuenta - TotalDebe - PagoYDebe <> 0 Then
                        .NormalBiggerFont()
                        .WriteChars("Descuento de " & Math.Round(TotalCuenta - TotalDebe - PagoYDebe, 1) & " Bs. ")
                    End If
                End If

                .Bold = False
                .WriteLine("")
                .WriteLine("")
            End If
            ' The notice appears only when gManejaElServicio and gComidaRapida are both off.
            ' AguaDeBebe gets the service wording and other styles get the tip wording.
            If Not gManejaElServicio And Not gComidaRapida Then
                If Not gStyleBoliches1 = styleBolichesId.AguaDeBebe Then
                    .NormalFont()
                    .WriteLine("Propina no incluida.")
                    If gStyleBoliches1 <> styleBolichesId.Pica Then
                        .WriteLine("")
                    End If
                Else
                    .NormalFont()
                    .WriteLine("El servicio no viene incluido.")
                    .WriteLine("")
                End If
            End If
            .NormalBiggerFont()
            If gStyleBoliches1 = styleBolichesId.MiamiCasaOld Or gStyleBoliches1 = styleBolichesId.Icedtringer Then
                .NormalFont()
            End If
            .Bold = True
            .GotoSixth(1)

            ' One line per recorded payment, with its method name and amount rounded to one
            ' decimal. dt1 is reused later to decide whether a planned payment method is still
            ' worth printing.
            Dim dt1 As DataTable = c1.ToReturnPagoCuentas(VisitaID)
            For i As Integer = 0 To dt1.Rows.Count - 1
                .WriteChars("Pagó con " & dt1.Rows(i)("Nombre") & " :  " & Math.Round(dt1.Rows(i)("Monto"), 1))
                .WriteLine("")
            Next
            .NormalFont()
            .GotoSixth(1)
            Dim confi1 As New ctlConfiguraciones
            Dim comentario As String = confi1.devolverComentario
            ' Style code 312 leaves the comment off the bill because it gets a ticket of its own
            ' after the cut.
            If comentario.Length > 0 And Not gStyleBoliches1 = 312 Then
                .WriteLine("")
                .WriteLine(comentario & "")
                .WriteLine("")
            End If

            .WriteChars("Gracias por su preferencia!")
            .WriteLine("")
            ' Takeaway bills print order, delivery and pickup details from a clsParaLLevar loaded
            ' once; table bills go to the Else branch, which prints the waiter instead.
            If ParaLlevarID > 0 Then

                Dim pp1 As New ctlParaLLevar
                pp1.SetParaLlevarID(ParaLlevarID)
                Dim clasespllv As clsParaLLevar = pp1.LlenarClase

                ' Each delivery channel fetches its order number with its own code (1, 6 or 3),
                ' and a number is printed only when it is longer than one character.
                If VariableGeneral.gPedidosYa And TipoEnvio.ToUpper.StartsWith("PEDIDOS YA") Then
                    Dim clsDP As New clsDeliveryApp
                    Dim nroDP As String = clsDP.getOrderNroByVisitaId(VisitaID, 1, 0)
                    If nroDP.Length > 1 Then
                        .WriteLine("")
                        .WriteChars("PedidosYa Nro: " & nroDP)
                        .WriteLine("")
                    End If
                End If

                If TipoEnvio.ToUpper.StartsWith("TAPEKE") Then
                    Dim clsDP As New clsDeliveryApp
                    Dim nroDP As String = clsDP.getOrderNroByVisitaId(VisitaID, 6, 0)
                    If nroDP.Length > 1 Then
                        .WriteLine("")
                        ' This channel prints only the first six characters of its order number,
                        ' followed by the invoice name and tax ID stored on the order.
                        .WriteChars("Tapeke Nro: " & nroDP.Substring(0, 6))
                        .WriteLine("")
                        .WriteLine("Nombre Factura: " & clasespllv._NombreFactura)
                        .WriteLine("NIT: " & clasespllv._NIT)
                    End If
                End If


                ' Style code 261 adds a third order number, looked up with code 3.
                If gStyleBoliches1 = 261 Then
                    Dim clsDMM As New clsDeliveryApp
                    Dim nroDMM As String = clsDMM.getOrderNroByVisitaId(VisitaID, 3, 0)
                    If nroDMM.Length > 1 Then
                        .WriteLine("")
                        .WriteChars("Reparto Central Nro: " & nroDMM)
                        .WriteLine("")
                    End If
                End If

                ' A courier name is printed only when the order has a non-zero _Motociclista set.
                If clasespllv._Motociclista > 0 Then
                    Dim m = New ctlMeseros
                    m.SetMeseroID(clasespllv._Motociclista)
                    Dim repartidor As String = m.devolverNombre()
                    .WriteLine("")
                    .WriteChars("Repartidor: " & repartidor)
                    .WriteLine("")
                End If

                ' The planned payment method is shown only while no payment is recorded; the
                ' trailing blank line is printed in both cases.
                If clasespllv._MetodoPago.Length > 0 Then
                    If dt1.Rows.Count > 0 Then
                        'no hace nada
                    Else
                        .WriteLine("")
                        .WriteChars("Pagara con : " & clasespllv._MetodoPago)
                    End If
                    .WriteLine("")
                End If


                ' An order with invoice data (a NIT longer than one character or a non-empty name)
                ' prints that data. Otherwise a full-bill print with the invoice-data setting on
                ' gets blank fill-in lines, and the WelravioToptech invoicing type adds ID-type
                ' boxes and an email line.
                If clasespllv._NIT.Length > 1 Or clasespllv._NombreFactura.Length > 0 Then
                    .WriteLine("")
                    .WriteChars("Fact.: " & clasespllv._NombreFactura)
                    .WriteLine("")
                    .WriteChars("NIT: " & clasespllv._NIT)
                    .WriteLine("")
                Else
                    If desdeCuentaTotal Then
                        Dim cfig As New ctlConfiguraciones
                        Dim prabolFactura As Boolean = cfig.devolverImprimirdatosFactura
                        If prabolFactura Then
                            If gTipoFacturacion = TiposFacturacion.WelravioToptech Then
                                If Not gStyleBoliches1 = styleBolichesId.Pica Then
                                    .WriteLine("")
                                End If
                                .WriteChars("Nombre ...............................................")
                                .FeedPaper(2)
                                .WriteLine("")
                                .WriteChars("NIT .....................................................")
                                .WriteLine("")
                                .WriteChars("NIT(  )  CI(  )  Extranjero(  ) Pasaporte(  )")
                                .WriteLine("")
                                .FeedPaper(1)
                                .WriteLine("")
                                .WriteChars("Email .....................................................")
                                .WriteLine("")
                            Else
                                .WriteLine("")
                                .WriteChars("Nombre ...............................................")
                                .FeedPaper(2)
                                .WriteLine("")
                                .WriteChars("NIT .....................................................")
                                .WriteLine("")
                            End If
                        End If
                    End If
                End If


                ' The address is wrapped in 40-character chunks, with "Dir.: " only before the
                ' first. A 95-character address prints as 40, 40 and 15.
                If clasespllv._Direccion.Length > 0 Then

                    Dim dir As String = clasespllv._Direccion
                    Dim baseDir As String = "Dir.: "
                    While dir.Length > 0
                        If dir.Length < 40 Then
                            .WriteChars(baseDir & dir)
                            .WriteLine("")
                            dir = dir.Remove(0, dir.Length)
                        Else
                            .WriteChars(baseDir & dir.Substring(0, 40))
                            .WriteLine("")
                            dir = dir.Remove(0, 40)
                        End If
                        baseDir = ""
                    End While
                End If

                If clasespllv._Telefono.Length > 0 Then
                    .WriteChars("Telf.: " & clasespllv._Telefono)
                    .WriteLine("")
                End If
                Dim horaEntr As String = ""
                ' Only the time is printed when the pickup's day of the month matches today's;
                ' otherwise the date is added. MiamiCasaOld and Icedtringer always print the date.
                If clasespllv._HoraRecoger.Day = Today.Day And Not gStyleBoliches1 = styleBolichesId.MiamiCasaOld And Not gStyleBoliches1 = styleBolichesId.Icedtringer Then
                    horaEntr = clasespllv._HoraRecoger.ToString("HH:mm")
                Else
                    horaEntr = clasespllv._HoraRecoger.ToString("dd/MM/yy HH:mm")
                End If

                ' The literal address "Recogera en local" marks a pickup and any other address a
                ' delivery. With no address, a pickup more than 30 minutes ahead is printed bold
                ' and larger.
                If clasespllv._Direccion.Length > 0 Then
                    If clasespllv._Direccion = "Recogera en local" Then
                        .WriteChars("Recoge a " & horaEntr)
                        .WriteLine("")
                    Else
                        .WriteChars("Entrega a " & horaEntr)
                        .WriteLine("")
                    End If
                Else
                    If clasespllv._HoraRecoger > Now.AddMinutes(30) Then
                        .Bold = True
                        .BigSmallerFont()
                    End If
                    .WriteChars("Recoge a " & horaEntr)
                    .WriteLine("")
                    .Bold = False
                    .NormalFont()
                End If
                ' Coordinates are rounded to six decimals, and commas become dots so a comma
                ' decimal separator from the current culture does not show. A location QR code
                ' follows. The channel matched by the earlier order-number check skips this block.
                If clasespllv._laty_num <> 0 And Not TipoEnvio.ToUpper.StartsWith("PEDIDOS YA") Then
                    .WriteChars("GPS: " & Math.Round(clasespllv._laty_num, 6).ToString.Replace(",", ".") _
                                        & " , " & Math.Round(clasespllv._lonx_num, 6).ToString.Replace(",", "."))
                    .WriteLine("")
                    QRubicacion(False, clasespllv._laty_num, clasespllv._lonx_num, P)
                End If
                If clasespllv._notas.Length > 0 Then
                    .WriteChars("Notas:" & clasespllv._notas)
                    .WriteLine("")
                End If
            Else
                ' Table bills get blank invoice lines only when the invoice-data setting is on and
                ' desdeCuentaTotal is set, and then the waiter's name when one was passed.
                Dim cfig1 As New ctlConfiguraciones
                Dim prabolFactura1 As Boolean = cfig1.devolverImprimirdatosFactura
                If Not prabolFactura1 Then
                    'no hace nada
                Else
                    If desdeCuentaTotal Then
                        If prabolFactura1 Then
                            If prabolFactura1 Then
                                If gTipoFacturacion = TiposFacturacion.WelravioToptech Then
                                    .WriteLine("")
                                    .WriteChars("Nombre ...............................................")
                                    .FeedPaper(2)
                                    .WriteLine("")
                                    .WriteChars("NIT .....................................................")
                                    .WriteLine("")
                                    .WriteChars("NIT(  )  CI(  )  Extranjero(  ) Pasaporte(  )")
                                    .WriteLine("")
                                    .FeedPaper(1)
                                    .WriteLine("")
                                    .WriteChars("Email .....................................................")
                                    .WriteLine("")
                                Else
                                    .WriteLine("")
                                    .WriteChars("Nombre ...............................................")
                                    .FeedPaper(2)
                                    .WriteLine("")
                                    .WriteChars("NIT .....................................................")
                                    .WriteLine("")
                                End If
                            End If
                        End If
                    End If
                End If


                If mesero.Length > 0 Then
                    .WriteLine("")
                    .NormalBiggerFont()
                    .WriteChars("Mesero " & mesero)
                    .WriteLine("")
                End If
            End If

            ' The footer text is chosen by the gPeluqueria and gGimnasio business-type flags.
            .smallFont()
            If gPeluqueria Then
                .WriteChars("Sistema Beautytech by Nortesoft")
            ElseIf gGimnasio Then
                .WriteChars("Sistema Gymtech by Nortesoft")
            Else
                .WriteChars("Sistema Welravio by Nortesoft")
            End If
            If ParaLlevarID = 0 Then
                Dim FeedNumber As Integer = 0
                ' Table bills with at most 15 rows are fed three blank lines before the account
                ' number; takeaway bills and longer bills get no feed here.
                If dgvTotal2.Rows.Count > 15 Then
                Else
                    FeedNumber = 25 - dgvTotal2.Rows.Count
                    FeedNumber = 3
                    .FeedPaper(FeedNumber)
                End If
            End If

            ' The visit ID serves as the printed account number; Sjasmelya prints it centred in a
            ' bigger bold font.
            If gStyleBoliches1 = styleBolichesId.Sjasmelya Then
                .WriteLine("")
                .NormalBigFont()
                .Bold = True
                .AlignCenter()
                .WriteLine("Cuenta: " & VisitaID.ToString)
                .WriteLine("")
            Else
                .WriteLine("")
                .WriteChars("Cuenta " & VisitaID)
                .WriteLine("")
            End If
            If gStyleBoliches1 = styleBolichesId.MiamiCasaOld Or gStyleBoliches1 = styleBolichesId.Icedtringer Then
                Dim cligim As New clsConfiguraciones()
                .AlignCenter()
                .NormalBiggerFont()
                .WriteLine(cligim.devolverDescripcion())
            End If
            ' A last character is written before CutPaper and EndDoc, which close the bill's print
            ' job.
            .tinnyFont()
            .WriteChars(".")
            .CutPaper()
            .EndDoc()
        End With

        ' Style code 312 prints the configured comment as a separate ticket on the same printer
        ' once the bill has been cut, and only when the comment is non-empty.
        If gStyleBoliches1 = 312 Then
            Dim conf1 As New ctlConfiguraciones
            Dim Comentario As String = conf1.devolverComentario
            If Comentario.Length > 0 Then
                P = New PrinterClass(Application.StartupPath, sImpresora, bolPrintedOK, "WelravioComments", False)
                With P
                    .NormalFont10()
                    .Bold = False
                    .WriteLine("")
                    .WriteLine(Comentario & "")
                    .WriteLine("")
                    .CutPaper()
                    .EndDoc()
                End With
            End If
        End If
        ' The cover ticket is printed only when covers were collected above. The unit price is
        ' CoverTotal divided by cantCovers, rounded to one decimal: three covers totalling 45 show
        ' 15 each. Its date is the current time, not the fecha argument.
        If gStyleBoliches1 = styleBolichesId.sjLaPazAkapana Then
            If CoverTotal > 0 Then
                P = New PrinterClass("C:\Welravio\", sImpresora, bolPrintedOK, "Welravio Cover", False)
                With P
                    .BigFont()
                    .Bold = True
                    .GotoSixth(2)
                    .UnderlineOn()
                    .WriteLine("        CUENTA")
                    .UnderlineOff()
                    .GotoSixth(1)
                    .NormalFont()
                    .WriteChars("")
                    .WriteLine("Fecha: " & ArmarFechaSTR(Date.Now))
                    .NormalBiggerFont()
                    .WriteChars("")
                    .WriteLine(txtMesa)
                    .NormalFont()
                    .FeedPaper(2)
                    .Bold = True
                    .DrawLine()
                    .GotoSixth(1)
                    .WriteChars("Descripción")
                    .GotoSixth(4.1)
                    .WriteChars("Cant.")
                    .GotoSixth(5)
                    .WriteChars("Precio")
                    .GotoSixth(6)
                    .WriteChars("Total")
                    .Bold = False
                    .WriteLine("")
                    .DrawLine()
                    .DrawLine()
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Cover")
                    .GotoSixth(4.3)
                    .WriteChars(cantCovers)
                    .GotoSixth(5)
                    .WriteChars(Math.Round(CoverTotal / cantCovers, 1).ToString)
                    .GotoSixth(6)
                    .WriteChars(Math.Round(CoverTotal, 1).ToString)
                    .WriteLine("")

                    .NormalBiggerFont()
                    .DrawLine()
                    .DrawLine()
                    .GotoSixth(1)
                    .WriteChars("Total: ")
                    .GotoSixth(5)
                    .WriteChars(Math.Round(CoverTotal, 1).ToString & " Bs.")
                    .WriteLine("")
                    .CutPaper()
                    .EndDoc()
                End With
            End If
        End If
        ' True is returned once the main bill has been written; the extra tickets do not change
        ' the result.
        Return True
    End Function

End Module
