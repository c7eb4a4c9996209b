' Prints two receipt-printer documents from a visit's consumption lines: an account slip that
' returns a Boolean, and a voided-invoice slip that returns an error text or an empty string. Both
' open a PrinterClass on the named printer and write a header from the values handed back by
' ctlConfiguraciones.devolver. They then print a four-column item table, the total, the amount in
' words from clsNumLetras2 and a footer. Item rows come from the caller's DataTable or, when that
' is Nothing, from ctlDetalleCuenta by visit ID or else by grouped-payment ID. Measured text
' widths truncate product names and wrap long lines, the global gRedonderCentavosGlocal sets how
' line totals are rounded, and each document is closed by CutPaper followed by EndDoc.
Imports ConfigRennelor
Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.Net.NetworkInformation
Imports ConfigRennelor.configuration
Imports System.Data
Imports System.Drawing

Partial Public Module ImprimiendoComandas

    ''' <summary>
    ''' Prints the account slip for a visit or grouped payment and returns True once EndDoc has been
    ''' reached. It returns False after a message box when the printer cannot be opened, and returns
    ''' False without a message when anything later throws. monto is the amount actually charged; it
    ''' is compared with the summed item totals to decide whether a discount is shown.
    ''' </summary>
    Public Function printCuentaNewFormat2(ByVal miNIT As String, ByVal nombre As String, ByVal nit As String, ByVal autorizacion As String, ByVal _NroOrden As Integer, ByVal visitaID As Integer, ByVal AgruparPagoID As Integer, ByVal MonedaString As String, ByVal monto As Double, ByVal codigo As String, _fechaLimiteEmision As String, ByVal fecha As Date, ByVal esCopia As Boolean, ByVal Impresora As String, ByVal dtProdsAFacturar As DataTable, ByVal facturandoAnticipadamente As Boolean) As Boolean
        Try
            Dim ahora As Date = Now()
            Dim ctlConfig As New ctlConfiguraciones
            Dim ImpresorasClass As New ctlImpresoras

            Dim TotalEtiquetas As Integer
            Dim byCortoNota As Boolean
            Dim gPaperSizeImpresoraCocinaGlobal As Double

            Dim existePrinter As Boolean = False
            Dim prt As PrinterClass
            ' PrinterClass reports through its third argument whether the printer named by
            ' Impresora exists, and nothing is printed when it does not.
            prt = New PrinterClass(My.Application.Info.DirectoryPath, Impresora, existePrinter, "Welravio Cuenta", False)
            If existePrinter = False Then
                MsgBox("No puedo encontrar la impresora " & Impresora)
                Return False
            End If
            ' All output goes through prt in order, so every font, bold or alignment call affects
            ' each line written after it until the next such call.
            With prt
                .AlignCenter()
                .smallFont1()
                .Bold = False

                Dim gRestEncabezadoFacturaGlobal As String = ""
                Dim gRestEncabezadoFacturaGlobal3 As String = ""
                Dim gDeptoFactura As String = ""
                Dim Telefono As String = ""
                Dim Direccion As String = ""
                Dim gSinCalendario As String = ""
                Dim gActividadEconomica As String = ""
                Dim gRestEncabezadoFacturaGlobal2 As String = ""
                Dim gRestEncabezadoFacturaGlobal4 As String = ""

                Dim gNumerarFacturaDoceHoras As Boolean = False
                Dim gNoImprimirInstrucciones As Boolean = False
                Dim gConfigAdicional1 As Boolean = False
                Dim gConfigAdicional2 As Boolean = False
                ' devolver receives the locals declared just above. The header texts, address,
                ' phone, department text, economic activity and second footer text it leaves in
                ' them are what the slip prints next.
                ctlConfig.devolver(TotalEtiquetas, byCortoNota, gPaperSizeImpresoraCocinaGlobal, gRestEncabezadoFacturaGlobal, gRestEncabezadoFacturaGlobal3, gDeptoFactura, Telefono, Direccion, gSinCalendario, gActividadEconomica, gRestEncabezadoFacturaGlobal2, gRestEncabezadoFacturaGlobal4, False, False, gNumerarFacturaDoceHoras, gNoImprimirInstrucciones, gConfigAdicional1, gConfigAdicional2, "")

                ' Multi-line configuration texts are split on CRLF, LF or CR, and each trimmed
                ' piece is printed on its own line. CRLF is listed first so a Windows break counts
                ' once, e.g. "A\r\nB" gives A and B. With StringSplitOptions.None, consecutive
                ' breaks still yield empty entries, which print as blank lines.
                Dim parts() As String = gRestEncabezadoFacturaGlobal.Split(New String() {System.Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)
                For Each part As String In parts
                    .WriteLine(part.Trim())
                Next
                Dim lns() As String
                ' The address is printed only when non-empty, prefixed with De: and split the same
                ' way, so only its first line carries the prefix.
                If Direccion.Length > 0 Then
                    lns = ("De:" & Direccion).Split(New String() {System.Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)
                    For Each part2 In lns
                        .WriteLine(part2.Trim())
                    Next
                End If
                .WriteLine(gRestEncabezadoFacturaGlobal3)
                If Telefono.Length > 0 Then
                    .WriteLine("Telefono:" & Telefono)
                End If
                parts = gDeptoFactura.Split(New String() {System.Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)
                For Each part In parts
                    .WriteLine(part.Trim())
                Next


                .Bold = True
                .WriteLine("CUENTA")
                .smallFont()
                ' The not-valid-for-tax-credit notice is left out only for style values 500 and
                ' 488, the same two values that switch the footer text at the end.
                If configuration.gStyleBoliches1 <> 500 And configuration.gStyleBoliches1 <> 488 Then
                    .WriteLine("(No valido para credito fiscal)")
                End If
                .WriteLine("")
                .Bold = False

                ' EspacioIzq is the left margin prefixed to nearly every left-aligned line and
                ' column: two spaces for style 9, one space otherwise.
                Dim EspacioIzq = ""
                If configuration.gStyleBoliches1 = 9 Then
                    EspacioIzq = "  "
                Else
                    EspacioIzq = " "
                End If
                .NormalFont()

                .AlignLeft()
                .GotoSixth(1)
                .WriteLine(EspacioIzq + "CUENTA No.: " & visitaID)
                .DrawLine()
                ' The economic activity line appears only when gTipoFacturacion is 1; the same
                ' setting picks the NIT/CI or NIT/CI/CEX label below.
                If configuration.gTipoFacturacion = 1 Then
                    .WriteLine(EspacioIzq + "Actividad Economica: " + gActividadEconomica)
                    .WriteLine("")
                End If
                .WriteLine(EspacioIzq + "Fecha: " + ArmarFechaSTR(fecha))


                ' myFont is used only for measuring. TextRenderer.MeasureText returns the pixel
                ' width of a string in this font at the printer's current _FontSize, and the
                ' product-name and amount-in-words loops compare that width with fixed pixel
                ' limits.
                Dim myFont As New System.Drawing.Font("FontA1x1", ._FontSize)
                Dim MyBoundingBox As Size
                Dim i As Integer = 0
                Dim linea As String = EspacioIzq + "Señor(ES): "
                Dim lineaLineal As String = EspacioIzq + "Señor(ES): "
                Dim lineaLineal2 As String = ""
                ' Here the customer name is written on one line without any width check, unlike in
                ' printAnularFactura.
                .WriteLine(linea & nombre)
                If configuration.gTipoFacturacion = 1 Then
                    .WriteLine(EspacioIzq + "NIT/CI:" + nit)
                Else
                    .WriteLine(EspacioIzq + "NIT/CI/CEX:" + nit)
                End If
                ' The customer code line reuses the nit value.
                .WriteLine(EspacioIzq + "COD.CLIENTE: " + nit)
                .DrawLine()
                .WriteLine("")


                ' An order number is printed only when positive, in a bigger bold font; the next
                ' lines reset bold and font size before the table header.
                If _NroOrden > 0 Then
                    .NormalBiggerFont()
                    .Bold = True
                    .WriteLine(EspacioIzq + "ORDEN:" & _NroOrden)
                End If

                .Bold = False
                .NormalFont()
                .GotoSixth(1)

                ' Header captions sit at positions 1, 2.2, 4 and 5.1, whereas item rows use 1,
                ' then 1.5 or 1.9, then 4.5 and 5.2.
                .WriteChars(EspacioIzq & "CANT")
                .GotoSixth(2.2)
                .WriteChars(EspacioIzq & "CONCEPTO")
                .GotoSixth(4)

                .WriteChars(EspacioIzq & "P.UNIT")
                .GotoSixth(5.1)

                .WriteChars(EspacioIzq & "TOTAL")
                .WriteLine("")
                .DrawLine()
                .NormalFont()
                Dim detalleCuentaCtl = New ctlDetalleCuenta
                Dim dt As New DataTable

                ' The caller's table takes precedence. Otherwise visitaID is tried first and
                ' AgruparPagoID only when visitaID is not positive, both with 0 as the second
                ' argument. If neither ID is positive, dt stays the new empty table, so no item
                ' rows print but the total from monto still does. Rows must provide Debe, Pago,
                ' precio, Cantidad and Producto.
                If dtProdsAFacturar Is Nothing Then
                    If visitaID > 0 Then
                        dt = detalleCuentaCtl.ToReturnCuentaTotalFromVisitaFacturacion(visitaID, 0)
                    Else
                        If AgruparPagoID > 0 Then
                            dt = detalleCuentaCtl.ToReturnCuentaTotalFromVisitaFacturacionPorAgruparPagoID(AgruparPagoID, 0)
                        End If
                    End If
                Else
                    dt = dtProdsAFacturar
                End If

                ' sumaTotales accumulates Debe plus Pago for each printed row. sumaTotalesIMP
                ' accumulates the rounded price times quantity and is later compared with monto to
                ' detect a discount.
                Dim sumaTotales As Double = 0
                Dim sumaTotalesIMP As Double = 0
                Dim cantidadProd As Double = 0
                For z = 0 To dt.Rows.Count - 1
                    ' Rows whose Debe plus Pago is zero or negative are skipped entirely: they are
                    ' neither printed nor added to either sum.
                    If dt.Rows(z)("Debe") + dt.Rows(z)("Pago") > 0 Then
                        ' When NZ yields -1 for the precio column, the product is looked up by
                        ' name in ctlProductos and its price is loaded. That price is written back
                        ' into the row, so the sums and printed columns below use it.
                        If NZ(dt.Rows(z)("precio"), -1) = -1 Then
                            Dim prodCtl As New ctlProductos
                            prodCtl.ToReturnIdbyName(dt.Rows(z)("Producto"), Nothing)
                            prodCtl.CargarPrecio()
                            dt.Rows(z)("precio") = prodCtl.getPrecio()
                        End If
                        sumaTotales += dt.Rows(z)("Debe") + dt.Rows(z)("Pago")
                        ' Mode 1 rounds to the nearest half: price 4.1 times 3 is 12.3, doubled
                        ' 24.6, rounded 25, halved 12.5. Math.Round uses banker's rounding, so an
                        ' exact 24.5 becomes 24 and gives 12.0. FormatNumber returns a string that
                        ' VB converts back to Double when it is added. Mode 2 calls toDecimalSIN
                        ' with 0, and every other mode calls it with 2.
                        If gRedonderCentavosGlocal = 1 Then
                            sumaTotalesIMP += FormatNumber((Math.Round(Convert.ToDouble(dt.Rows(z)("precio") * dt.Rows(z)("Cantidad")) * 2)) / 2, 1)
                        Else
                            If gRedonderCentavosGlocal = 2 Then
                                sumaTotalesIMP += toDecimalSIN((dt.Rows(z)("precio") * dt.Rows(z)("Cantidad")), 0)
                            Else
                                sumaTotalesIMP += toDecimalSIN((dt.Rows(z)("precio") * dt.Rows(z)("Cantidad")), 2)
                            End If
                        End If

                        ' The quantity prints with at most two decimals and no trailing zeros,
                        ' e.g. 1.5 as 1.5 and 2 as 2. The product column starts at 1.9 instead of
                        ' 1.5 when gManejaComidaKilo is set.
                        cantidadProd = dt.Rows(z)("Cantidad")
                        .GotoSixth(1)
                        linea = ""
                        .WriteChars(EspacioIzq & (cantidadProd).ToString("#0.##").ToString())
                        If ConfigRennelor.configuration.gManejaComidaKilo Then
                            .GotoSixth(1.9)
                        Else
                            .GotoSixth(1.5)
                        End If
                        ' The product name grows one character at a time and is measured again
                        ' after each. Once it passes 125 pixels (gManejaComidaKilo) or 130 pixels,
                        ' the last two characters are dropped and the loop stops, so a cut name
                        ' ends one character before the one that crossed the limit. Names that fit
                        ' are printed whole.
                        i = 0
                        While i < dt.Rows(z)("Producto").ToString().Length()
                            linea += dt.Rows(z)("Producto").ToString().Substring(i, 1)
                            MyBoundingBox = System.Windows.Forms.TextRenderer.MeasureText(linea, myFont)
                            If ConfigRennelor.configuration.gManejaComidaKilo Then
                                If MyBoundingBox.Width > 125 Then
                                    linea = linea.Substring(0, linea.Length - 2)
                                    Exit While
                                End If
                            Else
                                If MyBoundingBox.Width > 130 Then
                                    linea = linea.Substring(0, linea.Length - 2)
                                    Exit While
                                End If
                            End If
                            i += 1
                        End While
                        If linea.ToUpper = "SERVICIO" And sumaTotales = 0 Then
                            Continue For
                        End If
                        .WriteChars(EspacioIzq & linea.Trim)
                        .GotoSixth(4.5)
                        Dim precio As Double = NZ(dt.Rows(z)("Precio"), 0)
                        If linea.ToUpper = "SERVICIO" Then
                            precio = NZ(dt.Rows(z)("Precio"), 0)
                        End If
                        ' The unit price prints with at most two decimals and no trailing zeros,
                        ' e.g. 12.50 as 12.5.
                        .WriteChars(EspacioIzq & precio.ToString("#0.##"))

                        .GotoSixth(5.2)
                        ' The printed line total comes from the row's quantity and price. Mode 1
                        ' uses the same half rounding as the sum, mode 2 uses Math.Round to whole
                        ' units, and any other mode prints the unrounded product with at most two
                        ' decimals.
                        If gRedonderCentavosGlocal = 1 Then
                            .WriteChars(EspacioIzq & FormatNumber((Math.Round(Convert.ToDouble(cantidadProd * precio) * 2)) / 2, 1))
                        Else
                            If gRedonderCentavosGlocal = 2 Then
                                .WriteChars(EspacioIzq & Math.Round((cantidadProd * precio), 0).ToString("#0.##"))
                            Else
                                .WriteChars(EspacioIzq & (cantidadProd * precio).ToString("#0.##"))
                            End If
                        End If
                        .WriteLine("")
                    End If
                Next
                .smallFont1()
                .DrawLine()
                .GotoSixth(1)
                'calcula descuento 
                Dim totalDescuento = sumaTotalesIMP - monto
                ' The discount is the summed line totals minus the charged amount. For example,
                ' items summing to 100 with monto 90 print IMPORTE 100.00, DESCUENTO 10.00 and
                ' TOTAL 90.00. When the sum does not exceed monto, only the TOTAL line appears.
                If sumaTotalesIMP > monto Then
                    .WriteChars(EspacioIzq & "IMPORTE " + MonedaString + ": ")
                    .GotoSixth(5.1)
                    ' The format ##.#0 always shows two decimals but no leading zero, so 0.5
                    ' prints as .50 and 12 as 12.00.
                    .WriteChars(EspacioIzq & Math.Round(Convert.ToDouble(sumaTotalesIMP), 2).ToString("##.#0"))
                    .WriteLine("")
                    .GotoSixth(1)
                    .WriteChars(EspacioIzq & "DESCUENTO " + MonedaString + ": ")
                    .GotoSixth(5.1)
                    .WriteChars(EspacioIzq & Math.Round(sumaTotalesIMP - monto, 2).ToString("##.#0"))
                    .WriteLine("")
                    .WriteChars(EspacioIzq & "TOTAL " + MonedaString + ": ")
                    .GotoSixth(5.1)
                    .WriteChars(EspacioIzq & Math.Round(Convert.ToDouble(monto), 2).ToString("##.#0"))
                    .WriteLine("")
                Else
                    .GotoSixth(1)
                    .WriteChars(EspacioIzq & "TOTAL " + MonedaString + ": ")
                    .GotoSixth(5.1)
                    .WriteChars(EspacioIzq & Math.Round(Convert.ToDouble(monto), 2).ToString("##.#0"))
                    .WriteLine("")
                End If

                .WriteLine("")
                .AlignLeft()
                Dim numLetras2 As New clsNumLetras2
                ' monto, rounded to two decimals, is converted to words by clsNumLetras2, and that
                ' text follows the Son prefix.
                Dim num2Letras = numLetras2.Convertir(Math.Round(Convert.ToDouble(monto), 2))


                ' Characters are appended one by one, and the line is printed as soon as its
                ' measured width passes 230 pixels, including the character that crossed the
                ' limit. The next line starts empty, without the Son prefix, and whatever remains
                ' is printed after the loop.
                Dim linea2 As String = "Son " + MonedaString + " : "
                i = 0
                While i < num2Letras.Length
                    linea2 += num2Letras.ToString().Substring(i, 1)
                    MyBoundingBox = System.Windows.Forms.TextRenderer.MeasureText(linea2, myFont)
                    If MyBoundingBox.Width > 230 Then
                        .WriteLine(EspacioIzq & linea2)
                        linea2 = ""
                    End If
                    i += 1
                End While
                .WriteLine(EspacioIzq & linea2)
                ' The payment account is looked up by visitaID even when the rows came from
                ' AgruparPagoID. Nothing is printed when the returned name is empty; CAJA CHICA BS
                ' in any letter case is shown as EFECTIVO, and any other name is printed
                ' upper-cased.
                Dim ctlPagos = New clsPagos
                Dim cuentaToSTR = ctlPagos.devolverCuentaPorVisitaId(visitaID)
                If cuentaToSTR.Length > 0 Then
                    .GotoSixth(1)
                    If cuentaToSTR.ToUpper = "CAJA CHICA BS" Then
                        .WriteLine(EspacioIzq & "PAGÓ:  EFECTIVO")

                    Else
                        .WriteLine(EspacioIzq & "PAGÓ:  " + cuentaToSTR.ToUpper + " ")
                    End If
                End If

                .DrawLine()
                .WriteLine("")
                ' The second footer text from the configuration is printed, between blank lines,
                ' only when non-empty.
                If gRestEncabezadoFacturaGlobal2.Length > 0 Then
                    .WriteLine("")
                    .WriteLine(gRestEncabezadoFacturaGlobal2 + "")
                    .WriteLine("")
                End If

                .AlignCenter()

                ' The QR code carries only this fixed text, not any data from the bill.
                Dim cadenaQR As String = ""
                cadenaQR += "Para control interno"

                ' The encoder uses byte mode and scale 2. The Select Case tests a literal, so the
                ' medium (M) error-correction level is the one applied, with black modules on a
                ' white background.
                Dim qrCodeEncoder As New ThoughtWorks.QRCode.Codec.QRCodeEncoder
                qrCodeEncoder.QRCodeEncodeMode =
          ThoughtWorks.QRCode.Codec.QRCodeEncoder.ENCODE_MODE.BYTE
                qrCodeEncoder.QRCodeScale =
          Integer.Parse(2)

                Select Case "Medio (15%)"
                    Case "Bajo (7%)"
                        qrCodeEncoder.QRCodeErrorCorrect =
                    ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.L
                    Case "Medio (15%)"
                        qrCodeEncoder.QRCodeErrorCorrect =
                    ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.M
                    Case "Alto (25%)"
                        qrCodeEncoder.QRCodeErrorCorrect =
                    ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.Q
                    Case "Muy alto (30%)"
                        qrCodeEncoder.QRCodeErrorCorrect =
                    ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.H
                End Select

                qrCodeEncoder.QRCodeVersion = 0


                qrCodeEncoder.QRCodeBackgroundColor = Drawing.Color.FromArgb(Color.White.ToArgb)
                qrCodeEncoder.QRCodeForegroundColor = Drawing.Color.FromArgb(Color.Black.ToArgb)
                Dim qrImagen As Image = Nothing
                ' An encoding failure is shown in a critical message box and printing continues,
                ' passing Nothing as the image to PrintQRfactura1.
                Try
                    Dim EnableAntialiasing As Boolean = True
                    qrImagen = qrCodeEncoder.Encode(cadenaQR, Encoding.UTF8)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try
                .PrintQRfactura1(qrImagen)

                .AlignCenter()
                .smallFont1()
                ' Styles 488 and 500 end with a request that the customer ask for the invoice. Any
                ' other style ends with the notice that this is only a control receipt with no
                ' fiscal validity.
                If configuration.gStyleBoliches1 = 488 Or configuration.gStyleBoliches1 = 500 Then
                    .WriteLine(EspacioIzq & "")
                    .WriteLine(EspacioIzq & """SR. CLIENTE,  A LA ENTREGA")
                    .WriteLine(EspacioIzq & "DEL PRODUCTO EXIJA SU FACTURA.""")
                Else
                    .WriteLine(EspacioIzq + """ESTO ES SOLO UN  RECIBO")
                    .WriteLine(EspacioIzq + "DESTINADO UNICAMENTE PARA CONTROL")
                    .WriteLine(EspacioIzq + "NO TIENE VALIDEZ FISCAL, NI REEMPLAZA")
                    .WriteLine(EspacioIzq + "A UNA FACTURA.""")
                End If

                ' The cut and EndDoc close the document, and True is returned only after both
                ' calls complete.
                .CutPaper()
                .EndDoc()
            End With
            Return True
        Catch ex As Exception
            ' Any exception from configuration, data access, measuring or printing ends here as
            ' False. The caller gets the same result as for a missing printer, though without a
            ' message box.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a voided-invoice slip with the issuer NIT, invoice number and authorization, then an
    ''' item table like the account slip's, and returns an empty string on success or an error text
    ''' otherwise. Unlike printCuentaNewFormat2, it returns problems as text, passes documentoSector
    ''' to the detail queries, and for grouped payments prints only the share being paid.
    ''' </summary>
    Public Function printAnularFactura(ByVal nroFactura As Integer, ByVal miNIT As String, ByVal nombre As String, ByVal nit As String, ByVal autorizacion As String, ByVal _NroOrden As Integer, ByVal visitaID As Integer, ByVal AgruparPagoID As Integer, ByVal MonedaString As String, ByVal monto As Double, ByVal codigo As String, _fechaLimiteEmision As Date, ByVal fecha As Date, ByVal esCopia As Boolean, ByVal Impresora As String, ByVal dtProdsAFacturar As DataTable, ByVal facturandoAnticipadamente As Boolean, ByVal cambio As Double, ByVal documentoSector As Integer) As String
        Try

            ' A log entry naming the target printer is written first, so it exists even when the
            ' printer is missing or printing fails.
            Dim log2 = New clsLogg
            log2.Insertar("factura", "1 De Celular, impresora: " + Impresora, 0)
            Dim ahora As Date = Now()
            Dim ctlConfig As New ctlConfiguraciones
            Dim ImpresorasClass As New ctlImpresoras

            Dim TotalEtiquetas As Integer
            Dim byCortoNota As Boolean
            Dim gPaperSizeImpresoraCocinaGlobal As Double

            Dim existePrinter As Boolean = False
            Dim prt As PrinterClass
            prt = New PrinterClass(My.Application.Info.DirectoryPath, Impresora, existePrinter, "Welravio Fact", False)
            ' A missing printer is returned as text rather than shown to the user, so a non-empty
            ' result means printing did not finish.
            If existePrinter = False Then
                Return "No puedo encontrar la impresora " & Impresora
            End If
            With prt
                .AlignCenter()
                .NormalFont()
                .Bold = False

                Dim gRestEncabezadoFacturaGlobal As String = ""
                Dim gRestEncabezadoFacturaGlobal3 As String = ""
                Dim gDeptoFactura As String = ""
                Dim Telefono As String = ""
                Dim Direccion As String = ""
                Dim gSinCalendario As String = ""
                Dim gActividadEconomica As String = ""
                Dim gRestEncabezadoFacturaGlobal2 As String = ""
                Dim gRestEncabezadoFacturaGlobal4 As String = ""

                Dim gNumerarFacturaDoceHoras As Boolean
                Dim gNoImprimirInstrucciones As Boolean
                Dim gConfigAdicional1 As Boolean
                Dim gConfigAdicional2 As Boolean = False
                ctlConfig.devolver(TotalEtiquetas, byCortoNota, gPaperSizeImpresoraCocinaGlobal, gRestEncabezadoFacturaGlobal, gRestEncabezadoFacturaGlobal3, gDeptoFactura, Telefono, Direccion, gSinCalendario, gActividadEconomica, gRestEncabezadoFacturaGlobal2, gRestEncabezadoFacturaGlobal4, False, False, gNumerarFacturaDoceHoras, gNoImprimirInstrucciones, gConfigAdicional1, gConfigAdicional2, "")

                Dim parts() As String = gRestEncabezadoFacturaGlobal.Split(New String() {System.Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)
                For Each part As String In parts
                    .WriteLine(part.Trim())
                Next
                Dim lns() As String
                If Direccion.Length > 0 Then
                    lns = ("De:" & Direccion).Split(New String() {System.Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)
                    For Each part2 In lns
                        .WriteLine(part2.Trim())
                    Next
                End If

                .WriteLine(gRestEncabezadoFacturaGlobal3)
                If Telefono.Length > 0 Then
                    .WriteLine("Telefono:" & Telefono)
                End If
                parts = gDeptoFactura.Split(New String() {System.Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)
                For Each part In parts
                    .WriteLine(part.Trim())
                Next
                ' After the shared header the slip prints SCF 1 and the bold FACTURA ANULADA
                ' title. Then come the issuer NIT, invoice number, authorization and, whatever
                ' gTipoFacturacion is, the economic activity.
                .WriteLine("SCF 1")
                .Bold = True
                .WriteLine("FACTURA ANULADA")
                .WriteLine("")
                .Bold = False

                Dim EspacioIzq = ""
                If configuration.gStyleBoliches1 = 9 Then
                    EspacioIzq = "  "
                Else
                    EspacioIzq = " "
                End If
                .AlignLeft()
                .GotoSixth(1)
                .WriteLine(EspacioIzq + "NIT:" + miNIT)

                .WriteLine(EspacioIzq + "FACTURA No.:" & nroFactura)
                .WriteLine(EspacioIzq + "AUTORIZACION No.:" + autorizacion.ToString)
                .DrawLine()
                .WriteLine("")
                .WriteLine(EspacioIzq + "Actividad Economica: " + gActividadEconomica)
                .WriteLine("")
                .WriteLine(EspacioIzq + "Fecha: " + ArmarFechaSTR(fecha))


                Dim myFont As New System.Drawing.Font("FontA1x1", ._FontSize)
                Dim MyBoundingBox As Size
                Dim i As Integer = 0
                ' The customer name is split into at most two lines. Each character is appended to
                ' linea and measured; it goes to Linea1 while the width stays at or below 235
                ' pixels and to linea2 afterwards. Because linea keeps growing, every character
                ' after the first overflow lands in linea2, which prints without the left margin
                ' and only if it is not blank.
                Dim linea As String = EspacioIzq + "Señor(ES):"
                Dim Linea1 As String = EspacioIzq + "Señor(ES):"
                Dim linea2 As String = ""
                While i < nombre.Length()
                    linea += nombre.ToString().Substring(i, 1)
                    MyBoundingBox = System.Windows.Forms.TextRenderer.MeasureText(linea, myFont)
                    If MyBoundingBox.Width > 235 Then
                        linea2 += nombre.Substring(i, 1)
                    Else
                        Linea1 += nombre.Substring(i, 1)
                    End If
                    i += 1
                End While
                .WriteLine(Linea1)


                If linea2.Trim.Length() > 0 Then
                    .WriteLine(linea2)
                End If

                .WriteLine(EspacioIzq + "NIT/CI:" + nit)
                .WriteLine("")
                .DrawLine()

                .Bold = False


                .NormalFont()
                .GotoSixth(1)


                .WriteChars(EspacioIzq & "CANT")
                .GotoSixth(2.2)
                .WriteChars(EspacioIzq & "CONCEPTO")
                .GotoSixth(4)

                .WriteChars(EspacioIzq & "P.UNIT")
                .GotoSixth(5.1)

                .WriteChars(EspacioIzq & "TOTAL")
                .WriteLine("")
                .DrawLine()
                .NormalFont()
                Dim detalleCuentaCtl = New ctlDetalleCuenta
                Dim dt As New DataTable

                If dtProdsAFacturar Is Nothing Then
                    If visitaID > 0 Then
                        dt = detalleCuentaCtl.ToReturnCuentaTotalFromVisitaFacturacion(visitaID, documentoSector)
                    Else
                        If AgruparPagoID > 0 Then
                            dt = detalleCuentaCtl.ToReturnCuentaTotalFromVisitaFacturacionPorAgruparPagoID(AgruparPagoID, documentoSector)
                        End If
                    End If
                Else
                    dt = dtProdsAFacturar
                End If

                Dim sumaTotales As Double = 0
                Dim sumaTotalesIMP As Double = 0
                Dim CantidadIMP As Double = 0
                For z = 0 To dt.Rows.Count - 1
                    If dt.Rows(z)("Debe") + dt.Rows(z)("Pago") > 0 Then
                        If NZ(dt.Rows(z)("precio"), -1) = -1 Then
                            Dim prodCtl As New ctlProductos
                            prodCtl.ToReturnIdbyName(dt.Rows(z)("Producto"), Nothing)
                            prodCtl.CargarPrecio()
                            dt.Rows(z)("precio") = prodCtl.getPrecio()
                        End If
                        ' For a grouped payment that is not being invoiced in advance, a row
                        ' contributes only its Pagando amount and its quantity is scaled to that
                        ' share. Otherwise the row is summed and rounded as in the account slip.
                        If AgruparPagoID > 0 And facturandoAnticipadamente = False Then
                            sumaTotales += dt.Rows(z)("Pagando")
                            sumaTotalesIMP += dt.Rows(z)("Pagando")
                            ' The scaled quantity is Pagando times Cantidad divided by the row's
                            ' Debe plus Pago, which the enclosing check keeps above zero. For
                            ' example, 4 units worth 100 with 50 being paid print as 2 units.
                            CantidadIMP = dt.Rows(z)("Pagando") * dt.Rows(z)("Cantidad") / (dt.Rows(z)("Pago") + dt.Rows(z)("Debe"))
                        Else

                            sumaTotales += dt.Rows(z)("Debe") + dt.Rows(z)("Pago")
                            If gRedonderCentavosGlocal = 1 Then
                                sumaTotalesIMP += FormatNumber((Math.Round(Convert.ToDouble(dt.Rows(z)("precio") * dt.Rows(z)("Cantidad")) * 2)) / 2, 1)
                            Else
                                If gRedonderCentavosGlocal = 2 Then
                                    sumaTotalesIMP += toDecimalSIN((dt.Rows(z)("precio") * dt.Rows(z)("Cantidad")), 0)
                                Else
                                    sumaTotalesIMP += toDecimalSIN((dt.Rows(z)("precio") * dt.Rows(z)("Cantidad")), 2)
                                End If
                            End If

                            CantidadIMP = dt.Rows(z)("Cantidad")
                        End If

                        .GotoSixth(1)
                        linea = ""
                        .WriteChars(EspacioIzq & (CantidadIMP).ToString("#0.##").ToString())
                        If ConfigRennelor.configuration.gManejaComidaKilo Then
                            .GotoSixth(1.9)
                        Else
                            .GotoSixth(1.5)
                        End If

                        i = 0
                        While i < dt.Rows(z)("Producto").ToString().Length()
                            linea += dt.Rows(z)("Producto").ToString().Substring(i, 1)
                            MyBoundingBox = System.Windows.Forms.TextRenderer.MeasureText(linea, myFont)
                            If ConfigRennelor.configuration.gManejaComidaKilo Then
                                If MyBoundingBox.Width > 125 Then
                                    linea = linea.Substring(0, linea.Length - 2)
                                    Exit While
                                End If
                            Else
                                If MyBoundingBox.Width > 130 Then
                                    linea = linea.Substring(0, linea.Length - 2)
                                    Exit While
                                End If
                            End If
                            i += 1
                        End While
                        ' In the grouped branch sumaTotales grows only by Pagando. A row whose cut
                        ' name is SERVICIO is therefore left out while the running Pagando total,
                        ' including this row, is still zero.
                        If linea.ToUpper = "SERVICIO" And sumaTotales = 0 Then
                            Continue For
                        End If
                        .WriteChars(EspacioIzq & linea.Trim)
                        .GotoSixth(4.5)
                        Dim precio As Double = NZ(dt.Rows(z)("Precio"), 0)
                        If linea.ToUpper = "SERVICIO" Then
                            precio = NZ(dt.Rows(z)("Precio"), 0)
                        End If
                        .WriteChars(EspacioIzq & precio.ToString("#0.##"))

                        ' The line total uses CantidadIMP, so for grouped payments it shows the
                        ' paid share times the unit price, e.g. 2 units at 25 print 50.
                        .GotoSixth(5.2)
                        If gRedonderCentavosGlocal = 1 Then
                            .WriteChars(EspacioIzq & FormatNumber((Math.Round(Convert.ToDouble(CantidadIMP * precio) * 2)) / 2, 1))
                        Else
                            If gRedonderCentavosGlocal = 2 Then
                                .WriteChars(EspacioIzq & Math.Round((CantidadIMP * precio), 0).ToString("#0.##"))
                            Else
                                .WriteChars(EspacioIzq & (CantidadIMP * precio).ToString("#0.##"))
                            End If
                        End If
                        .WriteLine("")
                    End If
                Next
                .NormalFont()
                .DrawLine()
                .GotoSixth(1)
                .GotoSixth(2)
                ' The voided slip prints only the charged amount as its total, with no import or
                ' discount breakdown.
                .WriteChars(EspacioIzq & "TOTAL " + MonedaString + ": ")
                .GotoSixth(5.1)
                .WriteChars(EspacioIzq & Math.Round(Convert.ToDouble(monto), 2).ToString("##.#0"))
                .WriteLine("")

                .WriteLine("")
                .AlignLeft()
                Dim numLetras2 As New clsNumLetras2
                ' The amount in words and its wrap at 230 pixels work as in the account slip.
                Dim num2Letras = numLetras2.Convertir(Math.Round(Convert.ToDouble(monto), 2))


                ' Here the prefix has no space before the colon, and lines after the first start
                ' empty.
                Dim linea2Convertir As String = "Son " + MonedaString + ":"
                i = 0
                While i < num2Letras.Length()
                    linea2Convertir += num2Letras.ToString().Substring(i, 1)
                    MyBoundingBox = System.Windows.Forms.TextRenderer.MeasureText(linea2Convertir, myFont)
                    If MyBoundingBox.Width > 230 Then
                        .WriteLine(EspacioIzq & linea2Convertir)
                        linea2Convertir = ""
                    End If
                    i += 1
                End While
                .WriteLine(EspacioIzq & linea2Convertir)
                .WriteLine("")

                ' The visit ID closes the slip and is printed without the left margin.
                .WriteLine("Cuenta: " & visitaID)

                .CutPaper()
                .EndDoc()
            End With
            ' An empty string is the success signal, so callers must test for it rather than for a
            ' Boolean.
            Return ""
        Catch ex As Exception
            ' Any exception is turned into its message text, which the caller receives in place of
            ' the empty success string.
            Return ex.Message
        End Try
    End Function
End Module
