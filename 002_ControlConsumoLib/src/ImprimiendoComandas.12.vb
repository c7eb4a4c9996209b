' Prints a small-format electronic invoice ticket on a named printer and returns an empty string
' on success or an error message otherwise. A single function opens a PrinterClass document and
' writes centred header lines from stored configuration, then left-aligned customer and invoice
' fields, an optional itemised table, a QR code linking to the tax authority's invoice lookup, and
' footer lines, before cutting the paper and ending the document. Font sizes, toner mode and which
' optional blocks appear depend on configuration.gStyleBoliches1 and a few other global flags.
' Alignment, font and bold are settings that persist on the printer object, so each block sets
' them before it writes.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Text
Imports System.Math
Imports CloudinaryDotNet
Imports CloudinaryDotNet.Actions
Imports ConfigRennelor

Partial Module ImprimiendoComandas

    ''' <summary>
    ''' Builds and prints the ticket for one invoice. nroFactura, miNIT and codigo appear on the
    ''' ticket and also go into the QR link, and codigo also names the print document. visitaID or
    ''' AgruparPagoID selects the detail rows. The result is "" on success; otherwise it is the
    ''' printer-not-found text or the message of the exception that stopped printing.
    ''' </summary>
    Public Function printFacturaFormatoPequeno(nroFactura As Integer, miNIT As String, nombre As String, nit As String,
                                               autorizacion As String, _NroOrden As Integer, visitaID As Integer,
                                               AgruparPagoID As Integer,
                                               MonedaString As String, monto As Double,
                                               codigo As String,
                                               _fechaLimiteEmision As String,
                                               fecha As Date,
                                               Impresora As String, Observacion As String,
                                               meseroID As Integer,
                                               CodigoPuntoVenta As Integer,
                                               visitas As String,
                                               DocumentoSector As Integer,
                                               FormatoImpresionPequeno1 As Integer) As String
        ' Any exception raised while building or printing, including database lookups that return
        ' no rows, is caught by the outer Catch and returned as its message rather than thrown to
        ' the caller.
        Try

            Dim UsarPDF As Boolean = False

            Dim fontSize As Double = 7.5
            Dim FontL1 As Double = 6.5

            ' Passed to the PrinterClass constructor; only the two small-font venues below turn it
            ' on.
            Dim usarAtoner As Boolean = False

            ' Sizes differ by venue. For example, SelbemexCasablanca prints at 8.5 with FontL1 at
            ' 7.5, while oVino and Bali use smaller fonts and the toner mode.
            If configuration.gStyleBoliches1 = configuration.styleBolichesId.SelbemexCasablanca Then
                fontSize = 8.5
                FontL1 = fontSize - 1
            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.oVino Then
                fontSize = 6
                FontL1 = fontSize - 0
                usarAtoner = True
            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.Bali Then
                fontSize = 5
                FontL1 = fontSize - 0
                usarAtoner = True
            Else
                fontSize = 7.5
            End If

            Dim fecha1 As DateTime = Now

            Dim objconfiguraciones As New ctlConfiguraciones
            Dim objImpresoras As New ctlImpresoras

            'PRINTER INIT
            Dim miprint As PrinterClass
            ' Starts False and is handed to the PrinterClass constructor, which reports through it
            ' whether the named printer was opened.
            Dim outValue As Boolean = False
            If UsarPDF Then
                Dim _ImpresoraNumero As String = ""
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.Concejal Or configuration.gStyleBoliches1 = configuration.styleBolichesId.caipirinha Or configuration.gStyleBoliches1 = configuration.styleBolichesId.MelvaRio Or configuration.gStyleBoliches1 = configuration.styleBolichesId.melberen Or configuration.gStyleBoliches1 = configuration.styleBolichesId.CyneNor Then
                    _ImpresoraNumero = "2"
                End If
                Impresora = "FacturaPDF" & _ImpresoraNumero

                ' The document name joins invoice number and code, e.g. 15 and "ABC" give
                ' "15-ABC".
                miprint = New PrinterClass(My.Application.Info.DirectoryPath, Impresora, outValue, nroFactura & "-" & codigo, usarAtoner)
            Else
                miprint = New PrinterClass(My.Application.Info.DirectoryPath, Impresora, outValue, nroFactura & "-" & codigo, usarAtoner)
            End If

            ' Stops before anything is written, so a missing printer produces no partial ticket.
            If outValue = False Then
                Return "No puedo encontrar la impresora " + Impresora
            End If

            With miprint

                ' Centred, regular, venue-sized text for the header block; these settings carry
                ' over to every later write until changed.
                .AlignCenter()
                .setFont(fontSize)
                .Bold = False

                'CONFIGURACIONES
                Dim _mensaje As Integer
                Dim _Activo As Boolean
                Dim _Monto As Double
                Dim _encabezado As String = ""
                Dim _NombreNegocio As String = ""
                Dim _Direccion As String = ""
                Dim Sucursal As String = ""
                Dim _Telefono As String = ""
                Dim direccion2 As String = ""
                Dim direccion1 As String = ""
                Dim web As String = ""
                Dim telefono1 As String = ""
                Dim telefono2 As String = ""
                Dim piePaginaEnFacturaCAFC As Boolean = False
                Dim piePaginaEnFactura As Boolean = False

                Dim truncAcumulado As Boolean
                Dim redondear As Boolean
                Dim SoloPrecios As Boolean
                Dim Acumulado As Boolean


                ' Fills these locals from stored configuration. Of them, only the header text, the
                ' second address and the business name are printed below.
                objconfiguraciones.devolver(_mensaje, _Activo, _Monto, _encabezado, _NombreNegocio, _Direccion, _Telefono, direccion2,
                                           direccion1, web, telefono1, telefono2, piePaginaEnFacturaCAFC, piePaginaEnFactura, truncAcumulado,
                                           redondear, SoloPrecios, Acumulado, Sucursal)

                ' CRLF is listed before the lone LF and CR separators, so a Windows line break
                ' splits once instead of leaving an empty line between. StringSplitOptions.None
                ' keeps blank lines, and an empty header still yields one empty string, printed as
                ' a blank line.
                Dim linesEncabezado() As String = _encabezado.Split(New String() {Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)
                For Each line In linesEncabezado
                    .WriteLine(line.Trim())
                Next

                Dim linesInfo() As String

                ' The second address prints only when it is non-empty, and the "De:" prefix lands
                ' on its first line only.
                If direccion2.Length > 0 Then
                    linesInfo = ("De:" & direccion2).Split(New String() {Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)
                    For Each line In linesInfo
                        .WriteLine(line.Trim())
                    Next
                End If

                ' The seller NIT and business name close the centred header.
                .WriteLine(miNIT)
                .WriteLine(_NombreNegocio)

                ' From here, labels start at column 1 and values at column 3, both set through
                ' GotoSixth.
                .AlignLeft()

                .GotoSixth(1)
                ' lookHere is an empty prefix, so labels and values print unchanged wherever it is
                ' joined.
                Dim lookHere As String = ""

                'El ticket debe llevar el siguiente elemento que nos indica la Orden del cliente
                If configuration.gSupermercado = False Then
                    ' The order number needs both supermarket mode off and a positive order, and
                    ' it prints in a larger bold font.
                    If _NroOrden > 0 Then
                        ' cuando se crea la orden la factura es asignada es visible
                        .NormalFont10()
                        .Bold = True
                        .WriteLine(lookHere & "ORDEN: " & _NroOrden)
                    End If
                End If

                ' Restores the venue font and regular weight, so the larger bold order line does
                ' not spill into the fields that follow.
                .setFont(fontSize)
                .Bold = False
                .GotoSixth(1)
                .WriteChars(lookHere & "NOMBRE: ")
                .GotoSixth(3)
                .WriteLine(nombre)

                .GotoSixth(1)
                .WriteChars(lookHere & "NIT: ")
                .GotoSixth(3)
                .WriteLine(nit)

                .GotoSixth(1)
                .WriteChars(lookHere & "FACTURA Nº: ")
                .GotoSixth(3)
                .WriteLine(nroFactura)

                .GotoSixth(1)
                .WriteChars(lookHere & "FECHA: ")
                .GotoSixth(3)
                .WriteLine(fecha)

                .GotoSixth(1)
                .WriteChars(lookHere & "IMPORTE Bs: ")
                .GotoSixth(3)
                'TOTAL A PAGAR 'PAGO TOTAL
                .WriteLine(lookHere & toDecimalSIN(monto, 2).ToString("#,##0.#0", System.Globalization.CultureInfo.InvariantCulture))

                If configuration.gStyleBoliches1 = configuration.styleBolichesId.iBar Then
                    Dim _pagos As New clsPagos

                    ' An empty account prints no payment line at all.
                    Dim cuenta As String = _pagos.devolverCuentaPorVisitaId(visitaID)
                    If cuenta.Length > 0 Then
                        ' Compared after upper-casing, so any casing of this account prints as
                        ' "EFECTIVO"; other accounts print upper-cased.
                        If cuenta.ToUpper = "CAJA CHICA BS" Then
                            .GotoSixth(1)
                            .WriteChars(lookHere & "METODO DE PAGO: ")
                            .GotoSixth(3)
                            .WriteLine(lookHere & "EFECTIVO")
                        Else
                            .GotoSixth(1)
                            .WriteChars(lookHere & "METODO DE PAGO: ")
                            .GotoSixth(3)
                            .WriteLine(lookHere & cuenta.ToUpper)
                        End If
                    End If
                End If

                'Detalle
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.PrineLin Then
                    .AlignLeft()
                    .GotoSixth(1)
                    Dim detalleCuenta As New DataTable
                    Dim ctldetalleCuenta As New ctlDetalleCuenta
                    ' A visit ID takes precedence over a grouped-payment ID. When neither is
                    ' positive, the table stays empty, so the column headings print with no rows
                    ' under them.
                    If visitaID > 0 Then
                        detalleCuenta = ctldetalleCuenta.ToReturnCuentaTotalFromVisitaFacturacionXML(visitaID, False, False, DocumentoSector)
                    ElseIf AgruparPagoID > 0 Then
                        detalleCuenta = ctldetalleCuenta.ToReturnCuentaTotalFromVisitaFacturacionPorAgruparPagoID(AgruparPagoID, DocumentoSector)
                    Else
                    End If

                    ' Column headings print in bold at their own GotoSixth positions, which differ
                    ' slightly from the positions of the data cells below.
                    .GotoSixth(3.3)
                    .Bold = True
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Descripción")

                    .GotoSixth(4.1)
                    .WriteChars("Cant.")

                    .GotoSixth(5)
                    .WriteChars("Precio")

                    .GotoSixth(6.1)
                    .WriteChars("Total")

                    .WriteLine("")
                    .Bold = False
                    ' With zero rows the upper bound is -1 and the loop body never runs.
                    For rowCount As Integer = 0 To detalleCuenta.Rows.Count - 1
                        .GotoSixth(1)
                        Dim Descripcion As String = ""
                        Dim cantidad As Double = detalleCuenta.Rows(rowCount).Item("Cantidad")
                        Dim precio As Double = NZ(detalleCuenta.Rows(rowCount).Item("Precio"), 0)
                        Dim pagosTE As Double = NZ(detalleCuenta.Rows(rowCount).Item("Pago"), 0) + NZ(detalleCuenta.Rows(rowCount).Item("debe"), 0)
                        Dim total As Double = (cantidad * precio) - pagosTE

                        ' This font is used only to measure the description width; the text itself
                        ' prints in the printer's current font.
                        Dim xFont As Font = New Font("FontA1x1", 9)

                        ' Grows the description one character at a time and measures it after each
                        ' step. Once the width passes the limit, the last two characters are
                        ' dropped and the loop stops. E.g. if the 20th character crosses the
                        ' limit, 18 characters are printed.
                        For i = 0 To detalleCuenta.Rows(rowCount).Item("Producto").ToString.Length - 1
                            Descripcion += detalleCuenta.Rows(rowCount).Item("Producto").ToString.Substring(i, 1)
                            Dim str As String = Descripcion
                            Dim stringSize As System.Drawing.Size = System.Windows.Forms.TextRenderer.MeasureText(str, xFont)

                            ' These three venues get a narrower limit, 135 instead of 155 in
                            ' measured units, so their descriptions cut off sooner.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.PridaVo_Cala_Cala Or
                                                            configuration.gStyleBoliches1 = configuration.styleBolichesId.Bali Or
                                                            configuration.gStyleBoliches1 = configuration.styleBolichesId.NorriZo Then
                                If stringSize.Width > 135 Then
                                    Descripcion = Descripcion.Substring(0, Descripcion.Length - 2)
                                    Exit For
                                End If
                            Else
                                If stringSize.Width > 155 Then
                                    Descripcion = Descripcion.Substring(0, Descripcion.Length - 2)
                                    Exit For
                                End If
                            End If
                        Next

                        .WriteChars(Descripcion)

                        .GotoSixth(4.5)
                        .WriteChars(detalleCuenta.Rows(rowCount).Item("Cantidad").ToString())

                        .GotoSixth(5)
                        ' Rounded to one decimal, e.g. a price of 12.37 prints as 12.4.
                        .WriteChars(Math.Round(detalleCuenta.Rows(rowCount).Item("precio"), 1).ToString())

                        .GotoSixth(6)
                        ' The last column prints Pago plus Debe from the row, rounded to one
                        ' decimal, not quantity times price.
                        .WriteChars(Math.Round((detalleCuenta.Rows(rowCount).Item("Pago") + detalleCuenta.Rows(rowCount).Item("Debe")), 1).ToString())
                        .WriteLine("")


                    Next


                End If

                .AlignCenter()

                Dim Lugar2 As String = ""

                Dim cAmbiente As Integer = 0
                ' Rows(0) assumes a configuration row exists for gConfiguracionID; if none does,
                ' the exception reaches the outer Catch and its message is returned.
                cAmbiente = BD.ConsultaVer("CodigoAmbiente", "FactElectConfiguracion", "ConfiguracionID=" & gConfiguracionID).Rows(0).Item(0)

                Dim pruebas As Boolean = False 'Produccion
                ' An environment code of 1 selects the production lookup host; any other value
                ' selects the pilot host. Both links carry the same NIT, code and invoice number.
                If cAmbiente = 1 Then
                    If pruebas Then
                        Lugar2 = "https://siat.impuestos.gob.bo/consulta/QR?nit=" & miNIT & "&cuf=" & codigo & "&numero=" & nroFactura & "&t=1"
                    Else
                        Lugar2 = "https://siat.impuestos.gob.bo/consulta/QR?nit=" & miNIT & "&cuf=" & codigo & "&numero=" & nroFactura & "&t=1"
                    End If
                Else
                    If pruebas Then
                        Lugar2 = "https://pilotosiat.impuestos.gob.bo/consulta/QR?nit=" & miNIT & "&cuf=" & codigo & "&numero=" & nroFactura & "&t=1"
                    Else
                        Lugar2 = "https://pilotosiat.impuestos.gob.bo/consulta/QR?nit=" & miNIT & "&cuf=" & codigo & "&numero=" & nroFactura & "&t=1"
                    End If
                End If

                ' Byte mode with scale 2. The Select Case on a fixed label always picks medium (M)
                ' error correction.
                Dim qrCodeEncoder As New ThoughtWorks.QRCode.Codec.QRCodeEncoder
                qrCodeEncoder.QRCodeEncodeMode = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ENCODE_MODE.BYTE
                qrCodeEncoder.QRCodeScale = 2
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
                qrCodeEncoder.QRCodeBackgroundColor = System.Drawing.Color.FromArgb(Color.White.ToArgb())
                qrCodeEncoder.QRCodeForegroundColor = System.Drawing.Color.FromArgb(Color.Black.ToArgb())

                Dim imgColorImpresoraTermica As Image

                Try
                    Dim blnFijo As Boolean = True
                    imgColorImpresoraTermica = qrCodeEncoder.Encode(Lugar2, System.Text.Encoding.UTF8)
                Catch ex As Exception
                    ' A failed encode returns its message at once, so the rest of the ticket is
                    ' not written.
                    Return ex.Message
                End Try

                ' PelteBex uses a different QR print routine from all other venues.
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.PelteBex Then
                    .PrintQRfactura1(imgColorImpresoraTermica)
                Else
                    .PrintQRfactura2(imgColorImpresoraTermica)
                End If


                .WriteLine("Visualice su factura desde el QR")


                ' Table and waiter lines apply only outside fast-food mode and only when the visit
                ' has a table. The waiter's name prints only for Priritec, and an empty table name
                ' is skipped.
                If configuration.gComidaRapida = False Then
                    Dim objVisitas As New ctlVisitas
                    objVisitas.SetID(visitaID)
                    Dim mesaID As Integer
                    Dim auxEntero As Integer = 0
                    Dim auxTexto As String = ""
                    ' mesaID starts at 0, so unless this call sets a positive table ID, the table
                    ' and waiter lines are skipped.
                    objVisitas.llenarclase(mesaID, auxEntero, auxTexto)
                    If mesaID > 0 Then
                        Dim objMesas As New ctlMesas
                        objMesas.SetID(mesaID)
                        objMesas.loadMesaPorID()

                        If configuration.gStyleBoliches1 = configuration.styleBolichesId.Priritec Then
                            .WriteLine("Mesero:  " & objMesas.GetResponsableNombre)
                        End If
                        Dim mesa As String = objMesas.GetNombre
                        If mesa.Length > 0 Then
                            .WriteLine("Mesa: " & mesa)
                        End If
                    End If
                End If

                ' A non-empty observation is set off from the QR block by a blank line.
                If Observacion.Length > 0 Then
                    .WriteLine("")
                    .WriteLine(Observacion)
                End If
                ' Venue-specific footers follow: the person in charge for PrineLin2, the visits
                ' text for Soyapango, and the visit ID in large bold type for Elririo.
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.PrineLin2 Then
                    ' The person in charge is looked up from meseroID, not from the table.
                    Dim objMeseros As New ctlMeseros
                    objMeseros.SetMeseroID(meseroID)
                    .WriteLine("Encargado: " & objMeseros.devolverNombre())
                End If

                If configuration.styleBolichesId.Soyapango = configuration.gStyleBoliches1 Then
                    .WriteLine("Cuenta: " & visitas)
                End If

                ' Big bold type is set here and not reset, which is harmless because only the
                ' document end follows.
                If configuration.styleBolichesId.Elririo = configuration.gStyleBoliches1 Then
                    .NormalBigFont()
                    .Bold = True
                    .WriteLine("Cuenta: " & visitaID)
                End If

                ' Two blank lines feed extra paper before the cut for this venue.
                If ((configuration.styleBolichesId.ADA = configuration.gStyleBoliches1)) Then
                    .WriteLine("")
                    .WriteLine("")

                End If

                If UsarPDF Then
                Else

                    ' The paper is cut only when not printing to PDF, and it is cut before EndDoc
                    ' so the cut belongs to this document.
                    .CutPaper()

                End If
                .EndDoc()

                ' The QR image is released only after EndDoc, so it stays valid for the whole
                ' document that used it.
                imgColorImpresoraTermica.Dispose()
                imgColorImpresoraTermica = Nothing

            End With


            ' An empty string tells the caller the ticket printed without error.
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try

    End Function
End Module
