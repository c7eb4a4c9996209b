' Prints two kinds of thermal-printer tickets: a signed payment receipt for an expense
' (printRecibo) and an itemized account ticket with a total, an optional discount, the amount in
' words and a QR code (printCuentaNewFormat). Both functions first choose a printer name and build
' a PrinterClass with it. They check the existeImpresora flag right after construction and stop if
' it is False. Otherwise they issue formatting calls in order, because each font, bold or
' alignment change carries over to later lines until it is reset. Every ticket ends with CutPaper
' and then EndDoc. Column layout uses GotoSixth positions, and long text is cut or wrapped by
' measuring pixel width with TextRenderer against a font sized from the printer's _FontSize.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports ConfigRennelor
Imports System.Drawing.Printing
Imports System.Text
Imports System.Reflection
Imports System.Data.OleDb
Imports System.Numerics

Partial Public Module ImprimiendoComandas

    ''' <summary>
    ''' Returns True on every path, including a missing printer and any exception swallowed by the
    ''' empty Catch, so the result does not show whether anything printed.
    ''' </summary>
    Public Function printRecibo(personal As String, Monto As Double, TipoGasto As String, Observaciones As String, fecha As Date, caja As String, nro As Integer) As Boolean


        Try

            Dim Print As ctlImpresoras
            Print = New ctlImpresoras
            ' Printer choice falls through three settings in order: the account printer, then the
            ' physical invoice printer, then the general printer. Only an empty string moves on to
            ' the next one.
            Dim imprimiendoPor = Print.devolverImpresoraCuentaFisico

            If imprimiendoPor.Length = 0 Then
                imprimiendoPor = Print.DevolverImprimirFacturaFisico
            End If

            If imprimiendoPor.Length = 0 Then
                imprimiendoPor = Print.DevolverImpresora
            End If

            Dim existeImpresora As Boolean = False

            ' Document name "Welravio Recibo" is passed with the application folder.
            ' existeImpresora is read right after this call to decide whether to continue.
            Dim p As New PrinterClass(My.Application.Info.DirectoryPath, imprimiendoPor, existeImpresora, "Welravio Recibo", False)

            If existeImpresora = False Then
                MsgBox("No puedo encontrar la impresora " & imprimiendoPor)
                ' Nothing is printed here, yet the caller still receives True.
                Return True
            End If

            With p

                .WriteLine("")

                ' The year printed after the number comes from Today, not from fecha, so a receipt
                ' for an older date still shows the current year.
                .WriteLine("Nro. " & nro & " / " & Today.Year)
                .WriteLine("")
                ' Heading formatting is set before the title and undone right after it. Without
                ' the reset, every later line would print large, bold and centered.
                .AlignCenter()
                .MaxFont()
                .Bold = True
                .WriteLine("RECIBO DE PAGO")
                .Bold = False
                .AlignLeft()
                .NormalFont()
                .WriteLine("")
                .GotoSixth(1)
                .WriteLine(" FECHA :  " & fecha.ToString("dd/MM/yyyy HH:mm"))

                .DrawLine()
                .WriteLine("")
                .WriteLine(" TIPO DE GASTO :     " & TipoGasto)
                .GotoSixth(2)
                .WriteLine("")
                ' Monto is concatenated with default Double formatting, so there are no fixed
                ' decimals: 12.5 prints as "12.5" and 12 prints as "12".
                .WriteLine(" MONTO PAGO    :     " & Monto)
                .WriteLine("")
                .WriteLine(" CAJA   :   " & caja)
                .WriteLine("")
                .WriteLine(" POR CONCEPTO DE : ")

                ' The concept text is printed only when it is non-empty. It is lowercased first,
                ' then broken on any line-break style.
                If Observaciones.ToString.Length > 0 Then

                    Observaciones = Observaciones.ToString.ToLower
                    .GotoSixth(1)
                    Dim texto1 As String = Observaciones

                    ' Environment.NewLine is listed first, so a CR-LF pair splits once rather than
                    ' twice. StringSplitOptions.None keeps blank lines, and each one prints as an
                    ' indented empty line.
                    Dim textoLines() = texto1.Split(New String() {Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)

                    For Each linea In textoLines

                        Dim font2 As New Font("FontA1x1", CType(._FontSize, Single)) ' Especifica la fuente que estás utilizando
                        Dim anchoMaximo As Integer = CType(250, Integer)
                        ' Each trimmed source line is passed to DividirFrasePorAnchoFont with a
                        ' width of 250 and the measuring font. Every piece it returns is printed
                        ' on its own line with a two-space indent.
                        Dim lineas As List(Of String) = DividirFrasePorAnchoFont(linea.Trim(), anchoMaximo, font2)

                        For Each lineaT As String In lineas
                            .WriteLine("  " & lineaT)
                        Next

                    Next

                End If

                ' Extra paper is fed here to leave writing room above the signature rule.
                .FeedPaper(3)

                .AlignCenter()
                .WriteLine("------------------------------ ")
                .WriteLine(" Firma ")
                .WriteLine("")
                .AlignLeft()
                .WriteLine("Nombre _ _ _ _ _ _ _ _ _ _ _ _ _ _ ")
                .WriteLine("")
                .WriteLine("CI _ _ _ _ _ _ _ _ _ _ _ _ _ _ ")
                .WriteLine("")
                .DrawLine()
                .WriteLine("")
                .WriteLine("PERSONAL : " & personal)

                ' The paper is cut before EndDoc, so the cut command is part of the job that
                ' EndDoc closes.
                .CutPaper()
                .EndDoc()

            End With

        Catch ex As Exception

        End Try

        Return True

    End Function

    ''' <summary>
    ''' Returns False when the printer is not found or any exception occurs, and True only after
    ''' EndDoc. Item rows come from dtProdsAFacturar when it is given. Otherwise they are loaded by
    ''' visitaID, or by AgruparPagoID when visitaID is not positive.
    ''' </summary>
    Public Function printCuentaNewFormat(miNIT As String, nombre As String, nit As String, autorizacion As String,
                                  _NroOrden As Integer, visitaID As Integer, AgruparPagoID As Integer,
                                  MonedaString As String,
                                  monto As Double, codigo As String, _fechaLimiteEmision As String, fecha As DateTime, esCopia As Boolean, Impresora As String, dtProdsAFacturar As DataTable, facturandoAnticipadamente As Boolean) As Boolean

        Try

            Dim fechaAntesDeImprimirCuenta = Now

            Dim conf As ctlConfiguraciones = New ctlConfiguraciones

            Dim Print As ctlImpresoras
            Print = New ctlImpresoras

            Dim existeImpresora As Boolean = False

            ' The Impresora argument is used as given, with none of the fallback chain that
            ' printRecibo uses.
            Dim p As New PrinterClass(My.Application.Info.DirectoryPath, Impresora, existeImpresora, "Welravio Cuenta", False)

            If existeImpresora = False Then
                MsgBox("No puedo encontrar la impresora " & Impresora)
                Return False
            End If

            With p
                .AlignCenter()
                .NormalFont()
                .Bold = False

                Dim _direccion As String = ""
                Dim _Telefono As String = ""
                Dim _actividadEconomica As String = ""
                Dim _titulo As String = ""
                Dim _sucursal As String = ""
                Dim _ciudad As String = ""
                Dim _tipoSucursal As String = ""
                Dim _leyenda As String = ""
                Dim _DevolverResolucionSIN As String = ""

                Dim _devolverLeyenda As Boolean = False
                Dim _devolverTipoSucursal As Boolean = False
                Dim _ImprimirCodigoSIRAQ As Boolean = False
                Dim _ImprimirCodigoInvoice As Boolean = False

                Dim _configID As Integer
                Dim _configActiva As Boolean
                Dim _configValor As Double

                ' The header strings start out empty and are read after this call, so the code
                ' depends on devolver filling them. Any value left empty prints as an empty line
                ' or is skipped by the length checks below.
                conf.devolver(_configID, _configActiva, _configValor, _titulo, _ciudad, _direccion, _Telefono,
                                        _sucursal, _tipoSucursal, _actividadEconomica, _DevolverResolucionSIN, _leyenda,
                                        False, False, _devolverLeyenda, _devolverTipoSucursal, _ImprimirCodigoSIRAQ, _ImprimirCodigoInvoice,
                                        "")


                ' A multi-line title prints one trimmed line per source line, centered because of
                ' the alignment set above.
                Dim lines As String() = _titulo.Split(New String() {Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)

                For Each line As String In lines
                    .WriteLine(line.Trim)
                Next

                If _sucursal.Length > 0 Then
                    ' "De:" is added before splitting, so only the first line of the branch name
                    ' carries the prefix.
                    Dim lines2 As String() = ("De:" & _sucursal).Split(New String() {Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)

                    For Each line2 In lines2
                        .WriteLine(line2.Trim)
                    Next
                End If

                .WriteLine(_ciudad)

                If _Telefono.Length > 0 Then
                    .WriteLine("Telefono:" & _Telefono)
                End If

                Dim lines3 As String() = _direccion.Split(New String() {Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)

                For Each line3 In lines3
                    .WriteLine(line3.Trim)
                Next


                .Bold = True
                .WriteLine("CUENTA")
                .WriteLine("")
                .Bold = False

                Dim Slash As String = ""

                ' Slash is a left-margin prefix placed before almost every left-aligned field: two
                ' spaces for the papelerias style and one space otherwise.
                If ConfigRennelor.configuration.gStyleBoliches1 = configuration.styleBolichesId.papelerias Then
                    Slash = "  "
                Else
                    Slash = " "
                End If

                .AlignLeft()

                .GotoSixth(1)
                .WriteLine(Slash & "CUENTA No.:" & visitaID)

                .DrawLine()
                .WriteLine("")
                ' Billing type 1 adds the economic-activity line and labels the ID as "NIT/CI".
                ' Any other type uses "NIT/CI/CEX" and skips the activity line.
                If ConfigRennelor.configuration.gTipoFacturacion = 1 Then
                    .WriteLine(Slash & "Actividad Economica: " & _actividadEconomica)
                    .WriteLine("")
                End If
                .WriteLine(Slash & "Fecha: " & VariableGeneral.ArmarFechaSTR(fecha))

                Dim font2 As New Font("FontA1x1", CType(._FontSize, Single)) ' Especifica la fuente que estás utilizando
                Dim espaciosEnBlanco = 0

                Dim _periodo As String = Slash & "Señor(ES):"

                Dim _periodoAux As String = Slash & "Señor(ES):"

                Dim _periodoTelefono As String = ""

                .WriteLine(nombre)

                If ConfigRennelor.configuration.gTipoFacturacion = 1 Then
                    .WriteLine(Slash & "NIT/CI:" & nit)
                Else
                    .WriteLine(Slash & "NIT/CI/CEX:" & nit)
                End If


                If ConfigRennelor.configuration.gSupermercado = False Then
                    .DrawLine()
                    If _NroOrden > 0 Then
                        .NormalBiggerFont()
                        .Bold = True
                        .WriteLine(Slash & "ORDEN:" & _NroOrden)
                    End If
                Else
                    .WriteLine("")
                    .DrawLine()
                End If

                .Bold = False
                .NormalFont()
                .GotoSixth(1)

                .WriteChars(Slash & "CANT")
                .GotoSixth(2.2)
                .WriteChars(Slash & "CONCEPTO")
                .GotoSixth(4)
                .WriteChars(Slash & "P.UNIT")
                .GotoSixth(5.1)

                .WriteChars(Slash & "TOTAL")

                .WriteLine("")
                .DrawLine()
                .NormalFont()

                Dim objDetalleCuenta As New ctlDetalleCuenta
                Dim dt As New DataTable
                ' When no table is passed and both IDs are zero or less, dt stays an empty table,
                ' so only the header and totals print.
                If dtProdsAFacturar Is Nothing Then

                    If visitaID > 0 Then
                        dt = objDetalleCuenta.ToReturnCuentaTotalFromVisitaFacturacion(visitaID, 0)
                    ElseIf AgruparPagoID > 0 Then
                        dt = objDetalleCuenta.ToReturnCuentaTotalFromVisitaFacturacionPorAgruparPagoID(AgruparPagoID, 0)
                    Else

                    End If

                Else
                    dt = dtProdsAFacturar
                End If


                Dim montoOriginal As Double = 0
                Dim montoNuevo As Double = 0

                For i = 0 To dt.Rows.Count - 1

                    ' Rows whose Debe plus Pago is zero or negative are skipped completely. The
                    ' loop expects the columns Debe, Pago, precio, Producto and Cantidad.
                    If dt.Rows(i).Item("Debe") + dt.Rows(i).Item("Pago") > 0 Then

                        ' When NZ returns -1 for the price, the price is looked up by product name
                        ' and written back into the row. The line total and the printed price
                        ' below then use the looked-up value.
                        If VariableGeneral.NZ(dt.Rows(i).Item("precio"), -1) = -1 Then

                            Dim obj As New ctlProductos
                            obj.ToReturnIdbyName(dt.Rows(i).Item("Producto"), Nothing)
                            obj.CargarPrecio()
                            dt.Rows(i).Item("precio") = obj.getPrecio
                        End If

                        ' montoOriginal is a running sum over the rows printed so far, not a
                        ' per-row value. It is read in the SERVICIO check below.
                        montoOriginal += dt.Rows(i).Item("Debe") + dt.Rows(i).Item("Pago")

                        ' montoNuevo adds up rounded line totals. Mode 1 rounds to the nearest
                        ' 0.5: 12.3 becomes 24.6 when doubled, rounds to 25, and halves to 12.5.
                        ' Math.Round uses banker's rounding, so 12.25 doubles to 24.5, rounds to
                        ' 24 and gives 12.0. Mode 2 uses toDecimalSIN with 0 decimals, and any
                        ' other mode uses 2 decimals.
                        If VariableGeneral.gRedonderCentavosGlocal = 1 Then
                            montoNuevo += CType(FormatNumber(System.Math.Round(Convert.ToDouble(dt.Rows(i).Item("precio") * dt.Rows(i).Item("Cantidad")) * 2) / 2, 1), Double)
                        ElseIf VariableGeneral.gRedonderCentavosGlocal = 2 Then
                            montoNuevo += Convert.ToDouble(VariableGeneral.toDecimalSIN(dt.Rows(i).Item("precio") * dt.Rows(i).Item("Cantidad"), 0))
                        Else
                            montoNuevo += Convert.ToDouble(VariableGeneral.toDecimalSIN(dt.Rows(i).Item("precio") * dt.Rows(i).Item("Cantidad"), 2))
                        End If

                        Dim cantidad As Double = dt.Rows(i).Item("Cantidad")

                        .GotoSixth(1.0)

                        ' COMIENZO DIVISION DESCRIPCION PRODUCTO
                        _periodo = ""
                        ' "#0.##" drops trailing zeros: 2 prints as "2", 1.5 as "1.5" and 0.333 as
                        ' "0.33".
                        .WriteChars(Slash & cantidad.ToString("#0.##").ToString)

                        ' Weight-based food mode starts the description further right (1.9 instead
                        ' of 1.5) and uses a narrower width limit below (125 instead of 130
                        ' pixels).
                        If ConfigRennelor.configuration.gManejaComidaKilo = True Then
                            .GotoSixth(1.9)
                        Else
                            .GotoSixth(1.5)
                        End If
                        espaciosEnBlanco = 0
                        ' The product name is built one character at a time and measured after
                        ' each addition. When it first exceeds the limit, the last two characters
                        ' are dropped and the loop stops. So if the 20th character pushes it over,
                        ' the first 18 are kept.
                        Do While espaciosEnBlanco < dt.Rows(i).Item("Producto").ToString.Length

                            _periodo += dt.Rows(i).Item("Producto").ToString.Substring(espaciosEnBlanco, 1)

                            Dim size As Size = TextRenderer.MeasureText(_periodo, font2)

                            If ConfigRennelor.configuration.gManejaComidaKilo = True Then
                                If size.Width > 125 Then
                                    _periodo = _periodo.Substring(0, _periodo.Length - 2)
                                    Exit Do
                                End If
                            Else
                                If size.Width > 130 Then
                                    _periodo = _periodo.Substring(0, _periodo.Length - 2)
                                    Exit Do
                                End If
                            End If

                            espaciosEnBlanco += 1
                        Loop

                        If _periodo.ToUpper = "SERVICIO" And montoOriginal = 0 Then
                        Else
                            .WriteChars(Slash & _periodo.Trim)

                            ' FIN DIVISION DESCRIPCION PRODUCTO
                            .GotoSixth(4.5)
                            ' DataRow column lookup ignores case when the name is unambiguous, so
                            ' "Precio" reads the same column checked and filled as "precio" above.
                            Dim precio As Double = VariableGeneral.NZ(dt.Rows(i).Item("Precio"), 0)

                            If _periodo.ToUpper = "SERVICIO" Then
                                precio = VariableGeneral.NZ(dt.Rows(i).Item("Precio"), 0)
                            End If
                            .WriteChars(Slash & precio.ToString("#0.##"))
                            .GotoSixth(5.2)

                            ' The printed line total uses the same rounding mode that was used to
                            ' add into montoNuevo, so the printed lines agree with the IMPORTE
                            ' figure.
                            If VariableGeneral.gRedonderCentavosGlocal = 1 Then
                                .WriteChars(Slash & FormatNumber(System.Math.Round(Convert.ToDouble(cantidad * precio) * 2) / 2, 1))
                            ElseIf VariableGeneral.gRedonderCentavosGlocal = 2 Then
                                .WriteChars(Slash & System.Math.Round(cantidad * precio, 0).ToString("#0.##"))
                            Else
                                .WriteChars(Slash & (cantidad * precio).ToString("#0.##"))
                            End If

                            .WriteLine("")
                        End If

                    End If

                Next

                .NormalFont()

                .DrawLine()


                .GotoSixth(1)

                Dim _totalNuevo As Double = montoNuevo - monto

                ' A discount block appears only when the summed line totals exceed the amount
                ' charged. For example, montoNuevo 100 and monto 90 print IMPORTE 100, DESCUENTO
                ' 10 and TOTAL 90. Otherwise only TOTAL, taken from monto, is printed.
                If montoNuevo > monto Then

                    .WriteChars(Slash & "IMPORTE " & MonedaString & ": ")

                    .GotoSixth(5.1)
                    .WriteChars(Slash & System.Math.Round(Convert.ToDouble(montoNuevo), 2).ToString("##.#0"))
                    .WriteLine("")

                    .GotoSixth(1)
                    .WriteChars(Slash & "DESCUENTO " & MonedaString & ": ")

                    .GotoSixth(5.1)
                    .WriteChars(Slash & System.Math.Round(montoNuevo - monto, 2).ToString("##.#0"))
                    .WriteLine("")


                    .WriteChars(Slash & "TOTAL " & MonedaString & ": ")

                    .GotoSixth(5.1)
                    .WriteChars(Slash & System.Math.Round(Convert.ToDouble(monto), 2).ToString("##.#0"))
                    .WriteLine("")
                Else


                    .GotoSixth(1)
                    .WriteChars(Slash & "TOTAL " & MonedaString & ": ")

                    .GotoSixth(5.1)
                    .WriteChars(Slash & System.Math.Round(Convert.ToDouble(monto), 2).ToString("##.#0"))
                    .WriteLine("")

                End If


                .WriteLine("")
                .AlignLeft()

                Dim lit As New clsNumLetras2
                ' The amount is rounded to two decimals before conversion, so the words match the
                ' printed TOTAL.
                Dim _monto As String = lit.Convertir(System.Math.Round(Convert.ToDouble(monto), 2))

                _periodo = "Son " & MonedaString & " : "

                espaciosEnBlanco = 0
                ' The prefix and the amount in words are wrapped character by character. When the
                ' measured width passes 230 pixels, the text so far is printed, including the
                ' character that crossed the limit, and a new line starts. Breaks can therefore
                ' fall mid-word, and the remainder is printed after the loop.
                Do While espaciosEnBlanco < _monto.Length

                    _periodo += _monto.ToString.Substring(espaciosEnBlanco, 1)

                    Dim size As Size = TextRenderer.MeasureText(_periodo, font2)

                    If size.Width > 230 Then

                        .WriteLine(Slash & _periodo)
                        _periodo = ""

                    End If

                    espaciosEnBlanco += 1
                Loop

                .WriteLine(Slash & _periodo)

                .WriteLine("")

                .WriteLine("No valido para credito fiscal")

                .WriteLine("")


                ' The resolution text is printed only when configuration supplies one, with a
                ' blank line before and after.
                If _DevolverResolucionSIN.Length > 0 Then
                    .WriteLine("")
                    .WriteLine(_DevolverResolucionSIN & "")
                    .WriteLine("")
                End If

                .AlignCenter()

                Dim _textoQR As String = ""


                ' The QR content is this fixed phrase only, so every account ticket carries the
                ' same code.
                _textoQR += "Para control interno"

                Dim qrCodeEncoder As New ThoughtWorks.QRCode.Codec.QRCodeEncoder
                qrCodeEncoder.QRCodeEncodeMode = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ENCODE_MODE.BYTE
                qrCodeEncoder.QRCodeScale = Integer.Parse(2)

                ' The selector is a fixed literal, so error-correction level M is the one applied.
                Select Case "Medio (15%)"
                    Case "Bajo (7%)"
                        qrCodeEncoder.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.L
                    Case "Medio (15%)"
                        qrCodeEncoder.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.M
                    Case "Alto (25%)"
                        qrCodeEncoder.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.Q
                    Case "Muy alto (30%)"
                        qrCodeEncoder.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.H
                End Select

                qrCodeEncoder.QRCodeVersion = 0
                qrCodeEncoder.QRCodeBackgroundColor = System.Drawing.Color.FromArgb(System.Drawing.Color.White.ToArgb())
                qrCodeEncoder.QRCodeForegroundColor = System.Drawing.Color.FromArgb(System.Drawing.Color.Black.ToArgb())

                Dim QRImage As System.Drawing.Image = Nothing
                ' If encoding fails, the message is shown and QRImage stays Nothing. It is still
                ' passed to PrintQRfactura1 below.
                Try
                    Dim validoParaGenerarCodigoQR As Boolean = True

                    QRImage = qrCodeEncoder.Encode(_textoQR, System.Text.Encoding.UTF8)

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try

                .PrintQRfactura1(QRImage)

                .AlignLeft()
                ' The doubled quote characters print a literal quotation mark at the start of the
                ' first disclaimer line and at the end of the last.
                .WriteLine(Slash & """ESTO ES SOLO UN  RECIBO")
                .WriteLine(Slash & "DESTINADO UNICAMENTE PARA CONTROL")
                .WriteLine(Slash & "NO TIENE VALIDEZ FISCAL, NI REEMPLAZA")
                .WriteLine(Slash & "A UNA FACTURA.""")

                ' Cut comes before EndDoc so the cut is sent within the same print job.
                .CutPaper()
                .EndDoc()

            End With

            Return True
        Catch ex As Exception
            ' Any exception after printing has started returns False, and by then part of the
            ' ticket may already have been sent to the printer.
            Return False

        End Try

    End Function

End Module
