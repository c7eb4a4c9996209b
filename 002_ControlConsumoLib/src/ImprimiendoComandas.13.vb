' Renders one fiscal invoice to a receipt printer or a PDF printer and reports the outcome as a
' string: empty when printing succeeds or is skipped, otherwise an error text. The function first
' reads the stored settings and loads the billed lines from the visit or payment group, unless a
' table is passed in. It then writes the header, item lines, totals, amount in words, a QR code
' and the legends, in that order, through one PrinterClass instance. A billing-mode value chooses
' between a legacy layout, with authorization and control code, and an electronic layout, with a
' long code split over three lines; document-sector values and numeric style codes change fonts,
' columns, decimals and extra lines. Totals gathered in the item loop feed both the totals block
' and the QR payload, so that loop must run before either.
Imports ControlConsumoLib.BD
Imports ControlConsumoLib.VariableGeneral
Imports System.Text
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports Microsoft.CSharp
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Imports System.Drawing

Partial Public Module ImprimiendoComandas

    ''' <summary>
    ''' Returns "" when the invoice was printed or deliberately skipped, and an error text
    ''' otherwise, because the outer Try catches every exception; callers must inspect the returned
    ''' text rather than expect an exception. monto is the amount charged, IceMonto is a tax amount
    ''' that splits the legacy totals, and cambio is the change handed back. dtProdsAFacturar, when
    ''' given, replaces the lines loaded from the database. FormatoImpresionPequeno matters only for
    ''' electronic invoices sent to a physical printer.
    ''' </summary>
    Public Function printFacturaNewFormat(ByVal nroFactura As Integer, ByVal miNIT As String, ByVal nombre As String, ByVal nit As String, ByVal autorizacion As String, ByVal _NroOrden As Integer, ByVal visitaID As Integer,
                                    ByVal AgruparPagoID As Integer, ByVal MonedaString As String, ByVal monto As Double, ByVal IceMonto As Double, ByVal codigo As String, ByVal _fechaLimiteEmision As String, ByVal fecha As Date, ByVal esCopia As Boolean, ByVal Impresora As String, Optional ByVal dtProdsAFacturar As DataTable = Nothing, Optional ByVal facturandoAnticipadamente As Boolean = False, Optional ByVal cambio As Double = 0, Optional ByVal ImprimirEnArchivoPDF As Boolean = False, Optional Observacion As String = "", Optional ByVal AcumuladoPago As Double = 0, Optional meseroID As Integer = 0, Optional ByVal leyGen As String = "", Optional ByVal esContingencia As Boolean = False, Optional CodigoPuntoVenta As Integer = 0, Optional visitas As String = "", Optional ByVal DocumentoSector As Integer = 1, Optional ByVal FormatoImpresionPequeno As Integer = 0) As String

        Try
            Dim nroRepeticiones As Integer
            Dim esAutomatica As Boolean
            Dim porcentajeDescuento As Double
            Dim vppMSN As Boolean
            Dim vppAccount As Boolean
            Dim vppPIN As Boolean
            Dim bol_sin As Boolean

            ' tipoFacturacion starts from the configured mode and may be lowered for this invoice
            ' only; the layout checks below all read this local copy, while the short-format
            ' handoff just after reads the configuration directly.
            Dim tipoFacturacion As Integer = ConfigToptech.configuration.gTipoFacturacion

            ' An electronic installation reprinting an invoice dated before today falls back to
            ' the legacy layout when that invoice has an authorization and a code shorter than 18
            ' characters. Example: yesterday's invoice with a non-empty authorization and a
            ' 10-character code prints as mode 1.
            If fecha < Today And ConfigToptech.configuration.gTipoFacturacion = 2 Then
                If autorizacion.Length > 0 And codigo.Length < 18 Then
                    tipoFacturacion = 1
                End If
            End If
            ' Only electronic invoices sent to a physical printer can be skipped or shortened; PDF
            ' output always goes through the full layout below. Format 2 returns before any
            ' printer is opened, and format 1 returns whatever printFacturaFormatoPequeno returns.
            If ConfigToptech.configuration.gTipoFacturacion = 2 And ImprimirEnArchivoPDF = False Then
                If FormatoImpresionPequeno = 2 Then
                    Return ""
                End If
                If FormatoImpresionPequeno = 1 Then
                    Dim Facturapequeno As String = printFacturaFormatoPequeno(nroFactura, miNIT, nombre, nit, autorizacion, _NroOrden, visitaID, AgruparPagoID, MonedaString, monto, codigo, _fechaLimiteEmision, fecha, Impresora, Observacion, meseroID, CodigoPuntoVenta, visitas, DocumentoSector, FormatoImpresionPequeno)
                    Return Facturapequeno
                End If
            End If
            ' Style codes not listed here keep the default sizes. Codes 295 and 531 also shrink
            ' the fonts and set boblShortPage, which the rest of the method reads to pick narrower
            ' column stops and typed underscore rules in place of DrawLine.
            Dim tamanoLetraGeneralTitulo As Double = 7.5
            Dim tamanoLetraGeneralTexto As Double = 6.5
            Dim boblShortPage As Boolean = False
            If ConfigToptech.configuration.gStyleBoliches1 = 198 Then
                tamanoLetraGeneralTitulo = 8.5
                tamanoLetraGeneralTexto = 7.5
            ElseIf ConfigToptech.configuration.gStyleBoliches1 = 295 Then
                tamanoLetraGeneralTitulo = 6
                tamanoLetraGeneralTexto = 6
                boblShortPage = True
            ElseIf ConfigToptech.configuration.gStyleBoliches1 = 531 Then
                tamanoLetraGeneralTitulo = 5
                tamanoLetraGeneralTexto = 5
                boblShortPage = True
            Else
                tamanoLetraGeneralTitulo = 7.5
            End If

            ' Captured once at the start, so the legacy QR payload carries the date of printing,
            ' not the invoice's fecha.
            Dim fechaHoralocal As Date = Now
            Dim Configuraciones As New ctlConfiguraciones
            Dim imp As ctlImpresoras = New ctlImpresoras()
            Dim pr As PrinterClass
            Dim okPrinter As Boolean = False
            ' PDF output ignores the Impresora argument and targets a printer named FacturaPDF, or
            ' FacturaPDF2 for the listed style codes. Both branches construct the printer the same
            ' way, titling the document with the invoice number, a dash and the code, for example
            ' 125-ABC.
            If ImprimirEnArchivoPDF = True Then
                Dim sufix As String = ""
                If ConfigToptech.configuration.gStyleBoliches1 = 296 Or ConfigToptech.configuration.gStyleBoliches1 = 340 Or ConfigToptech.configuration.gStyleBoliches1 = 24 Or ConfigToptech.configuration.gStyleBoliches1 = 243 Or ConfigToptech.configuration.gStyleBoliches1 = 484 Then
                    sufix = "2"
                End If
                Impresora = "FacturaPDF" & sufix
                pr = New PrinterClass(My.Application.Info.DirectoryPath, Impresora, okPrinter, nroFactura & "-" & codigo, boblShortPage)
            Else
                pr = New PrinterClass(My.Application.Info.DirectoryPath, Impresora, okPrinter, nroFactura & "-" & codigo, boblShortPage)
            End If

            ' okPrinter is read right after construction. When it is False nothing has been
            ' written yet, and the message names the printer that was tried, which for PDF output
            ' is the substituted name.
            If okPrinter = False Then Return "No puedo encontrar la impresora " & Impresora


            ' Every line, font change and alignment from here down goes through pr, so the order
            ' of these calls is the order of the printed invoice.
            With pr
                'CALL PrintLogo
                If ConfigToptech.configuration.gStyleBoliches1 = 457 Or ConfigToptech.configuration.gStyleBoliches1 = 509 Or ConfigToptech.configuration.gStyleBoliches1 = 544 Then
                    .PrintLogo()
                End If
                .AlignCenter()

                .setFont(tamanoLetraGeneralTitulo)
                .Bold = False

                Dim textoCabecera As String = ""
                Dim direccionConfiguraciones As String = ""
                Dim telefonosConfiguraciones As String = ""
                Dim webConfiguraciones As String = ""
                Dim middleEmailConfiguraciones As String = ""

                Dim centroOrtopedico As String = ""
                Dim emailConfiguraciones As String = ""
                Dim codigoActividadEconomica As String = ""

                Dim leyendaAdicional As String = ""
                Dim leyenda As String = ""
                Dim porcentajeDetraccion As Boolean = False
                Dim montoDetraccion As Boolean = False
                With Configuraciones
                    ' Every header, legend and flag variable declared above is passed positionally
                    ' to receive the stored settings, so adding a setting means keeping this
                    ' argument order in step with devolver.
                    .devolver(nroRepeticiones, esAutomatica, porcentajeDescuento, textoCabecera, telefonosConfiguraciones, webConfiguraciones, middleEmailConfiguraciones, direccionConfiguraciones, emailConfiguraciones, codigoActividadEconomica, leyendaAdicional, leyenda, porcentajeDetraccion, montoDetraccion, vppMSN, vppAccount, vppPIN, bol_sin, centroOrtopedico)
                End With
                ' A legend passed in by the caller replaces the stored legend for this invoice
                ' only.
                If leyGen.Length > 0 Then
                    leyenda = leyGen
                End If
                ' Stored header text may use Windows, Unix or old Mac line breaks, and splitting
                ' on all three prints each piece on its own trimmed line. Nothing is removed, so
                ' blank lines in the setting stay as blank printed lines.
                Dim arraySinEnter As String() = textoCabecera.Split(New String() {Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)
                For Each Parte As String In arraySinEnter
                    .WriteLine(Parte.Trim)
                Next
                ' The address prints only when it is set. It is prefixed with "De:" and split the
                ' same way, so a multi-line address keeps its breaks.
                If direccionConfiguraciones.Length > 0 Then
                    Dim arraySinEnterDir As String() = ("De:" & direccionConfiguraciones).Split(New String() {Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)
                    For Each Parte As String In arraySinEnterDir
                        .WriteLine(Parte.Trim)
                    Next
                End If

                .WriteLine(telefonosConfiguraciones)
                ' Electronic invoices name the point of sale under the phone line; legacy invoices
                ' instead carry the SCF 1 line further down.
                If tipoFacturacion = 2 Then
                    .WriteLine("No. Punto de Venta " & CodigoPuntoVenta)
                End If

                Dim arraySinEnter2 As String() = webConfiguraciones.Split(New String() {Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)
                For Each Parte As String In arraySinEnter2
                    .WriteLine(Parte.Trim)
                Next
                ' Both of these settings need more than one character, so a value of a single
                ' stray character prints nothing.
                If middleEmailConfiguraciones.Length > 1 Then
                    .WriteLine("Telefono:" & middleEmailConfiguraciones)
                End If
                If centroOrtopedico.Length > 1 Then
                    .WriteLine(centroOrtopedico)
                End If
                If tipoFacturacion = 1 Then
                    .WriteLine("SCF 1")
                End If

                ' detalleDeCuenta2 loads the billed lines here and is reused later for the combo
                ' listing.
                Dim detalleDeCuenta2 As New ctlDetalleCuenta
                Dim dtProductos As New DataTable

                Dim montoGiftCard As Double = 0
                ' Sums MontoBs over every payment made from an account flagged as a gift card
                ' against this visit's account lines. The sum is capped at monto, so the payable
                ' amount printed later (monto minus this) cannot fall below zero. Example: monto
                ' 100 with 120 in gift-card payments gives 100, and the amount to pay prints as
                ' 0.00.
                montoGiftCard = VariableGeneral.NZ(BD.ConsultaVer("sum(pagos.MontoBs) as MontoGiftCard ", " (Pagos inner join Cuentas on Cuentas.CuentaID = Pagos.CuentaID) inner join DetalleCuenta on DetalleCuenta.id = Pagos.DetalleCuentaID",
                                                       "Cuentas.EsGiftCard = " & VariableGeneral.armarBolean(1) & " and DetalleCuenta.VisitaID  = " & visitaID).Rows(0).Item(0), 0)
                If montoGiftCard > monto Then montoGiftCard = monto

                ' A table supplied by the caller wins. Otherwise the lines come from the visit, or
                ' from the payment group when there is no visit; with neither, dtProductos stays
                ' an empty table and the item section prints only its headings.
                If dtProdsAFacturar Is Nothing Then
                    If visitaID > 0 Then
                        dtProductos = detalleDeCuenta2.ToReturnCuentaTotalFromVisitaFacturacionXML(visitaID, esContingencia, False, DocumentoSector)
                    ElseIf AgruparPagoID > 0 Then
                        dtProductos = detalleDeCuenta2.ToReturnCuentaTotalFromVisitaFacturacionPorAgruparPagoID(AgruparPagoID, DocumentoSector)
                    Else

                    End If
                Else
                    dtProductos = dtProdsAFacturar
                End If

                .Bold = True
                .AlignCenter()
                Dim strFactura As String = "FACTURA"
                Dim strProducto As String = ""
                Dim strLeyendaFactura As String = "(Con Derecho a Crédito Fiscal)"
                ' Sector 8 changes the title and the legend, and takes its subtitle from the first
                ' line's product name. A name containing TRANS in any case gives the transport
                ' caption, any other name gives the book-sales caption, and with no lines no
                ' subtitle is printed.
                If DocumentoSector = 8 Then
                    strFactura = "FACTURA TASA CERO"
                    If dtProductos.Rows.Count > 0 Then

                        If dtProductos.Rows.Item(0).Item("Producto").ToString.ToUpper.Contains("TRANS") Then
                            strProducto = "TRANSPORTE DE CARGA INTERNACIONAL"
                        Else
                            strProducto = "VENTA DE LIBROS"
                        End If

                    End If
                    strLeyendaFactura = "(Sin Derecho a Crédito Fiscal)"
                End If
                .WriteLine(strFactura)
                If strProducto.Length > 0 Then
                    .WriteLine(strProducto)
                End If

                ' The legend is set in the smaller text size and the title size is restored right
                ' after, so the lines that follow keep the title size.
                .setFont(tamanoLetraGeneralTexto)
                .WriteLine(strLeyendaFactura)
                .setFont(tamanoLetraGeneralTitulo)

                .WriteLine("")


                .Bold = False

                Dim strTrip As String = ""
                ' strTrip is the left indent placed before almost every line below; style codes 9
                ' and 394 get two spaces instead of one.
                If ConfigToptech.configuration.gStyleBoliches1 = 9 Or ConfigToptech.configuration.gStyleBoliches1 = 394 Then
                    strTrip = "  "
                Else
                    strTrip = " "
                End If
                .AlignLeft()
                .GotoSixth(1)

                .WriteLine(strTrip & "NIT: " & miNIT)

                .WriteLine(strTrip & "Nº DE FACTURA: " & nroFactura)

                If tipoFacturacion = 1 Then
                    .WriteLine(strTrip & "COD. AUTORIZACION: " & autorizacion.ToString)
                Else

                    ' The electronic code is split into three printed lines: the first 10
                    ' characters after the label, a middle part, and the last 20 characters. For a
                    ' 60-character code, parte1 is characters 0–9; parte2 has length 60−30 = 30
                    ' (characters 10–39); inicioParte2 is 40; and parte3 has length 60−10−30 = 20
                    ' (characters 40–59). A code shorter than 30 makes the middle length negative,
                    ' so Substring throws and the Catch prints the whole code on one line.
                    Try 'electronica
                        Dim parte1 As String = "COD. AUTORIZACION: " & codigo.Substring(0, 10)
                        Dim parte2 As String = codigo.Substring(10, codigo.Length - 30)
                        Dim inicioParte2 As Integer = 10 + parte2.Length
                        Dim parte3 As String = codigo.Substring(inicioParte2, codigo.Length - 10 - parte2.Length)
                        .WriteLine(strTrip & parte1)
                        .WriteLine(strTrip & parte2)
                        .WriteLine(strTrip & parte3)

                    Catch ex As Exception
                        Dim strAutoriz As String = "COD. AUTORIZACION: " & codigo
                        .WriteLine(strTrip & strAutoriz)
                    End Try

                End If

                ' Short pages use a typed underscore rule instead of DrawLine; the same choice
                ' repeats for each separator below.
                If boblShortPage Then
                    .WriteLine("_____________________________________________________")
                Else
                    .DrawLine()
                End If

                .WriteLine("")

                ' Only the legacy layout prints the economic activity code.
                If tipoFacturacion = 1 Then

                    .WriteLine(strTrip & "Actividad Económica: " & codigoActividadEconomica)

                    .WriteLine("")
                End If
                .WriteLine(strTrip & "Fecha: " & ArmarFechaSTR(fecha))

                Dim cuantoCorrerElRenglon As Integer = 0
                Dim fraseFinal As String = ""

                ' The buyer label depends on the mode. The finished phrase is split by
                ' DividirFrasePorAnchoFont, so long names wrap at the measured width limit instead
                ' of running past the paper edge.
                If tipoFacturacion = 1 Then
                    fraseFinal = strTrip & "Señor(es): " & nombre
                Else
                    fraseFinal = strTrip & "Nombre/Razón Social: " & nombre
                End If

                ' fuente1 is built from the printer's current size, which at this point is the
                ' title size. It is reused for every width measurement below: the buyer name,
                ' product names, the amount in words and the legend. 250 is the width limit handed
                ' to the splitter.
                Dim fuente1 As Font = New Font("FontA1x1", CSng(._FontSize))
                Dim pesoToleradoENteros As Integer = 250

                Dim kListaString As List(Of String)
                kListaString = DividirFrasePorAnchoFont(fraseFinal, pesoToleradoENteros, fuente1)

                For Each micadena As String In kListaString
                    .WriteLine(strTrip & micadena)
                Next

                ' vis is bound to the visit here and reused near the end to find the table. In
                ' electronic mode the customer code falls back to the NIT when the visit has none.
                Dim vis As New ctlVisitas
                vis.SetID(visitaID)
                If tipoFacturacion = 1 Then
                    .WriteLine(strTrip & "NIT/CI: " & nit)
                Else

                    .WriteLine(strTrip & "NIT/CI/CEX: " & nit)
                    Dim codigoCliente As String = vis.getCodigoCliente
                    If codigoCliente.ToString.Length > 0 Then
                        .WriteLine(strTrip & "COD. CLIENTE: " & codigoCliente)
                    Else
                        .WriteLine(strTrip & "COD. CLIENTE: " & nit)
                    End If
                End If

                ' Outside supermarket mode, a rule is drawn and, when there is an order number, a
                ' larger bold ORDEN line follows. The font and bold reset just below undo that
                ' enlargement before the column headings.
                If ConfigToptech.configuration.gSupermercado = False Then
                    .DrawLine()
                    If _NroOrden > 0 Then
                        .NormalBiggerFont()
                        .Bold = True
                        .WriteLine(strTrip & "ORDEN: " & _NroOrden)
                    End If
                Else
                    .WriteLine("")
                    If boblShortPage Then
                        .WriteLine("_____________________________________________________")
                    Else
                        .DrawLine()
                    End If

                End If

                .setFont(tamanoLetraGeneralTitulo)
                .Bold = False

                ' Legacy headings stop at 2.5/3.5/4.9 on short pages and 2.8/3.8/5.3 otherwise,
                ' close to the item stops used further down, so moving one set means checking the
                ' other. Electronic invoices print a single bold DETALLE caption instead.
                If tipoFacturacion = 1 Then
                    If boblShortPage Then
                        .GotoSixth(1)
                        .WriteChars(strTrip & "CONCEP.")
                        .GotoSixth(2.5)
                        .WriteChars(strTrip & "CANT.")
                        .GotoSixth(3.5)
                        .WriteChars(strTrip & "P.UNIT")
                        .GotoSixth(4.9)
                        .WriteChars(strTrip & "TOTAL")
                    Else
                        .GotoSixth(1)
                        .WriteChars(strTrip & "CONCEPTO")
                        .GotoSixth(2.8)
                        .WriteChars(strTrip & "CANT.")
                        .GotoSixth(3.8)
                        .WriteChars(strTrip & "P.UNIT")
                        .GotoSixth(5.3)
                        .WriteChars(strTrip & "TOTAL")
                    End If
                Else
                    .GotoSixth(3.3)
                    .Bold = True
                    .WriteChars(strTrip & "D E T A L L E")
                    .Bold = False
                End If

                .WriteLine("")
                If boblShortPage Then
                    .WriteLine("_____________________________________________________")
                Else
                    .DrawLine()
                End If


                ' Three running totals are filled in the item loop. importeServicio is the amount
                ' billed per line, subtotalBs is price times quantity, and ivaEnPesos is the
                ' billed amount again, later plus the tip. The legacy totals read subtotalBs and
                ' importeServicio; the electronic SUB TOTAL prints ivaEnPesos.
                Dim importeServicio As Double = 0
                Dim subtotalBs As Double = 0
                Dim ivaEnPesos As Double = 0
                'si no han pagado cuando facturan y han usado factura agrupada.
                'vamos a sumar la cantidad. asi funciona la funcion devolverInformacionDetalleCuentaXPagoID
                If AgruparPagoID > 0 Then
                    ' For payment groups, a pre-pass sums the Pagando column. If nothing is being
                    ' paid now, the invoice is treated as billed in advance, so the loop bills
                    ' full quantities instead of paid shares. importeServicio is reset afterwards
                    ' because the loop rebuilds it from zero.
                    If dtProductos.Columns.Contains("Pagando") Then
                        If dtProductos.Rows.Count > 0 Then
                            For a As Integer = 0 To dtProductos.Rows.Count - 1
                                importeServicio += CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("Pagando"), 0))
                            Next
                        End If
                        If importeServicio = 0 Then
                            facturandoAnticipadamente = True
                        End If
                        importeServicio = 0
                    Else
                        'Esto pasa cuando vienen en un mozo con pago parcial. pero no se logro simular el error.
                    End If
                End If
                ' decimaux is the rounding precision for prices, quantities and line amounts: 2 by
                ' default and 5 for sectors 35 and 14, matching the five-decimal formats in their
                ' item lines. smallFont, set by three style codes or by sector 35, makes the loop
                ' print every line, even one with nothing owed or paid.
                Dim decimaux As Integer = 2

                Dim smallFont As Boolean = False
                If ConfigToptech.configuration.gStyleBoliches1 = 170 Or ConfigToptech.configuration.gStyleBoliches1 = 271 Or ConfigToptech.configuration.gStyleBoliches1 = 394 Then
                    smallFont = True

                End If
                If DocumentoSector = 35 Then

                    smallFont = True
                    decimaux = 5
                ElseIf DocumentoSector = 14 Then
                    decimaux = 5
                End If


                ' Invoice-wide sums of the percentage and specific ICE computed for sector 14
                ' lines. They stay 0 for every other sector, so subtracting them from the credit
                ' base later changes nothing there.
                Dim SumICEE As Double = 0
                Dim SumICEF As Double = 0


                If dtProductos.Rows.Count > 0 Then
                    For a As Integer = 0 To dtProductos.Rows.Count - 1
                        ' A line prints only when its Debe plus Pago is positive, unless smallFont
                        ' forces all lines.
                        If CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("Debe"), 0)) + CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("Pago"), 0)) > 0 Or smallFont Then
                            ' A price that reads as -1 here is treated as absent. The product is
                            ' looked up by name, and its current price is written into the row
                            ' before any arithmetic uses it.
                            If CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("precio"), -1)) = -1 Then
                                Dim nuevoProducto As New ctlProductos
                                nuevoProducto.ToReturnIdbyName(dtProductos.Rows(a).Item("Producto").ToString, Nothing)
                                nuevoProducto.CargarPrecio()
                                dtProductos.Rows(a).Item("precio") = nuevoProducto.getPrecio()
                            End If
                            ' Price and quantity are rounded to decimaux digits inside the row
                            ' itself, so every later read of the row, including the price printed
                            ' below, sees the rounded values.
                            dtProductos.Rows(a).Item("precio") = VariableGeneral.toDecimalSIN(dtProductos.Rows(a).Item("precio"), decimaux)
                            dtProductos.Rows(a).Item("cantidad") = VariableGeneral.toDecimalSIN(dtProductos.Rows(a).Item("cantidad"), decimaux)
                            Dim cantidadFactura As Double

                            ' For a payment group that is not billed in advance, only the share
                            ' being paid now is billed: quantity is scaled by Pagando over Pago
                            ' plus Debe. Example: 3 units with Pago+Debe 90 and Pagando 30 give
                            ' cantidadFactura 3 × 30 / 90 = 1. Otherwise the full quantity is
                            ' billed, and the line's Debe plus Pago is added to the running
                            ' totals.
                            If AgruparPagoID > 0 And facturandoAnticipadamente = False Then
                                ivaEnPesos += CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("Pagando"), 0))
                                importeServicio += CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("Pagando"), 0))
                                subtotalBs += CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("precio"), 0)) * CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("Cantidad"), 0))
                                If CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("Pago"), 0)) <> 0 Then
                                    cantidadFactura = CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("Pagando"), 0)) *
                                        CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("Cantidad"), 0)) /
                                        (CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("Pago"), 0)) + CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("Debe"), 0)))
                                Else
                                    cantidadFactura = 0
                                    cantidadFactura = CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("Pagando"), 0)) *
                                    CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("Cantidad"), 0)) /
                                    (CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("Pago"), 0)) + CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("Debe"), 0)))
                                End If
                            Else
                                importeServicio += VariableGeneral.toDecimalSIN(CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("Debe"), 0)) + CDbl(VariableGeneral.NZ(dtProductos.Rows(a).Item("Pago"), 0)), decimaux)
                                subtotalBs += VariableGeneral.toDecimalSIN(VariableGeneral.NZ(dtProductos.Rows(a).Item("precio"), 0) * VariableGeneral.NZ(dtProductos.Rows(a).Item("Cantidad"), 0), decimaux)
                                ivaEnPesos += VariableGeneral.toDecimalSIN(VariableGeneral.NZ(dtProductos.Rows(a).Item("Debe"), 0) + VariableGeneral.NZ(dtProductos.Rows(a).Item("Pago"), 0), decimaux)
                                cantidadFactura = dtProductos.Rows(a).Item("Cantidad")
                            End If


                            .GotoSixth(1)
                            Dim nombreProducto As String = ""
                            nombreProducto = dtProductos.Rows(a).Item("Codigo").ToString & " - " & dtProductos.Rows(a).Item("Producto").ToString
                            Dim precio As Double = VariableGeneral.NZ(dtProductos.Rows(a).Item("Precio"), 0)
                            Dim pagado As Double = VariableGeneral.NZ(dtProductos.Rows(a).Item("Pago"), 0) + VariableGeneral.NZ(dtProductos.Rows(a).Item("debe"), 0)
                            ' total is the gap between list value and what the line carries, and
                            ' it prints as a discount after " - ". Example: quantity 2, price 10
                            ' and Pago+Debe 18 give total 2, printed as 2 X 10 - 2 with line
                            ' amount 2×10−2 = 18.
                            Dim total As Double = cantidadFactura * precio - (pagado)
                            ' A line named SERVICIO is left out while the running billed amount is
                            ' still 0 at that point.
                            If nombreProducto.ToUpper = "SERVICIO" And importeServicio = 0 Then

                            Else

                                ' Legacy item layout: the code and name on their own line, then
                                ' quantity, unit price and amount at fixed column stops.
                                If tipoFacturacion = 1 Then

                                    .WriteLine(strTrip & nombreProducto.Trim)
                                    If boblShortPage = True Then
                                        .GotoSixth(2)
                                    Else
                                        .GotoSixth(2.5)
                                    End If

                                    .WriteChars(strTrip & cantidadFactura.ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                                    If boblShortPage = True Then
                                        .GotoSixth(3.5)
                                    Else
                                        .GotoSixth(3.9)
                                    End If

                                    If nombreProducto.ToUpper = "SERVICIO" Then
                                        precio = VariableGeneral.NZ(dtProductos.Rows(a).Item("Precio"), 0)
                                    End If


                                    Dim iceEspecificoPesos As Double = 0
                                    ' In legacy mode with an ICE amount, the specific ICE per unit
                                    ' (CantidadML × ICE_Fijo / 1000) is taken off the printed unit
                                    ' price. Example: 750 ml at ICE_Fijo 4 gives 3, so a price of
                                    ' 20 prints as 17, and the line amount uses the reduced price.
                                    If IceMonto > 0 Then
                                        iceEspecificoPesos = VariableGeneral.NZ(dtProductos.Rows(a).Item("CantidadML"), 0) * VariableGeneral.NZ(dtProductos.Rows(a).Item("ICE_Fijo"), 0) / 1000
                                        precio = precio - iceEspecificoPesos
                                    End If


                                    .WriteChars(strTrip & precio.ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                                    If boblShortPage = True Then
                                        .GotoSixth(4.9)
                                    Else
                                        .GotoSixth(5.3)
                                    End If
                                    ' The line amount is printed quantity × printed unit price,
                                    ' rounded to decimaux. The #,##0.#0 format always shows two
                                    ' decimals with invariant separators, so 1234.5 prints as
                                    ' 1,234.50.
                                    .WriteChars(strTrip & VariableGeneral.toDecimalSIN((cantidadFactura * precio), decimaux).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                                    .WriteLine("")
                                Else
                                    ' Electronic item layout: a bold name wrapped by width, the
                                    ' unit of measure, an optional serial or IMEI line, then
                                    ' quantity X price - discount with the line amount at the
                                    ' right.
                                    .Bold = True
                                    Dim kListaString44 As List(Of String) = DividirFrasePorAnchoFont(nombreProducto.Trim, pesoToleradoENteros, fuente1)

                                    For Each micadena As String In kListaString44
                                        .WriteLine(strTrip & micadena)
                                    Next
                                    .Bold = False
                                    .WriteLine(strTrip & "   Unidad de Medida: " & VariableGeneral.NZ(dtProductos.Rows(a).Item("Medida"), "").ToString)
                                    ' Serial and IMEI lines both read the Observacion column. The
                                    ' empty Catch keeps the invoice printing when these columns
                                    ' are absent or unreadable.
                                    Try
                                        If VariableGeneral.NZ(dtProductos.Rows(a).Item("ManejaSerie"), False) Then
                                            If VariableGeneral.NZ(dtProductos.Rows(a).Item("Observacion"), "").Length > 0 Then
                                                .WriteLine(strTrip & "   Número de serie: " & VariableGeneral.NZ(dtProductos.Rows(a).Item("Observacion"), ""))
                                            End If
                                        End If
                                        If VariableGeneral.NZ(dtProductos.Rows(a).Item("ManejaImei"), False) Then
                                            If VariableGeneral.NZ(dtProductos.Rows(a).Item("Observacion"), "").Length > 0 Then
                                                .WriteLine(strTrip & "   Número de Imei: " & VariableGeneral.NZ(dtProductos.Rows(a).Item("Observacion"), ""))
                                            End If
                                        End If
                                    Catch ex As Exception
                                    End Try

                                    If nombreProducto.ToUpper = "SERVICIO" Then
                                        precio = VariableGeneral.NZ(dtProductos.Rows(a).Item("Precio"), 0)
                                    End If
                                    .GotoSixth(1)



                                    ' Sector 35 prints with #,##0.####0, which always shows five
                                    ' decimals, so 1.5 prints as 1.50000.
                                    If DocumentoSector = 35 Then


                                        .WriteChars(strTrip & cantidadFactura.ToString("#,##0.####0", System.Globalization.CultureInfo.InvariantCulture) & " X " & precio.ToString("#,##0.####0", System.Globalization.CultureInfo.InvariantCulture) & " - " & total.ToString("#,##0.####0", System.Globalization.CultureInfo.InvariantCulture))
                                        If boblShortPage = True Then
                                            .GotoSixth(4.9)
                                        Else
                                            .GotoSixth(5.3)
                                        End If
                                        .WriteChars(strTrip & VariableGeneral.toDecimalSIN((cantidadFactura * precio - total), decimaux).ToString("#,##0.####0", System.Globalization.CultureInfo.InvariantCulture))
                                    ElseIf DocumentoSector = 14 Then
                                        ' Sector 14 splits each line into a base amount, a
                                        ' percentage ICE and a specific ICE. Specific ICE is
                                        ' ICE_Fijo × quantity × CantidadML / 1000; for example, 2
                                        ' units of 750 ml at ICE_Fijo 4 give 1.5 × 4 = 6.
                                        Dim montoICEEspecificoArriba As Double = Convert.ToDouble(VariableGeneral.toDecimalSIN(cantidadFactura * VariableGeneral.NZ(dtProductos.Rows(a).Item("CantidadML"), 0) / 1000, decimaux))
                                        Dim iceEspecificoArriba As Double = Convert.ToDouble(VariableGeneral.toDecimalSIN(Convert.ToDouble(dtProductos.Rows(a).Item("ICE_Fijo") * montoICEEspecificoArriba), decimaux))
                                        Dim montoICEPorcentualArriba As Double = 0
                                        Dim productoImporteSinIce As Double = 0
                                        Dim productoImporteBaseDebito As Double = 0
                                        Dim iceEspecificoxUnidad As Double = 0
                                        Dim iceporcentual As Double = 0
                                        Dim iceporcentual2 As Double = 0
                                        Dim productoImporteTotal As Double
                                        Dim valorICEPorcentualMap As Double = Convert.ToDouble(VariableGeneral.NZ(dtProductos.Rows(a).Item("ICE_porcentual"), 0))


                                        ' An ICE_porcentual of 1 or more is read as a percent and
                                        ' turned into a fraction, so 50 becomes 0.5. A smaller
                                        ' value skips this step and the search below, and goes
                                        ' straight into the closed formula as stored.
                                        If valorICEPorcentualMap >= 1 Then
                                            valorICEPorcentualMap = valorICEPorcentualMap / 100
                                            ' With a line discount, the unit base price is found
                                            ' by search. Starting from the printed price, each
                                            ' pass rebuilds the line total from the guess: base
                                            ' minus discount, plus the specific ICE, plus the
                                            ' percentage applied to that base less 13% of it. The
                                            ' pass compares this with pagado and moves the guess
                                            ' by the difference divided by quantity, until the two
                                            ' agree within 0.01.
                                            If total > 0 Then
                                                montoICEPorcentualArriba = precio
                                                Dim nuevoPrecio As Decimal = 0.13D
                                                Dim porcentajeDelReal As Decimal = 0.01D
                                                '<decimal> precio, impoteOriginal, diferencia de totales con errores
                                                Dim decimalprecio As Decimal = pagado
                                                Dim decimalImporteOriginal As Decimal = montoICEPorcentualArriba
                                                Dim iterador As Integer = 0
                                                Dim decimalPrecioOriginal As Decimal
                                                Dim diferenciaEntreTotales As Decimal
                                                Do
                                                    ' After 100 passes without reaching the 0.01
                                                    ' tolerance, the whole method returns False, which
                                                    ' the String result carries as the text False. This
                                                    ' happens before the totals, the QR code and EndDoc.
                                                    If iterador >= 100 Then
                                                        Return False
                                                    Else
                                                        iterador = iterador + 1
                                                    End If
                                                    'crear bucle obteniendo el iva neto
                                                    productoImporteSinIce = VariableGeneral.toDecimalSIN(((cantidadFactura * decimalImporteOriginal - total) * nuevoPrecio), decimaux)
                                                    productoImporteBaseDebito = VariableGeneral.toDecimalSIN(((cantidadFactura * decimalImporteOriginal) - total - productoImporteSinIce), decimaux)
                                                    iceporcentual2 = VariableGeneral.toDecimalSIN(productoImporteBaseDebito * valorICEPorcentualMap, decimaux)

                                                    decimalPrecioOriginal = VariableGeneral.toDecimalSIN((cantidadFactura * decimalImporteOriginal - total) + iceEspecificoArriba + iceporcentual2, decimaux)

                                                    diferenciaEntreTotales = decimalprecio - decimalPrecioOriginal

                                                    decimalImporteOriginal = decimalImporteOriginal + (diferenciaEntreTotales / cantidadFactura)

                                                Loop While Math.Abs(diferenciaEntreTotales) > porcentajeDelReal
                                                montoICEPorcentualArriba = VariableGeneral.toDecimalSIN(decimalImporteOriginal, decimaux)


                                            Else
                                                ' Without a discount, the base is solved directly.
                                                ' The line total is q·b + E + p·0.87·q·b for base b,
                                                ' specific ICE E and rate p, so b = (price − E/q) /
                                                ' (1 + 0.87·p). Example: price 30, q 2, E 4 and p
                                                ' 0.5 give 28 / 1.435 ≈ 19.51; rebuilding gives
                                                ' 39.02 + 4 + 0.5 × 33.95 ≈ 59.99, about the 60
                                                ' paid.
                                                montoICEPorcentualArriba = VariableGeneral.toDecimalSIN(((precio - iceEspecificoArriba / cantidadFactura) / ((0.87 * valorICEPorcentualMap) + 1)), decimaux)
                                            End If
                                        Else
                                            montoICEPorcentualArriba = VariableGeneral.toDecimalSIN(((precio - iceEspecificoArriba / cantidadFactura) / ((0.87 * valorICEPorcentualMap) + 1)), decimaux)
                                        End If


                                        'octavo precio - ice especifico x cantidad
                                        productoImporteSinIce = VariableGeneral.toDecimalSIN(((cantidadFactura * montoICEPorcentualArriba - total) * 0.13), decimaux)


                                        ' With the base fixed, the amount after discount less 13%
                                        ' of it becomes the base for the percentage. The
                                        ' percentage ICE on it and the specific ICE are added to
                                        ' the invoice sums, and their total with the discounted
                                        ' base is the amount printed at the right.
                                        productoImporteBaseDebito = VariableGeneral.toDecimalSIN(((cantidadFactura * montoICEPorcentualArriba) - total - productoImporteSinIce), decimaux)

                                        iceEspecificoxUnidad = VariableGeneral.toDecimalSIN(Convert.ToDouble(dtProductos.Rows(a).Item("ICE_Fijo")), decimaux)
                                        iceporcentual = VariableGeneral.toDecimalSIN(valorICEPorcentualMap, decimaux)

                                        iceporcentual2 = VariableGeneral.toDecimalSIN(productoImporteBaseDebito * valorICEPorcentualMap, decimaux)

                                        ' These sums feed the (-)TOTAL ICE lines and reduce the
                                        ' credit base in the electronic totals.
                                        SumICEE += iceporcentual2
                                        SumICEF += iceEspecificoArriba
                                        productoImporteTotal = VariableGeneral.toDecimalSIN((cantidadFactura * montoICEPorcentualArriba - total) + iceEspecificoArriba + iceporcentual2, decimaux)

                                        'primera linea 
                                        .WriteChars(strTrip & cantidadFactura.ToString("#,##0.####0", System.Globalization.CultureInfo.InvariantCulture) & " X " & montoICEPorcentualArriba.ToString("#,##0.####0", System.Globalization.CultureInfo.InvariantCulture) & " - " & total.ToString("#,##0.####0", System.Globalization.CultureInfo.InvariantCulture) & " +")
                                        ' A sector 14 entry takes two lines: first quantity X base
                                        ' - discount +, then percentage ICE + specific ICE with
                                        ' the line amount at the right.
                                        .WriteLine("")
                                        'segunda linea
                                        .WriteChars(strTrip & iceporcentual2.ToString("#,##0.####0", System.Globalization.CultureInfo.InvariantCulture) & " + " & iceEspecificoArriba.ToString("#,##0.####0", System.Globalization.CultureInfo.InvariantCulture))

                                        If boblShortPage = True Then
                                            .GotoSixth(4.9)
                                        Else
                                            .GotoSixth(5.3)
                                        End If
                                        .WriteChars(strTrip & VariableGeneral.toDecimalSIN(productoImporteTotal, decimaux).ToString("#,##0.####0", System.Globalization.CultureInfo.InvariantCulture))


                                    Else
                                        ' Other sectors print quantity X price - discount, with
                                        ' quantity × price − discount at the right; when the full
                                        ' quantity is billed, that amount equals the line's Pago
                                        ' plus Debe.
                                        .WriteChars(strTrip & cantidadFactura.ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture) & " X " & precio.ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture) & " - " & total.ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                                        If boblShortPage = True Then
                                            .GotoSixth(4.9)
                                        Else
                                            .GotoSixth(5.3)
                                        End If
                                        .WriteChars(strTrip & VariableGeneral.toDecimalSIN((cantidadFactura * precio - total), decimaux).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                                    End If



                                    .WriteLine("")

                                End If
                            End If
                        End If
                    Next

                    Dim clspropina As New clsPropinas
                    ' A tip recorded for the visit is added to both running subtotals and printed
                    ' as one extra line of quantity 1, using the code, description and unit of
                    ' product 1. This block sits inside the check for billed lines, so an invoice
                    ' with no lines prints no tip.
                    Dim montopropina As Double = clspropina.devolverPropinasXvisitaID(visitaID)

                    If montopropina > 0 Then
                        subtotalBs += montopropina
                        ivaEnPesos += montopropina
                        Dim producto1088 As New ctlProductos
                        Dim kcodigo As String = ""
                        Dim kdescripcion As String = ""
                        Dim kproductoTipoID As String = ""
                        Dim kmedida As String = ""
                        Dim kmanejaExistencia As Integer = 0
                        Dim kmanejaSerie As String = ""

                        producto1088.SetProductoID(1)

                        producto1088.cargarDatosSIN(kcodigo, kdescripcion, kproductoTipoID, kmedida, kmanejaExistencia, kmanejaSerie)

                        .GotoSixth(1)

                        If tipoFacturacion = 1 Then
                            .WriteLine(strTrip & kcodigo & " - " & kdescripcion)
                            If boblShortPage = True Then
                                .GotoSixth(2)
                            Else
                                .GotoSixth(2.5)
                            End If
                            .WriteChars(strTrip & "1.00")
                            If boblShortPage = True Then
                                .GotoSixth(3.5)
                            Else
                                .GotoSixth(3.9)
                            End If
                            .WriteChars(strTrip & montopropina.ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                            If boblShortPage = True Then
                                .GotoSixth(4.9)
                            Else
                                .GotoSixth(5.3)
                            End If
                            .WriteChars(strTrip & montopropina.ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                            .WriteLine("")
                        Else
                            .Bold = True
                            .WriteLine(strTrip & kcodigo & " - " & kdescripcion)
                            .Bold = False
                            .WriteLine(strTrip & "   Unidad de Medida: " & kmedida)
                            .GotoSixth(1)
                            .WriteChars(strTrip & "1.00 X " & montopropina.ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture) & " - 0.00")
                            If boblShortPage = True Then
                                .GotoSixth(4.9)
                            Else
                                .GotoSixth(5.3)
                            End If
                            .WriteChars(strTrip & montopropina.ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                            .WriteLine("")
                        End If

                    End If

                End If

                ' Style 290 lists the visit's combo components under a heading printed once,
                ' before the first entry. Components whose trimmed CompuestoPor starts with
                ' RECETA, in any case, are left out.
                If ConfigToptech.configuration.gStyleBoliches1 = 290 Then
                    Dim listaCombos As DataTable = detalleDeCuenta2.ToReturnCombosVisita(visitaID)
                    For i As Integer = 0 To listaCombos.Rows.Count - 1
                        If i = 0 Then
                            .WriteLine("")
                            .WriteLine("                Combos del Pedido")
                        End If
                        If listaCombos.Rows(i).Item("CompuestoPor").ToString.Trim.ToUpper.StartsWith("RECETA") = False Then
                            .GotoSixth(1)
                            .WriteChars(strTrip & listaCombos.Rows(i).Item("Cantidad").ToString)
                            .GotoSixth(1.5)
                            .WriteChars(listaCombos.Rows(i).Item("CompuestoPor").ToString)
                            .WriteLine("")
                        End If
                    Next
                End If

                Dim descuentoye As Double = 0
                ' descuentoye is the discount used in the totals and in the legacy QR. Legacy
                ' takes it as subtotal minus the charged amount. Electronic reads Descuento from
                ' the newest non-annulled invoice for the visit, in Facturas first and then
                ' Facturas2, and leaves 0 when neither has one or there is no visit.
                If tipoFacturacion = 1 Then 'Normal
                    'pago parcial
                    descuentoye = subtotalBs - monto
                Else
                    'electronica
                    If visitaID > 0 Then
                        Dim dtDescuento As DataTable = BD.ConsultaVer("Descuento,FacturaID", "Facturas", "anulada= " & VariableGeneral.armarBolean(0) & " and VisitaID = " & visitaID, "FacturaID desc")
                        If dtDescuento.Rows.Count = 0 Then
                            dtDescuento = BD.ConsultaVer("Descuento,FacturaID", "Facturas2", "anulada= " & VariableGeneral.armarBolean(0) & " and VisitaID = " & visitaID, "FacturaID desc")
                        End If
                        If dtDescuento.Rows.Count = 0 Then
                        Else
                            descuentoye += CDbl(VariableGeneral.NZ(dtDescuento.Rows(0).Item(0), 0))
                        End If

                    End If

                End If

                If boblShortPage Then
                    .WriteLine("____________________________________________________________")
                Else
                    .DrawLine()
                End If

                .GotoSixth(1)

                If tipoFacturacion = 1 Then
                    ' Legacy totals with ICE print the subtotal less ICE, the ICE, the full
                    ' subtotal, any discount and the charged amount. The 5.3 stop is used here
                    ' even on short pages.
                    If IceMonto > 0 Then
                        .GotoSixth(1.5)
                        .WriteChars(strTrip & "SUB TOTAL : ")
                        .GotoSixth(5.3)
                        .WriteChars(strTrip & Math.Round(Convert.ToDouble(subtotalBs - IceMonto), 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))

                        .WriteLine("")
                        .GotoSixth(1.5)
                        .WriteChars(strTrip & "ICE ESP. : ")
                        .GotoSixth(5.3)
                        Dim mymontoice As String = Math.Round(IceMonto, 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture)
                        .WriteChars(strTrip & mymontoice)
                        .WriteLine("")
                        .GotoSixth(1.5)
                        .WriteChars(strTrip & "TOTAL FACTURADO : ")
                        .GotoSixth(5.3)
                        .WriteChars(strTrip & Math.Round(Convert.ToDouble(subtotalBs), 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                        .WriteLine("")
                        If descuentoye > 0 Then
                            .GotoSixth(1.5)
                            .WriteChars(strTrip & "DESCUENTO : ")
                            .GotoSixth(5.3)
                            .WriteChars(strTrip & Math.Round(descuentoye, 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                            .WriteLine("")
                        End If
                        .GotoSixth(1.5)
                        .WriteChars(strTrip & "TOTAL A COBRAR : ")
                        .GotoSixth(5.3)
                        .WriteChars(strTrip & Math.Round(Convert.ToDouble(monto), 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                        .WriteLine("")
                    Else
                        ' When billing less than the subtotal after earlier payments
                        ' (AcumuladoPago), the discount is recomputed as the part of the subtotal
                        ' not billed now, and the labels change. An earlier payment below subtotal
                        ' minus that discount gives credit wording and zeroes the discount; an
                        ' exact match gives advance wording. Example: subtotal 100 and billed 80
                        ' give discount 20; AcumuladoPago 50 is below 80, so the middle line reads
                        ' AL CREDITO with 100 − monto − 0.
                        If subtotalBs > monto And AcumuladoPago > 0 Then
                            descuentoye = subtotalBs - importeServicio

                            Dim MensajeImporte As String = "IMPORTE "
                            Dim MensajeDescuento As String = "DESCUENTO  "
                            Dim MensajeTotalPagar As String = "TOTAL "

                            If AcumuladoPago < subtotalBs - descuentoye And AcumuladoPago > 0 Then
                                MensajeImporte = "IMPORTE DEL SERVICIO "
                                MensajeDescuento = "AL CREDITO "
                                MensajeTotalPagar = "TOTAL PAGADO "
                                descuentoye = 0
                            Else
                                If AcumuladoPago = (subtotalBs - descuentoye) And AcumuladoPago > 0 Then
                                    MensajeImporte = "IMPORTE DEL SERVICIO "
                                    MensajeDescuento = "(-) ANTICIPO "
                                    MensajeTotalPagar = "TOTAL PAGADO "
                                End If
                            End If

                            .GotoSixth(1.5)
                            .WriteChars(strTrip & MensajeImporte & MonedaString & ": ")
                            If boblShortPage = True Then
                                .GotoSixth(4.9)
                            Else
                                .GotoSixth(5.3)
                            End If

                            .WriteChars(strTrip & Math.Round(Convert.ToDouble(subtotalBs), 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                            .WriteLine("")

                            .GotoSixth(1.5)
                            .WriteChars(strTrip & MensajeDescuento & MonedaString & ": ")

                            If boblShortPage = True Then
                                .GotoSixth(4.9)
                            Else
                                .GotoSixth(5.3)
                            End If

                            .WriteChars(strTrip & Math.Round(subtotalBs - monto - descuentoye, 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                            .WriteLine("")
                            If descuentoye > 0 Then
                                .GotoSixth(1.5)
                                .WriteChars(strTrip & "DESCUENTO " & MonedaString & ": ")

                                If boblShortPage = True Then
                                    .GotoSixth(4.9)
                                Else
                                    .GotoSixth(5.3)
                                End If
                                .WriteChars(strTrip & Math.Round(descuentoye, 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                                .WriteLine("")
                            End If

                            .GotoSixth(1.5)
                            .WriteChars(strTrip & MensajeTotalPagar & MonedaString & ": ")

                            If boblShortPage = True Then
                                .GotoSixth(4.9)
                            Else
                                .GotoSixth(5.3)
                            End If
                            .WriteChars(strTrip & Math.Round(Convert.ToDouble(monto), 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                            .WriteLine("")
                            ' For styles 170 and 271, the printed discount is saved back to the
                            ' invoice found by number, on the original print only, so reprints
                            ' flagged esCopia leave the stored value alone.
                            If ConfigToptech.configuration.gStyleBoliches1 = 170 Or ConfigToptech.configuration.gStyleBoliches1 = 271 Then
                                Dim fac As New ctlFacturas
                                If esCopia = False Then
                                    If fac.buscarPorNro(nroFactura) Then
                                        fac.UpdateDescuento(Math.Round(descuentoye, 2))
                                    End If
                                End If

                            End If

                        Else
                            ' Without earlier payments, a subtotal above the charged amount prints
                            ' as amount, discount (the difference) and total; otherwise only the
                            ' total is printed.
                            If subtotalBs > monto Then

                                Dim MensajeImporte As String = "IMPORTE "
                                Dim MensajeDescuento As String = "DESCUENTO  "
                                Dim MensajeTotalPagar As String = "TOTAL "

                                .GotoSixth(1.5)
                                .WriteChars(strTrip & MensajeImporte & MonedaString & ": ")

                                If boblShortPage = True Then
                                    .GotoSixth(4.9)
                                Else
                                    .GotoSixth(5.3)
                                End If

                                .WriteChars(strTrip & Math.Round(Convert.ToDouble(subtotalBs), 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                                .WriteLine("")
                                .GotoSixth(1.5)
                                .WriteChars(strTrip & MensajeDescuento & MonedaString & ": ")
                                If boblShortPage = True Then
                                    .GotoSixth(4.9)
                                Else
                                    .GotoSixth(5.3)
                                End If
                                .WriteChars(strTrip & Math.Round(subtotalBs - monto, 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                                .WriteLine("")

                                .GotoSixth(1.5)
                                .WriteChars(strTrip & MensajeTotalPagar & MonedaString & ": ")
                                If boblShortPage = True Then
                                    .GotoSixth(4.9)
                                Else
                                    .GotoSixth(5.3)
                                End If
                                .WriteChars(strTrip & Math.Round(Convert.ToDouble(monto), 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                                .WriteLine("")
                                ' Same write-back as above, here saving the discount computed
                                ' before the totals (subtotal minus the charged amount).
                                If ConfigToptech.configuration.gStyleBoliches1 = 170 Or ConfigToptech.configuration.gStyleBoliches1 = 271 Then
                                    Dim fac As New ctlFacturas
                                    If esCopia = False Then
                                        If fac.buscarPorNro(nroFactura) Then
                                            fac.UpdateDescuento(Math.Round(descuentoye, 2))
                                        End If
                                    End If

                                End If
                            Else
                                .GotoSixth(1.5)
                                .WriteChars(strTrip & "TOTAL " & MonedaString & ": ")
                                If boblShortPage = True Then
                                    .GotoSixth(4.9)
                                Else
                                    .GotoSixth(5.3)
                                End If
                                Dim dif As String = Math.Round(Convert.ToDouble(monto), 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture)
                                .WriteChars(strTrip & dif)
                                .WriteLine("")

                            End If

                        End If
                    End If

                    Dim MetodoPago As String = ""

                    ' The payment method is looked up only for invoices dated within the last
                    ' seven days; older reprints show none.
                    If fecha < Today.AddDays(-7) Then
                        MetodoPago = ""
                    Else
                        Dim Pago As New clsPagos

                        MetodoPago = Pago.devolverCuentaPorVisitaId(visitaID)
                    End If

                    ' With a known method and non-negative change, prints the amount tendered
                    ' (monto + cambio) and the change. Example: monto 85 and cambio 15 print
                    ' 100.00 and 15.00. The method CAJA CHICA BS prints as EFECTIVO; other names
                    ' are cut to 20 characters.
                    If cambio >= 0 And MetodoPago.Length > 0 Then 'Si es el pago en efectivo
                        .GotoSixth(1.5)
                        If MetodoPago.ToUpper = "CAJA CHICA BS" Then
                            .WriteChars(strTrip & "EFECTIVO " & MonedaString & ": ")
                        Else
                            If MetodoPago.Length > 20 Then
                                MetodoPago = MetodoPago.ToString.Substring(0, 20)
                            End If
                            .WriteChars(strTrip & MetodoPago.ToUpper & ": ")
                        End If
                        If boblShortPage = True Then
                            .GotoSixth(4.9)
                        Else
                            .GotoSixth(5.3)
                        End If
                        .WriteChars(strTrip & Math.Round(Convert.ToDouble(monto + cambio), 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                        .WriteLine("")

                        .GotoSixth(1.5)
                        .WriteChars(strTrip & "CAMBIO " & MonedaString & ": ")
                        If boblShortPage = True Then
                            .GotoSixth(4.9)
                        Else
                            .GotoSixth(5.3)
                        End If
                        .WriteChars(strTrip & Math.Round(Convert.ToDouble(cambio), 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                        .WriteLine("")
                    Else
                        ' With negative change, only the method name is printed, on its own line.
                        If MetodoPago.Length > 0 Then
                            .WriteLine("")
                            .GotoSixth(1)
                            If MetodoPago.ToUpper = "CAJA CHICA BS" Then
                                .WriteChars(strTrip & "METODO DE PAGO:  EFECTIVO")
                            Else
                                .WriteChars(strTrip & "METODO DE PAGO:  " & MetodoPago.ToUpper & " ")
                            End If
                        End If

                        .WriteLine("")
                    End If
                Else
                    ' Electronic totals: SUB TOTAL prints ivaEnPesos (billed amounts plus the
                    ' tip), followed by the discount and monto, all at two decimals.
                    .GotoSixth(1)
                    .WriteChars(strTrip & "SUB TOTAL Bs: ")
                    .GotoSixth(5.3)
                    .WriteChars(strTrip & toDecimalSIN(ivaEnPesos, 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                    .WriteLine("")
                    .GotoSixth(1)
                    .WriteChars(strTrip & "DESCUENTO Bs: ")
                    .GotoSixth(5.3)
                    .WriteChars(strTrip & toDecimalSIN(descuentoye, 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                    .WriteLine("")
                    .GotoSixth(1)
                    .WriteChars(strTrip & "TOTAL Bs: ")
                    .GotoSixth(5.3)
                    .WriteChars(strTrip & toDecimalSIN(monto, 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                    .WriteLine("")


                    ' Sector 14 shows the two ICE sums. Other sectors show the gift-card amount
                    ' and the amount to pay, monto minus that amount; bold set here stays on
                    ' through the credit base and is cleared after it.
                    If DocumentoSector = 14 Then
                        .GotoSixth(1)
                        .WriteChars(strTrip & "(-)TOTAL ICE ESPECÍFICO Bs: ")
                        .GotoSixth(5.3)
                        SumICEF = VariableGeneral.toDecimalSIN(SumICEF, 2)
                        .WriteChars(strTrip & SumICEF.ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                        .WriteLine("")
                        .GotoSixth(1)
                        .WriteChars(strTrip & "(-)TOTAL ICE PORCENTUAL Bs: ")
                        .GotoSixth(5.3)
                        SumICEE = VariableGeneral.toDecimalSIN(SumICEE, 2)
                        .WriteChars(strTrip & SumICEE.ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                        .WriteLine("")
                    Else

                        .GotoSixth(1)
                        .WriteChars(strTrip & "MONTO GIFT CARD Bs: ")
                        .GotoSixth(5.3)
                        montoGiftCard = VariableGeneral.toDecimalSIN(montoGiftCard, 2)
                        .WriteChars(strTrip & montoGiftCard.ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                        .WriteLine("")
                        .Bold = True
                        .GotoSixth(1)
                        .WriteChars(strTrip & "MONTO A PAGAR Bs: ")
                        .GotoSixth(5.3)
                        .WriteChars(strTrip & VariableGeneral.toDecimalSIN(monto - montoGiftCard, 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                        .WriteLine("")

                    End If


                    .GotoSixth(1)
                    .WriteChars(strTrip & "IMP.BASE CREDITO FISCAL: ")
                    .GotoSixth(5.3)
                    ' IMP.BASE CREDITO FISCAL is 0 for sector 8. Otherwise it is monto minus the
                    ' gift-card amount minus both ICE sums; for example, monto 100, gift card 20
                    ' and ICE of 6 and 17 give 57.
                    If DocumentoSector = 8 Then
                        .WriteChars(strTrip & Math.Round(0, 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                    Else
                        .WriteChars(strTrip & VariableGeneral.toDecimalSIN((monto - montoGiftCard) - SumICEF - SumICEE, 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                    End If

                    .WriteLine("")
                    .Bold = False
                End If
                .WriteLine("")
                .AlignLeft()
                Dim nl As New clsNumLetras2
                ' The amount in words covers monto minus the gift-card sum, in every mode,
                ' followed by MonedaString. It wraps character by character: each character is
                ' appended, and the line is flushed once its width measured with fuente1 exceeds
                ' 230 pixels, so a word can break mid-way. Only the first line starts with "Son:
                ' ".
                Dim text As String = nl.Convertir(Math.Round(Convert.ToDouble(monto - montoGiftCard), 2)) & " " & MonedaString
                Dim strSon As String = "Son: "
                Dim i2 As Integer = 0
                While i2 < text.Length
                    strSon &= text.ToString.Substring(i2, 1)

                    Dim nuevopesoSon As Size = System.Windows.Forms.TextRenderer.MeasureText(strSon, fuente1)

                    If nuevopesoSon.Width > 230 Then
                        .WriteLine(strTrip & strSon)
                        strSon = ""
                    End If
                    i2 += 1
                End While
                .WriteLine(strTrip & strSon)

                .WriteLine("")

                ' Legacy invoices with ICE print their credit base as monto minus IceMonto.
                If IceMonto > 0 And tipoFacturacion = 1 Then
                    .GotoSixth(1)
                    .WriteChars(strTrip & "Importe base para Credito Fiscal:")
                    If boblShortPage = True Then
                        .GotoSixth(4.9)
                    Else
                        .GotoSixth(5.3)
                    End If
                    .WriteChars(strTrip & Math.Round(Convert.ToDouble(monto - IceMonto), 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))
                    .WriteLine("")
                End If

                If boblShortPage Then
                    .WriteLine("____________________________________________________________")
                    .WriteLine("") 'salto
                Else
                    .DrawLine()
                    .WriteLine("")
                End If

                ' Only legacy invoices carry the control code and the emission deadline.
                If tipoFacturacion = 1 Then
                    .WriteLine("")
                    .WriteLine(strTrip & "Codigo de control: " & codigo)
                    .WriteLine(strTrip & "Fecha limite de Emision: " & _fechaLimiteEmision)
                    .WriteLine("")
                End If

                If leyendaAdicional.Length > 0 Then
                    .WriteLine("")
                    .WriteLine(leyendaAdicional)
                    .WriteLine("")
                End If

                'pagar cambio de moneda dolar BOB
                If ConfigToptech.configuration.gStyleBoliches1 = 394 Then

                    ' Style 394 adds the dollar equivalent, monto divided by the current exchange
                    ' rate; for example, 696 at 6.96 prints 100.00 $US.
                    Dim tdc As New clsTipoCambio
                    Dim tipoDeCambio As Double = tdc.returnTipoCambio

                    Dim MontoEnDolares As Double = monto / tipoDeCambio

                    .WriteLine("")
                    .WriteLine(strTrip & "EQUIVALENTE A " & Math.Round(MontoEnDolares, 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture) & " $US")
                    .WriteLine("")
                End If

                ' Alignment is set to centre here so the QR image prints centred.
                .AlignCenter()

                Dim qr0 As String = ""
                If tipoFacturacion = 1 Then
                    ' Legacy QR payload, pipe-separated: NIT, invoice number, authorization, the
                    ' print date (dd/MM/yyyy from fechaHoralocal), total, total less ICE, control
                    ' code, buyer NIT, ICE, two fixed zeros and the discount. Amounts use ##0.#0,
                    ' giving two decimals with no thousands separator, so 1234.5 becomes 1234.50.
                    qr0 = miNIT & "|" & nroFactura & "|" & autorizacion & "|" & fechaHoralocal.ToString("dd/MM/yyyy") & "|" & Math.Round(monto, 2).ToString("##0.#0", System.Globalization.CultureInfo.InvariantCulture) & "|" & Math.Round(monto - IceMonto, 2).ToString("##0.#0", System.Globalization.CultureInfo.InvariantCulture) & "|" & codigo & "|" & nit & "|" & Math.Round(IceMonto, 2).ToString("##0.#0", System.Globalization.CultureInfo.InvariantCulture) & "|0|0|" & Math.Round(descuentoye, 2).ToString("##0.#0", System.Globalization.CultureInfo.InvariantCulture)
                Else
                    Dim ModoproduccionID As Integer = 0
                    ' The electronic QR is a query address on the tax service's consultation site
                    ' carrying the NIT, the code as cuf, the invoice number and t=1.
                    ' CodigoAmbiente 1 selects the production site and any other value the pilot
                    ' site. The first row is read directly, so a configuration with no row raises
                    ' and ends in the outer Catch.
                    ModoproduccionID = BD.ConsultaVer("CodigoAmbiente", "FactElectConfiguracion", "ConfiguracionID=" & VariableGeneral.gConfiguracionID).Rows(0).Item(0)
                    If ModoproduccionID = 1 Then 'Modo de produccion
                        If esContingencia Then
                            qr0 = "https://siat.impuestos.gob.bo/consulta/QR?nit=" & miNIT & "&cuf=" & codigo & "&numero=" & nroFactura & "&t=1"
                        Else
                            qr0 = "https://siat.impuestos.gob.bo/consulta/QR?nit=" & miNIT & "&cuf=" & codigo & "&numero=" & nroFactura & "&t=1"
                        End If
                    Else 'Modo de pruebas
                        If esContingencia Then
                            qr0 = "https://pilotosiat.impuestos.gob.bo/consulta/QR?nit=" & miNIT & "&cuf=" & codigo & "&numero=" & nroFactura & "&t=1"
                        Else
                            qr0 = "https://pilotosiat.impuestos.gob.bo/consulta/QR?nit=" & miNIT & "&cuf=" & codigo & "&numero=" & nroFactura & "&t=1"
                        End If

                    End If
                End If

                ' Encoder settings: byte mode, 2 pixels per module, white background and black
                ' modules. Nivel is fixed, so the Select always picks level M; the other cases run
                ' only if that string is changed.
                Dim encoder As New QRCodeEncoder
                encoder.QRCodeEncodeMode = QRCodeEncoder.ENCODE_MODE.BYTE
                encoder.QRCodeScale = 2


                Dim Nivel As String = "Medio (15%)"

                Select Case Nivel
                    Case "Bajo (7%)"
                        encoder.QRCodeErrorCorrect = QRCodeEncoder.ERROR_CORRECTION.L
                    Case "Medio (15%)"
                        encoder.QRCodeErrorCorrect = QRCodeEncoder.ERROR_CORRECTION.M
                    Case "Alto (25%)"
                        encoder.QRCodeErrorCorrect = QRCodeEncoder.ERROR_CORRECTION.Q
                    Case "Muy alto (30%)"
                        encoder.QRCodeErrorCorrect = QRCodeEncoder.ERROR_CORRECTION.H
                End Select

                encoder.QRCodeVersion = 0
                encoder.QRCodeBackgroundColor = System.Drawing.Color.FromArgb(Color.White.ToArgb())
                encoder.QRCodeForegroundColor = System.Drawing.Color.FromArgb(Color.Black.ToArgb())
                Dim img As System.Drawing.Image
                Try
                    Dim encondigSuccessful As Boolean = True
                    ' An encoding failure returns its message before anything is printed for the
                    ' QR; on success img is disposed only after EndDoc.
                    img = encoder.Encode(qr0, Encoding.UTF8)
                Catch e As Exception
                    Return e.Message
                End Try
                .PrintQRfactura1(img)
                .WriteLine("")
                ' After the QR, short pages switch to left alignment for the closing text, while
                ' other pages stay centred.
                If boblShortPage Then
                    .AlignLeft()
                Else
                    .AlignCenter()
                End If
                .GotoSixth(1)
                .setFont(tamanoLetraGeneralTitulo)
                ' Fixed closing notice, printed in the title size on every invoice.
                .WriteLine(strTrip & "ESTA FACTURA CONTRIBUYE AL DESARROLLO DEL")
                .WriteLine(strTrip & "PAÍS, EL USO ILÍCITO DE ÉSTA SERÁ SANCIONADO")
                .WriteLine(strTrip & "PENALMENTE DE ACUERDO A LEY")
                .WriteLine("")

                'leyenda facturacion en linea
                .setFont(tamanoLetraGeneralTexto)
                ' The legend wraps the same way as the amount in words, measured with fuente1
                ' (built at the title size) although printed in the text size. The width limit is
                ' 300, or 190 on short pages.
                If leyenda.Length > 0 Then
                    Dim texto33 As String = ""
                    Dim i3 As Integer = 0

                    While i3 < leyenda.Length
                        texto33 = texto33 & leyenda.Substring(i3, 1)

                        Dim nuevopeso As Size = System.Windows.Forms.TextRenderer.MeasureText(texto33, fuente1)

                        Dim ToleranciaPapel As Integer = 300
                        If boblShortPage Then
                            ToleranciaPapel = 190
                        End If
                        If nuevopeso.Width > ToleranciaPapel Then
                            .WriteLine(strTrip & texto33)
                            texto33 = ""
                        End If
                        i3 += 1
                    End While
                    .WriteLine(strTrip & texto33)
                    .WriteLine("")
                End If

                .setFont(tamanoLetraGeneralTitulo)

                ' Electronic invoices end with a representation notice: offline wording when in
                ' contingency, PDF wording when printing to PDF, and printed-copy wording
                ' otherwise; legacy invoices print none.
                If tipoFacturacion = 1 Then
                Else

                    If esContingencia Then
                        .WriteLine(strTrip & Chr(34) & "Este documento es la Representación")
                        .WriteLine(strTrip & "Gráfica de un Documento Fiscal Digital")
                        .WriteLine(strTrip & "emitido fuera de linea, verifique su envío")
                        .WriteLine(strTrip & "con su proveedor o en la página web ")
                        .WriteLine(strTrip & "www.impuestos.gob.bo" & Chr(34))
                        .WriteLine("")
                    Else
                        If ImprimirEnArchivoPDF Then
                            .WriteLine(strTrip & Chr(34) & "Este documento es la Representación")
                            .WriteLine(strTrip & "Gráfica de un Documento Fiscal Digital")
                            .WriteLine(strTrip & "emitido en una modalidad de facturación" & Chr(34))
                            .WriteLine(strTrip & "en línea" & Chr(34))
                            .WriteLine("")
                        Else
                            .WriteLine(strTrip & Chr(34) & "Este documento es una impresión de un")
                            .WriteLine(strTrip & "Documento Fiscal Digital emitido en una ")
                            .WriteLine(strTrip & "modalidad de facturación en línea" & Chr(34))
                            .WriteLine("")
                        End If
                    End If
                End If


                ' Table details are skipped in fast-food mode. Otherwise the visit is asked for
                ' its table, and when one exists its name is printed, along with its responsible
                ' person for style 18.
                If ConfigToptech.configuration.gComidaRapida Then
                Else

                    vis.SetID(visitaID)
                    Dim Mesaid As Integer
                    vis.llenarclase(Mesaid, 0, "")

                    If Mesaid > 0 Then
                        Dim micla2 As New ctlMesas
                        micla2.SetID(Mesaid)
                        micla2.loadMesaPorID()
                        If ConfigToptech.configuration.gStyleBoliches1 = 18 Then
                            .WriteLine("Mesero:  " & micla2.GetResponsableNombre)
                        End If
                        Dim MesaDescri As String = micla2.GetNombre
                        If MesaDescri.Length > 0 Then
                            .WriteLine("Mesa: " & MesaDescri)
                        End If
                    End If

                End If

                ' A caller-supplied observation prints after the table details, followed by lines
                ' that only specific style codes add.
                If Observacion.Length > 0 Then
                    .WriteLine("")
                    .WriteLine(Observacion)
                End If
                If ConfigToptech.configuration.gStyleBoliches1 = 217 Then
                    Dim micla3 As New ctlMeseros
                    micla3.SetMeseroID(meseroID)
                    .WriteLine("Encargado: " & micla3.devolverNombre)
                End If

                If ConfigToptech.configuration.gStyleBoliches1 = 246 Then
                    .WriteLine("Cuenta: " & visitas)
                End If

                ' Style 172 ends with the visit id in a large bold font.
                If ConfigToptech.configuration.gStyleBoliches1 = 172 Then
                    .NormalBigFont()
                    .Bold = True
                    .WriteLine("Cuenta: " & visitaID)
                End If

                'para cuadrar el QR
                If ConfigToptech.configuration.gStyleBoliches1 = 194 Then
                    .WriteLine("")
                    .WriteLine("")
                End If

                ' Only physical printers get the paper cut; EndDoc then finishes the job for both
                ' printer and PDF output.
                If ImprimirEnArchivoPDF Then

                Else

                    .CutPaper()
                End If

                .EndDoc()

                img.Dispose()
                img = Nothing

            End With

            ' An empty string tells the caller the invoice was produced.
            Return ""

        Catch ex As Exception
            ' Any exception raised midway, including database or printer errors, is returned as
            ' its message; this path reaches neither CutPaper nor EndDoc.
            Return (ex.Message)
        End Try

    End Function
End Module
