' Builds the program's printable documents and shows them in a Crystal Reports viewer on this
' form. The documents are account statements, pro formas, sale notes, paper and electronic
' invoices, debit/credit notes, purchase, transfer and adjustment notes, and delivery and payment
' notes. Each public method follows the same path: data-access classes from ControlConsumoLib fill
' a DataSet, the report gets that data source, named parameters are set one by one, paper size is
' chosen, and the report is either assigned to crpVisor or sent straight to the printer before the
' form closes. The invoice and note methods also compose a QR text, encode it into a shared qr.jpg
' file whose path goes into the @Image parameter, and export a PDF into the Facturas folder.
' Failures inside a method's Try are shown in a message box and not rethrown, so the caller gets
' no error back from those steps.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports ControlConsumoLib
Imports ConfigRennelor.configuration
Imports System.Speech
Imports System.IO
Imports System.Text
Imports System.Drawing.Imaging
Imports System.Math

Public Class FrmInforme

    ''' <summary>
    ''' Only sets the window icon from the shared PropiedadesGenerales helper; no report is loaded
    ''' here.
    ''' </summary>
    Private Sub FrmInforme_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PropiedadesGenerales.setIcon(Me.Icon)

    End Sub

    ''' <summary>
    ''' Shows an account report for one visit using a report document the caller has already
    ''' created. The visit's lines go into table "Reporte" of a DatasetReporte, and client code,
    ''' table, date and name come from ctlClientes.ObtenerDatosClientesCuenta.
    ''' </summary>
    Sub ReportesCuentaImpresoraNormal(rpReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, _visitaID As Integer)
        Dim rpt As New ctlClientes
        Dim ds As New DatasetReporte

        Dim codClie As String = ""
        Dim nombre As String = ""
        Dim apr As String = ""
        Dim mesa As String = ""
        Dim fecha As DateTime

        ' This fill runs before the Try, so a failure while reading the visit's lines reaches the
        ' caller instead of the message box below.
        rpt.ReporteCuenta(ds, "Reporte", _visitaID)
        Try
            ' The locals start empty and are read back after this call; their values after it are
            ' what the parameters below receive.
            rpt.ObtenerDatosClientesCuenta(codClie, mesa, fecha, nombre, apr, "", _visitaID)
            rpReport.SetDataSource(ds)
            rpReport.SetParameterValue("@codigo", codClie)
            rpReport.SetParameterValue("@mesa", mesa)
            ' @nombre gets first name and surname joined by a space, while @apellido carries the
            ' surname alone; with nombre "N" and apr "A" those are "N A" and "A".
            rpReport.SetParameterValue("@nombre", nombre + " " + apr)
            rpReport.SetParameterValue("@apellido", apr)
            rpReport.SetParameterValue("@fecha", fecha)
            ' This is the only method here that sets A4; every other method that sets a paper size
            ' uses Letter.
            rpReport.PrintOptions.PaperSize = PaperSize.PaperA4
            ' Assigning ReportSource is what makes the viewer render the report, so all parameters
            ' are set before this line.
            crpVisor.ReportSource = rpReport

        Catch ex As Exception
            ' Shows the exception text in a message box and returns normally; the viewer keeps
            ' whatever it showed before.
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try

    End Sub

    ''' <summary>
    ''' Builds a pro forma from a product table the caller supplies, without reading the database;
    ''' importe and nombre become header parameters.
    ''' </summary>
    Public Sub ReporteProforma(rpReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, _
dtProductos As DataTable, importe As Double, nombre As String)
        Dim rpt As New ctlClientes
        Dim ds As New DatasetReporte

        Try

            ' Builds a separate five-column table; rows are copied into it below and it, not
            ' dtProductos, becomes the data source.
            Dim dtReport As New DataTable
            dtReport.Columns.Add("nombre", GetType(String))
            dtReport.Columns.Add("descripcion", GetType(String))
            dtReport.Columns.Add("Cantidad", GetType(Double))
            dtReport.Columns.Add("PrecioUnitario", GetType(Double))
            dtReport.Columns.Add("monto", GetType(Double))

            For Each row As DataRow In dtProductos.Rows
                ' Each input row must have Producto, Cantidad, Precio and Total columns, and a
                ' missing one throws into the message box below. Values are copied by position
                ' into nombre, descripcion, Cantidad, PrecioUnitario and monto, and descripcion is
                ' always left empty.
                dtReport.Rows.Add(row("Producto"), "", row("Cantidad"), row("Precio"), row("Total"))
            Next

            rpReport.SetDataSource(dtReport)

            rpReport.SetParameterValue("@Cliente", nombre)
            rpReport.SetParameterValue("@fecha", Now)
            ' The document number is fixed at 1 and the date is the moment of printing, not a
            ' stored date.
            rpReport.SetParameterValue("@nro", 1)
            rpReport.SetParameterValue("@importe", importe)
            crpVisor.ReportSource = rpReport

        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try

    End Sub

    ''' <summary>
    ''' Shows a sale note for a visit: lines go into table "Venta" and the client's name comes from
    ''' ObtenerDatosClientesCuenta. importe is printed as passed, not recomputed from the lines.
    ''' </summary>
    Public Sub ReporteVenta(rpReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, _visitaID As Integer, importe As Double)
        Dim rpt As New ctlClientes
        Dim ds As New DatasetReporte

        Dim codClie As String = ""
        Dim nombre As String = ""
        Dim apr As String = ""
        Dim mesa As String = ""
        Dim fecha As DateTime

        ' As in the account report, this fill sits outside the Try, so its errors reach the
        ' caller.
        rpt.ReporteVenta(ds, "Venta", _visitaID)
        Try
            rpt.ObtenerDatosClientesCuenta(codClie, mesa, fecha, nombre, apr, "", _visitaID)
            rpReport.SetDataSource(ds)
            rpReport.SetParameterValue("@Cliente", nombre + " " + apr)
            rpReport.SetParameterValue("@fecha", fecha)
            ' The visit ID itself is printed as the note number.
            rpReport.SetParameterValue("@nro", _visitaID)
            rpReport.SetParameterValue("@importe", importe)

            crpVisor.ReportSource = rpReport

        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try

    End Sub

    ''' <summary>
    ''' Shows a paper invoice for a visit whose number, authorization, control code, limit date and
    ''' amount the caller has already worked out. rpReport must already be loaded with a template
    ''' that declares the parameters set below. Lines come from ctlDetalleCuenta into table
    ''' "Facturas", the QR text is the pipe-separated field list built below, and after display a
    ''' PDF copy is written to the Facturas folder.
    ''' </summary>
    Public Sub ReportesCuentaFactura(rpReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, _
nroFactura As Integer, miNIT As String, _
nombre As String, _
nit As String, _
autorizacion As String, _NroOrden As Integer, _
visitaID As Integer, MonedaString As String, monto As Double, codigo As String, _fechaLimiteEmisionSTR As String, fecha As Date, observacion As String, _
sinCreditoFiscal As Boolean, descuento As Double, nombreCliente As String)

        Dim ds As New DataSet

        Dim rpt As New ctlDetalleCuenta

        ' Fills table "Facturas" with the visit's lines; the last argument is passed as 0.
        rpt.ReturnCuentaTotalFromVisitaFacturacionGrande(ds, "Facturas", visitaID, 0)

        ' Walks every line. With three lines, rows 0 and 1 only get double quotes turned into
        ' single quotes, while row 2 also gets vbLf, vbCr and observacion appended, so the
        ' free-text note prints under the last product.
        For i As Integer = 0 To ds.Tables("Facturas").Rows.Count - 1
            If i = ds.Tables("Facturas").Rows.Count - 1 Then
                ds.Tables("Facturas").Rows(i).Item("Producto") = ds.Tables("Facturas").Rows(i).Item("Producto").ToString.Replace("""", "'") + vbLf & vbCr + observacion

            Else

                If gStyleBoliches1 = 54 Then
                    ds.Tables("Facturas").Rows(i).Item("Producto") = ds.Tables("Facturas").Rows(i).Item("Producto").ToString.Replace("""", "'")
                Else
                    ds.Tables("Facturas").Rows(i).Item("Producto") = ds.Tables("Facturas").Rows(i).Item("Producto").ToString.Replace("""", "'")
                End If

            End If
        Next

        Try
            rpReport.SetDataSource(ds)
            ' The invoice date is split into three parameters, starting with the day of the month
            ' as a number.
            rpReport.SetParameterValue("@dia", DateAndTime.Day(fecha))
            ' The month name comes from the current culture's calendar names, title-cased, so the
            ' printed month follows the machine's regional settings.
            rpReport.SetParameterValue("@mes", System.Globalization.CultureInfo.CurrentCulture.TextInfo.ToTitleCase(System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.GetMonthName(Month(fecha))))
            ' Keeps characters 2 and 3 of the year string, that is, the last two digits of a
            ' four-digit year.
            rpReport.SetParameterValue("@anho", Year(fecha).ToString.Substring(2, 2))
            rpReport.SetParameterValue("@nombre", nombre)
            rpReport.SetParameterValue("@nit", nit)
            rpReport.SetParameterValue("@autorizacion", autorizacion)
            rpReport.SetParameterValue("@NroFac", nroFactura)

            ' Only styles -303 and 233 print a patient line. Any error here, such as a template
            ' without @paciente, is ignored, so the invoice still renders.
            Try
                If gStyleBoliches1 = -303 Or gStyleBoliches1 = 233 Then
                    If nombreCliente.Length > 0 Then
                        rpReport.SetParameterValue("@paciente", "Paciente: " & nombreCliente)
                    Else
                        rpReport.SetParameterValue("@paciente", "")
                    End If
                End If
            Catch ex As Exception

            End Try

            ' clsNumLetras2 spells the amount in words, and " BOLIVIANOS." is appended for the
            ' @Son line.
            Dim numero As New clsNumLetras2
            Dim nombreMonto As String = numero.Convertir(Convert.ToDouble(monto))
            rpReport.SetParameterValue("@Son", nombreMonto & " BOLIVIANOS.")

            ' Zero-rate invoices get the fixed zero-rate subtitle unless the style is 124, in
            ' which case the parameter is left unset; all other invoices get an empty subtitle.
            If sinCreditoFiscal = True Then
                If gStyleBoliches1 <> 124 Then
                    ' @subtitulo is set only when the template declares it, found by scanning the
                    ' parameter definitions with an upper-case name match, because setting a
                    ' parameter the report lacks raises an error.
                    Dim parameterFields As ParameterFieldDefinitions = rpReport.DataDefinition.ParameterFields
                    For Each definition As ParameterFieldDefinition In parameterFields
                        If definition.Name.ToUpper.Equals("@SUBTITULO") Then
                            rpReport.SetParameterValue("@subtitulo", "TASA CERO - SIN DERECHO A CRÉDITO FISCAL")
                        End If

                    Next
                End If

            Else
                Dim paramsFields As ParameterFieldDefinitions = rpReport.DataDefinition.ParameterFields
                For Each definition As ParameterFieldDefinition In paramsFields
                    If definition.Name.ToUpper.Equals("@SUBTITULO") Then
                        rpReport.SetParameterValue("@subtitulo", "")
                    End If

                Next
            End If

            ' The control code and the emission limit date are printed exactly as the caller
            ' passes them, with no formatting here.
            rpReport.SetParameterValue("@CodigoControl", codigo)
            rpReport.SetParameterValue("@FechaLimite", _fechaLimiteEmisionSTR)

            Dim cnt As New clsTipoCambio
            ' @TC and @TotalDolares both call returnTipoCambio; @TotalDolares is monto divided by
            ' that rate, so 696 with a rate of 6.96 prints 100.
            rpReport.SetParameterValue("@TC", cnt.returnTipoCambio)
            rpReport.SetParameterValue("@TotalBs", monto)
            rpReport.SetParameterValue("@TotalDolares", monto / cnt.returnTipoCambio)

            Dim cnf As New ctlConfiguraciones
            ' The economic activity and law texts come from the configuration through
            ' ctlConfiguraciones.
            rpReport.SetParameterValue("@Actividad", cnf.devolverActividadEconomica)
            rpReport.SetParameterValue("@Ley", cnf.devolverLey)

            '--------TEXTO PARA GENERAR EL QR--------'
            Dim txtQr As String = ""
            ' The QR payload is one pipe-separated line: issuer NIT, invoice number,
            ' authorization, date as dd/MM/yyyy, total, the total again, control code, buyer NIT,
            ' three literal zeros, then discount. Amounts are rounded to two decimals and
            ' formatted with the invariant culture, so 12.5 becomes "12.50" with a dot whatever
            ' the machine's settings.
            If sinCreditoFiscal = True Then
                ' On zero-rate invoices the sixth field is the literal 0 instead of the total; a
                ' total of 150 and discount 0 give "...|150.00|0|code|nit|0|0|0|0.00".
                txtQr &= miNIT & "|" & nroFactura & "|" & autorizacion & "|" & fecha.ToString("dd/MM/yyyy") & "|" & Math.Round(monto, 2).ToString("##0.#0", System.Globalization.CultureInfo.InvariantCulture) & "|0|" & codigo & "|" & nit & "|0|0|0|" & Math.Round(descuento, 2).ToString("##0.#0", System.Globalization.CultureInfo.InvariantCulture)
            Else
                txtQr &= miNIT & "|" & nroFactura & "|" & autorizacion & "|" & fecha.ToString("dd/MM/yyyy") & "|" & Math.Round(monto, 2).ToString("##0.#0", System.Globalization.CultureInfo.InvariantCulture) & "|" & Math.Round(monto, 2).ToString("##0.#0", System.Globalization.CultureInfo.InvariantCulture) & "|" & codigo & "|" & nit & "|0|0|0|" & Math.Round(descuento, 2).ToString("##0.#0", System.Globalization.CultureInfo.InvariantCulture)
            End If


            ' These encoder settings are repeated in the two electronic-document methods below, so
            ' a change to the QR's appearance has to be made in all three.
            Dim encoder = New ThoughtWorks.QRCode.Codec.QRCodeEncoder
            encoder.QRCodeEncodeMode = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ENCODE_MODE.BYTE
            ' Each QR module is drawn 7 pixels wide.
            encoder.QRCodeScale = Integer.Parse(7)

            ' The Select tests a fixed string, so it always takes the "Alto (25%)" branch and the
            ' encoder uses error-correction level Q.
            Select Case "Alto (25%)"
                Case "Bajo (7%)"
                    encoder.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.L
                Case "Medio (15%)"
                    encoder.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.M
                Case "Alto (25%)"
                    encoder.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.Q
                Case "Muy alto (30%)"
                    encoder.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.H
            End Select
            ' Version 0 leaves the symbol size to the encoder, which picks one large enough for
            ' the text.
            encoder.QRCodeVersion = 0 '"Ninguno"
            encoder.QRCodeBackgroundColor = Color.FromArgb(Color.White.ToArgb())
            encoder.QRCodeForegroundColor = System.Drawing.Color.FromArgb(Color.Black.ToArgb())
            Dim img As Image
            Try
                Dim success As Boolean = True

                ' Encodes the text as UTF-8 bytes and saves the image as qr.jpg in the current
                ' working directory, overwriting the file left by any earlier document. The image
                ' object is disposed at once because the report is given the file path, not the
                ' object.
                img = encoder.Encode(txtQr, System.Text.Encoding.UTF8)
                img.Save("qr.jpg", ImageFormat.Jpeg)
                img.Dispose()
                img = Nothing
                ' The path given to @Image is built from the startup folder while the save above
                ' used a relative name, so both must resolve to the same folder for the printed QR
                ' to belong to this invoice.
                rpReport.SetParameterValue("@Image", Application.StartupPath & "\qr.jpg")
            Catch ex As Exception
                ' A QR failure is shown, but the method continues and @Image is left unset.
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try

            ' Any paper-size error is ignored and the report keeps the size it already had.
            Try
                rpReport.PrintOptions.PaperSize = PaperSize.PaperLetter
            Catch ex As Exception

            End Try

            ' The viewer is given the report before the export, so it is already showing when a
            ' failed export raises the outer message box.
            crpVisor.ReportSource = rpReport
            Dim destiny As String
            destiny = My.Application.Info.DirectoryPath & "\Facturas\"
            ' The PDF copy is named invoice number, dash, control code, inside a Facturas
            ' subfolder of the application directory; if that folder does not exist the export
            ' throws into the outer message box.
            rpReport.ExportToDisk(ExportFormatType.PortableDocFormat, destiny & nroFactura & "-" & codigo & ".pdf")

            ' With style 134, one uncollated copy is sent to the report's printer with page range
            ' 0 to 0, which Crystal treats as all pages, and the form closes itself.
            If gStyleBoliches1 = 134 Then
                rpReport.PrintToPrinter(1, False, 0, 0)
                Me.Close()
            Else
            End If

        Catch ex As Exception

            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)


        End Try
    End Sub

    ''' <summary>
    ''' Shows a debit/credit note against an earlier electronic invoice. Table "Facturas" holds the
    ''' invoice's lines for the visit and table "Notas" the lines for debitoID. The template file is
    ''' loaded here, so rpReport only needs to be a fresh document, and after display a PDF is
    ''' exported under the note number and generadoCUF.
    ''' </summary>
    Sub imprimirNotaDebitoCredito(rpReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, _
VisitaID As Integer, _
AgruparPagoID As Integer, debitoID As Integer, NroNotaDebito As Integer, Mynit As String, _
txtFecha As Date, txtnombre As String, txtNit As String, _
txtMontoOrigi As Double, txtTotal2 As Double, nroFacturaOrig As Integer, _
generadoCUF As String, codigoCUFD As String, _
 fechaActual As DateTime, descuento As Double, leyGen As String, documentoSectorFactura As Integer)

        Dim nit As String = Mynit
        Dim ds As New DataSet

        Dim rpt2 As New ctlDetalleCuenta
        rpt2.ReturnCuentaTotalFromVisitaFacturacionGrandeElectronica(ds, "Facturas", VisitaID, documentoSectorFactura, AgruparPagoID)
        rpt2.ToReturnCuentaTotalFromVisitaNotaCreditoXML(ds, "Notas", VisitaID, debitoID)


        ' Loads the template by relative path, so CryNotaDebitoCredito.rpt must sit in the current
        ' working directory. This happens before the Try, so a missing file reaches the caller.
        rpReport.Load("CryNotaDebitoCredito.rpt")
        Try
            rpReport.SetDataSource(ds)
            rpReport.SetParameterValue("@fecha", fechaActual)

            Dim cliente As New ctlVisitas
            cliente.SetID(VisitaID)

            ' The client code is read from the visit; when it is empty the buyer's NIT is printed
            ' in its place.
            Dim codCliente As String = cliente.getCodigoCliente
            If codCliente.ToString.Length > 0 Then
                rpReport.SetParameterValue("@codCliente", codCliente)
            Else
                rpReport.SetParameterValue("@codCliente", txtNit)
            End If

            rpReport.SetParameterValue("@nombre", txtnombre)
            rpReport.SetParameterValue("@nit", txtNit)
            ' @autorizacion and the @CUForig set below both receive codigoCUFD; generadoCUF is
            ' used only in the PDF file name.
            rpReport.SetParameterValue("@autorizacion", codigoCUFD)
            rpReport.SetParameterValue("@NroFac", NroNotaDebito)
            rpReport.SetParameterValue("@NroFacturaOrig", nroFacturaOrig)

            Dim numero As New clsNumLetras2
            ' The amount in words is the returned total txtTotal2, not the original invoice
            ' amount.
            Dim nombreMonto As String = numero.Convertir(Convert.ToDouble(txtTotal2))
            rpReport.SetParameterValue("@Son", nombreMonto & " BOLIVIANOS.")

            'DETALLES
            Dim subtotal As Double = 0
            For y As Integer = 0 To ds.Tables("Facturas").Rows.Count - 1
                subtotal += ds.Tables("Facturas").Rows(y).Item("subTotal")
            Next
            ' The original total adds the discount back to txtMontoOrigi, so 90 after a discount
            ' of 10 prints as 100.
            rpReport.SetParameterValue("@MontoTotalOriginal", txtMontoOrigi + descuento)
            rpReport.SetParameterValue("@MontoTotalDevuelto", txtTotal2)
            ' The credit amount is 13% of the returned total: 200 returned prints 26.
            rpReport.SetParameterValue("@importeCreditoFiscal", txtTotal2 * 0.13)
            rpReport.SetParameterValue("@FechaFactura", fechaActual)
            rpReport.SetParameterValue("@CUForig", codigoCUFD)


            rpReport.SetParameterValue("@Ley", leyGen) '@Ley

            Dim txtQr As String = ""

            Dim ambiente As Integer = 0
            ' Reads CodigoAmbiente of the current configuration; Rows(0) requires that row to
            ' exist, otherwise the exception goes to the outer message box.
            ambiente = CType(BD.ConsultaVer("CodigoAmbiente", "FactElectConfiguracion", "ConfiguracionID=" & VariableGeneral.gConfiguracionID).Rows(0).Item(0), Integer)
            ' A value of 1 selects the tax service's production query host, and any other value
            ' selects the pilot host; the t=2 argument is fixed.
            If ambiente = 1 Then
                txtQr &= "https://siat.impuestos.gob.bo/consulta/QR?nit=" & nit & "&cuf=" & codigoCUFD & "&numero=" & NroNotaDebito & "&t=2"
            Else
                txtQr &= "https://pilotosiat.impuestos.gob.bo/consulta/QR?nit=" & nit & "&cuf=" & codigoCUFD & "&numero=" & nroFacturaOrig & "&t=2"
            End If

            Dim encoder = New ThoughtWorks.QRCode.Codec.QRCodeEncoder
            encoder.QRCodeEncodeMode = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ENCODE_MODE.BYTE
            encoder.QRCodeScale = Integer.Parse(7)

            Select Case "Alto (25%)"
                Case "Bajo (7%)"
                    encoder.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.L
                Case "Medio (15%)"
                    encoder.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.M
                Case "Alto (25%)"
                    encoder.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.Q
                Case "Muy alto (30%)"
                    encoder.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.H
            End Select
            encoder.QRCodeVersion = 0 '"Ninguno"
            encoder.QRCodeBackgroundColor = Color.FromArgb(Color.White.ToArgb())
            encoder.QRCodeForegroundColor = System.Drawing.Color.FromArgb(Color.Black.ToArgb())
            Dim img As Image
            Try
                Dim success As Boolean = True

                img = encoder.Encode(txtQr, System.Text.Encoding.UTF8)
                img.Save("qr.jpg", ImageFormat.Jpeg)
                img.Dispose()
                img = Nothing
                rpReport.SetParameterValue("@Image", Application.StartupPath & "\qr.jpg")
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
            ' Unlike the paper invoice, a paper-size error here is not ignored and ends in the
            ' outer message box.
            rpReport.PrintOptions.PaperSize = PaperSize.PaperLetter
            crpVisor.ReportSource = rpReport
            ' The legend is set to the "Representación Gráfica" wording before the export, so the
            ' PDF carries that text.
            rpReport.SetParameterValue("@Leyenda", """Este documento es Representación Gráfica de un Documento Fiscal Digital emitido en una modalidad de facturación en línea""")

            crpVisor.ReportSource = rpReport

            Dim destiny As String = ""
            destiny = My.Application.Info.DirectoryPath & "\Facturas\"

            ' The PDF goes to the Facturas subfolder, named note number, dash, generadoCUF; that
            ' folder must exist.
            rpReport.ExportToDisk(ExportFormatType.PortableDocFormat, destiny & NroNotaDebito & "-" & generadoCUF & ".pdf")

            ' After the PDF is written, the legend switches to the "impresión" wording and the
            ' viewer is re-pointed at the report, so the copy shown or printed from screen differs
            ' from the saved PDF only in this line.
            rpReport.SetParameterValue("@Leyenda", """Este documento es una impresión de un Documento Fiscal Digital emitido en una modalidad de facturación en línea""")
            crpVisor.ReportSource = rpReport
        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try
    End Sub

    ''' <summary>
    ''' Shows an electronic invoice. Lines for the visit, document sector and grouping come into
    ''' table "Facturas" and their numbers are converted according to the sector. A template is
    ''' chosen by print format and row count, line texts are extended, parameters and the
    ''' tax-service QR are set, and a PDF is exported. Unlike the paper invoice, the template is
    ''' loaded here, so rpReport can be a fresh document.
    ''' </summary>
    Sub ReportesCuentaFacturaElectronica(rpReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, _
nroFactura As Integer, miNIT As String, _
nombre As String, _
nit As String, _
autorizacion As String, _
visitaID As Integer, MonedaString As String, monto As Double, codigo As String, fecha As Date, observacion As String, _
sinCreditoFiscal As Boolean, descuento As Double, nombreCliente As String, leyGen As String, esContingencia As Boolean, documentoSector As Integer, agrupadorID As Integer, formatoImpresion As Integer)

        Dim ds As New DataSet

        Dim rpt As New ctlDetalleCuenta

        rpt.ReturnCuentaTotalFromVisitaFacturacionGrandeElectronica(ds, "Facturas", visitaID, documentoSector, agrupadorID)
        ' Sectors 35 and 14 pass 5 as toDecimalSIN's second argument; every other sector passes 2.
        Dim conversor As Integer = 2

        Select Case documentoSector
            Case 35
                conversor = 5
            Case 14
                conversor = 5
            Case Else
                conversor = 2
        End Select

        ' Price, quantity, subtotal and discount of every row go through toDecimalSIN before
        ' anything reads them, so the subtotal summed later uses the converted values.
        For Each row In ds.Tables("Facturas").Rows
            row("PrecioUnit") = VariableGeneral.toDecimalSIN(row("PrecioUnit"), conversor)
            row("Cantidad") = VariableGeneral.toDecimalSIN(row("Cantidad"), conversor)
            row("subTotal") = VariableGeneral.toDecimalSIN(row("subTotal"), conversor)
            row("Descuento") = VariableGeneral.toDecimalSIN(row("Descuento"), conversor)
        Next

        ' Format 1 loads the short template if the file exists; if not, only a message appears and
        ' rpReport keeps what it had, so later parameter calls may fail into the outer message
        ' box.
        If formatoImpresion = 1 Then
            If IO.File.Exists("CryFacturaElectCorta.rpt") Then
                rpReport.Load("CryFacturaElectCorta.rpt")
            Else
                MsgBox("No hay el archivo CryFacturaElectCorta.rpt en el folder del sistema")
            End If
        Else
            ' For styles -11 and -303 the template depends on line count, without checking that
            ' the files exist: 7 or more rows use the complete layout, 6 or fewer the regular one.
            If gStyleBoliches1 = -11 Or gStyleBoliches1 = -303 Then
                If ds.Tables("Facturas").Rows.Count >= 7 Then
                    rpReport.Load("CryFacturaElectCompleta.rpt")
                Else
                    rpReport.Load("CryFacturaElect.rpt")
                End If
            Else
                ' Every other style prefers the complete layout and falls back to the regular one;
                ' if neither file is present the message names only the complete file.
                If IO.File.Exists("CryFacturaElectCompleta.rpt") Then
                    rpReport.Load("CryFacturaElectCompleta.rpt")
                Else
                    If IO.File.Exists("CryFacturaElect.rpt") Then
                        rpReport.Load("CryFacturaElect.rpt")
                    Else
                        MsgBox("No hay el archivo CryFacturaElectCompleta.rpt en el folder del sistema")
                    End If
                End If
            End If
        End If
        For i As Integer = 0 To ds.Tables("Facturas").Rows.Count - 1
            ' Styles 358 and 259 append the unit price to each line. The code gets the two-decimal
            ' price with commas and dots removed, and the product text gets the price after a
            ' space, so if toDecimalSIN gives 12.50, code "A1" becomes "A11250" and the product
            ' ends in " 12.50".
            If gStyleBoliches1 = 358 Or gStyleBoliches1 = 259 Then
                ds.Tables("Facturas").Rows(i).Item("Codigo") = ds.Tables("Facturas").Rows(i).Item("Codigo").ToString & VariableGeneral.toDecimalSIN(ds.Tables("Facturas").Rows(i).Item("PrecioUnit"), 2).ToString.Replace(",", "").Replace(".", "")
                ds.Tables("Facturas").Rows(i).Item("Producto") &= " " & VariableGeneral.toDecimalSIN(ds.Tables("Facturas").Rows(i).Item("PrecioUnit"), 2)
            End If
            ' A non-empty Observacion goes on a new line under the product. It is labelled as a
            ' serial number when ManejaSerie is true, otherwise as an IMEI when ManejaImei is
            ' true, otherwise left unlabelled; NZ treats nulls as empty or False.
            If VariableGeneral.NZ(ds.Tables("Facturas").Rows(i).Item("Observacion"), "").ToString.Length > 0 Then
                If VariableGeneral.NZ(ds.Tables("Facturas").Rows(i).Item("ManejaSerie"), False) Then
                    ds.Tables("Facturas").Rows(i).Item("Producto") &= vbLf & vbCr & "  Número de Serie: " & ds.Tables("Facturas").Rows(i).Item("Observacion")

                Else
                    If VariableGeneral.NZ(ds.Tables("Facturas").Rows(i).Item("ManejaImei"), False) Then
                        ds.Tables("Facturas").Rows(i).Item("Producto") &= vbLf & vbCr & "  Número de Imei: " & ds.Tables("Facturas").Rows(i).Item("Observacion")
                    Else
                        ds.Tables("Facturas").Rows(i).Item("Producto") &= vbLf & vbCr & "  " & ds.Tables("Facturas").Rows(i).Item("Observacion")
                    End If

                End If

            End If

            ' Style -16 skips, for every row, the quote replacement and the invoice note on the
            ' last line; that style prints the note through @Obs instead.
            If gStyleBoliches1 = -16 Then
                Continue For
            End If
            ' As on the paper invoice, rows have double quotes turned into single quotes, and the
            ' last row also gets the invoice note appended.
            If i = ds.Tables("Facturas").Rows.Count - 1 Then
                ds.Tables("Facturas").Rows(i).Item("Producto") = ds.Tables("Facturas").Rows(i).Item("Producto").ToString.Replace("""", "'") + vbLf & vbCr + observacion

            Else

                If gStyleBoliches1 = 54 Then
                    ds.Tables("Facturas").Rows(i).Item("Producto") = ds.Tables("Facturas").Rows(i).Item("Producto").ToString.Replace("""", "'")
                Else
                    ds.Tables("Facturas").Rows(i).Item("Producto") = ds.Tables("Facturas").Rows(i).Item("Producto").ToString.Replace("""", "'")
                End If

            End If
        Next

        Try
            ' The data source is attached only after all row edits above, so the report prints the
            ' edited texts and converted numbers.
            rpReport.SetDataSource(ds)
            rpReport.SetParameterValue("@fecha", fecha)

            Dim cliente As New ctlVisitas
            cliente.SetID(visitaID)

            ' As on the debit/credit note, an empty client code on the visit is replaced by the
            ' buyer's NIT.
            Dim codCliente As String = cliente.getCodigoCliente
            If codCliente.ToString.Length > 0 Then
                rpReport.SetParameterValue("@codCliente", codCliente)
            Else
                rpReport.SetParameterValue("@codCliente", nit)
            End If

            rpReport.SetParameterValue("@nombre", nombre)
            rpReport.SetParameterValue("@nit", nit)
            ' On this invoice @autorizacion receives codigo, the same value used as cuf in the QR
            ' and in the PDF name.
            rpReport.SetParameterValue("@autorizacion", codigo)
            rpReport.SetParameterValue("@NroFac", nroFactura)

            ' Unlike the paper invoice, this @paciente block has no inner Try, so a template
            ' without @paciente fails into the outer message box before the viewer receives the
            ' report.
            If gStyleBoliches1 = -303 Or gStyleBoliches1 = 233 Then
                If nombreCliente.Length > 0 Then
                    rpReport.SetParameterValue("@paciente", "Paciente: " & nombreCliente)
                Else
                    rpReport.SetParameterValue("@paciente", "")
                End If
            End If

            ' Style -16 prints the invoice note as "Notas: " plus the text, or an empty string;
            ' errors such as a missing @Obs parameter are ignored.
            If gStyleBoliches1 = -16 Then
                Try
                    If observacion.Length > 0 Then
                        rpReport.SetParameterValue("@Obs", "Notas: " & observacion)
                    Else
                        rpReport.SetParameterValue("@Obs", "")
                    End If
                Catch ex As Exception

                End Try
            End If

            Dim numero As New clsNumLetras2
            Dim nombreMonto As String = numero.Convertir(Convert.ToDouble(monto))
            rpReport.SetParameterValue("@Son", nombreMonto & " BOLIVIANOS.")

            ' The exchange rate is optional here: any error, including a template without @tc, is
            ' ignored.
            Try
                Dim cnt As New clsTipoCambio
                rpReport.SetParameterValue("@tc", cnt.returnTipoCambio)

            Catch ex As Exception

            End Try

            ''''totales
            Dim subtotal As Double = 0
            ' Sums the converted subTotal of every row; lines of 10, 20.5 and 5 give @subtotal
            ' 35.5, while @Total is monto exactly as passed.
            For y As Integer = 0 To ds.Tables("Facturas").Rows.Count - 1
                subtotal += ds.Tables("Facturas").Rows(y).Item("subTotal")
            Next
            rpReport.SetParameterValue("@subtotal", subtotal)
            rpReport.SetParameterValue("@descuento", descuento)
            rpReport.SetParameterValue("@Total", monto)

            Dim montoGifCard As Double = 0
            ' Sums MontoBs over this visit's payments made through accounts flagged EsGiftCard; NZ
            ' turns the null of an empty sum into 0.
            montoGifCard = VariableGeneral.NZ(BD.ConsultaVer("sum(pagos.MontoBs) as MontoGiftCard", "(Pagos inner join Cuentas on Cuentas.CuentaID = Pagos.CuentaID) inner join DetalleCuenta on DetalleCuenta.id = Pagos.DetalleCuentaID", "Cuentas.EsGiftCard = " & VariableGeneral.armarBolean(1) & " and DetalleCuenta.VisitaID  = " & visitaID).Rows(0).Item(0), 0)

            ' A gift-card total above the invoice total is capped at it: monto 100 with gift cards
            ' of 150 prints @GiftCard 100, and @MontoPagar and @ImporteCreditoFiscal 0.
            If montoGifCard > monto Then
                montoGifCard = monto
                rpReport.SetParameterValue("@GiftCard", montoGifCard)
            Else
                Dim montoGiftSinDescuento As Double = 0
                rpReport.SetParameterValue("@GiftCard", montoGiftSinDescuento)
            End If

            rpReport.SetParameterValue("@MontoPagar", monto - montoGifCard)
            rpReport.SetParameterValue("@ImporteCreditoFiscal", monto - montoGifCard)

            rpReport.SetParameterValue("@Ley", leyGen)

            Dim txtQr As String = ""

            Dim ambiente As Integer = 0
            ' As on the debit/credit note, this requires a configuration row for gConfiguracionID.
            ambiente = CType(BD.ConsultaVer("CodigoAmbiente", "FactElectConfiguracion", "ConfiguracionID=" & VariableGeneral.gConfiguracionID).Rows(0).Item(0), Integer)
            ' The host is chosen by CodigoAmbiente alone; both contingency branches build the same
            ' URL from the issuer NIT, codigo as cuf and the invoice number.
            If ambiente = 1 Then
                If esContingencia Then
                    txtQr = "https://siat.impuestos.gob.bo/consulta/QR?nit=" & miNIT & "&cuf=" & codigo & "&numero=" & nroFactura & "&t=2"
                Else
                    txtQr = "https://siat.impuestos.gob.bo/consulta/QR?nit=" & miNIT & "&cuf=" & codigo & "&numero=" & nroFactura & "&t=2"
                End If
            Else
                If esContingencia Then
                    txtQr = "https://pilotosiat.impuestos.gob.bo/consulta/QR?nit=" & miNIT & "&cuf=" & codigo & "&numero=" & nroFactura & "&t=2"
                Else
                    txtQr = "https://pilotosiat.impuestos.gob.bo/consulta/QR?nit=" & miNIT & "&cuf=" & codigo & "&numero=" & nroFactura & "&t=2"
                End If
            End If

            Dim encoder = New ThoughtWorks.QRCode.Codec.QRCodeEncoder
            encoder.QRCodeEncodeMode = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ENCODE_MODE.BYTE
            encoder.QRCodeScale = Integer.Parse(7)

            Select Case "Alto (25%)"
                Case "Bajo (7%)"
                    encoder.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.L
                Case "Medio (15%)"
                    encoder.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.M
                Case "Alto (25%)"
                    encoder.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.Q
                Case "Muy alto (30%)"
                    encoder.QRCodeErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.H
            End Select
            encoder.QRCodeVersion = 0 '"Ninguno"
            encoder.QRCodeBackgroundColor = Color.FromArgb(Color.White.ToArgb())
            encoder.QRCodeForegroundColor = System.Drawing.Color.FromArgb(Color.Black.ToArgb())
            Dim img As Image
            Try
                Dim success As Boolean = True

                img = encoder.Encode(txtQr, System.Text.Encoding.UTF8)
                img.Save("qr.jpg", ImageFormat.Jpeg)
                img.Dispose()
                img = Nothing
                rpReport.SetParameterValue("@Image", Application.StartupPath & "\qr.jpg")
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
            ' Here too a paper-size error is not caught separately and ends in the outer message
            ' box.
            rpReport.PrintOptions.PaperSize = PaperSize.PaperLetter
            crpVisor.ReportSource = rpReport
            ' Contingency invoices get the offline wording. This legend is replaced by the block
            ' below before the export, so only the second assignment reaches the PDF and the
            ' viewer.
            If esContingencia Then
                rpReport.SetParameterValue("@Leyenda", "Este documento es la Representación Gráfica de un Documento Fiscal Digital emitido fuera de linea, verifique su envío con su proveedor o en la página web www.impuestos.gob.bo")
            Else
                rpReport.SetParameterValue("@Leyenda", """Este documento es Representación Gráfica de un Documento Fiscal Digital emitido en una modalidad de facturación en línea""")
            End If

            If esContingencia Then
                rpReport.SetParameterValue("@Leyenda", "Este documento es la Representación Gráfica de un Documento Fiscal Digital emitido fuera de linea, verifique su envío con su proveedor o en la página web www.impuestos.gob.bo")
            Else
                rpReport.SetParameterValue("@Leyenda", """Este documento es una impresión de un Documento Fiscal Digital emitido en una modalidad de facturación en línea""")
            End If

            crpVisor.ReportSource = rpReport

            ' The PDF always goes into the Facturas subfolder of the application directory,
            ' whichever machine runs the program.
            Dim destiny As String = ""
            If My.Computer.Name = "PC-DESARROLLO-1" Or My.Computer.Name = "PC-DESARROLLO-2" Then
                destiny = My.Application.Info.DirectoryPath & "\Facturas\"
            Else
                destiny = My.Application.Info.DirectoryPath & "\Facturas\"
            End If

            ' The file is named invoice number, dash, codigo, so printing the same invoice again
            ' overwrites its earlier PDF.
            rpReport.ExportToDisk(ExportFormatType.PortableDocFormat, destiny & nroFactura & "-" & codigo & ".pdf")

            crpVisor.ReportSource = rpReport
        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try
    End Sub

    Public Sub ReporteComprasRalsaro(ComproID As Integer, comentarios As String)
        Try
        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try

        MaximizeBox = True

    End Sub


    ''' <summary>
    ''' Shows a purchase voucher for one purchase. Configuration and supplier data fill the header,
    ''' two direct queries give payment status, invoice number, discount, account and responsible
    ''' person, and the purchase lines come from ctlDetalleProductosCompra into table
    ''' "CampraGastosNew".
    ''' </summary>
    Public Sub ReporteCompras(ComproID As Integer, comentarios As String, almacen As String, proveedorID As Integer)
        Try
            Dim rptDetalleProductosCompra As New ctlDetalleProductosCompra
            Dim rptConfiguraciones As New ctlConfiguraciones
            Dim rptCompras As New ctlCompras
            Dim rpt As New CrysComproGastos1
            Dim ds As New dtsComprasGastosNew
            Dim tipoCambio As New clsTipoCambio
            Dim rptProveedores As New ctlProveedores

            Dim dir As String = ""
            Dim tel As String = ""
            Dim celular As String = ""
            Dim empresa As String = ""

            ' dir and tel go to both calls; whatever the supplier call leaves in them is printed,
            ' while empresa keeps the configuration value.
            rptConfiguraciones.devolverRpteNota(dir, tel, empresa)
            rptProveedores.devolverProveedoresReporte(proveedorID, dir, tel)

            Dim codID As Integer
            Dim Cliente As String = ""
            Dim fechaVenta As Date
            Dim obs As String = ""
            Dim importe3 As Double

            Dim factura As String = ""
            Dim estado As String = ""
            Dim estado2 As String = ""
            Dim Mesero As String = ""
            Dim descuento As String = "0"
            Dim MedioCobro As String = ""
            Dim concepto As String = ""

            Dim dtCompra As DataTable
            ' Only the first row of this grouped query is read, so when a purchase has several
            ' payments or invoices the status reflects whichever row the database returns first.
            dtCompra = BD.ConsultaVer("select Gastos_Facturas.NroFactura, gastos.FechaSalida, Gastos.FechaProgramada, Gastos_Facturas.Descuento, Cuentas.Nombre as Cuenta
                        from (Gastos_Facturas left join gastos on Gastos_Facturas.GastoID =Gastos.GastoID )
                        left join Compras on Gastos.compraID =Compras.compraID
                        left join Cuentas on Cuentas.CuentaID = Gastos.CuentaID
                        where Compras.compraID= " & ComproID & " group by Gastos_Facturas.NroFactura, gastos.FechaSalida, Gastos.FechaProgramada, Gastos_Facturas.Descuento, Cuentas.Nombre")

            ' No expense row means no payment or invoice is recorded, and both status texts say
            ' so.
            If dtCompra.Rows.Count = 0 Then
                estado = "No tiene programado el pago"
                estado2 = "No tiene asignada una factura"
            Else

                ' A null FechaSalida means the payment is only scheduled. Its text keeps the first
                ' 10 characters of the scheduled date's string form, which cuts off the time
                ' portion.
                If VariableGeneral.NZ(dtCompra.Rows(0).Item("FechaSalida"), Nothing) = Nothing Then
                    estado = "Pago programado para el " & dtCompra.Rows(0).Item("FechaProgramada").ToString.Substring(0, 10)
                    estado2 = VariableGeneral.NZ(dtCompra.Rows(0).Item("NroFactura"), 0)
                    descuento = VariableGeneral.NZ(dtCompra.Rows(0).Item("Descuento"), 0)
                    concepto = VariableGeneral.NZ(dtCompra.Rows(0).Item("Cuenta"), 0)
                Else
                    estado = "Pagado"
                    estado2 = VariableGeneral.NZ(dtCompra.Rows(0).Item("NroFactura"), 0)
                    descuento = VariableGeneral.NZ(dtCompra.Rows(0).Item("Descuento"), 0)
                    concepto = VariableGeneral.NZ(dtCompra.Rows(0).Item("Cuenta"), 0)
                End If

            End If

            ' The responsible person's name comes from the purchase's MeseroID; Rows(0) requires
            ' the purchase to exist, otherwise the outer message box appears.
            dtCompra = BD.ConsultaVer("select Meseros.Nombre from Compras left join Meseros on Meseros.MeseroID = Compras.MeseroID where Compras.compraID= " & ComproID)
            Mesero = VariableGeneral.NZ(dtCompra.Rows(0).Item("Nombre"), 0)

            ' Purchase lines are loaded into table "CampraGastosNew" of the typed dataset the
            ' template is bound to.
            rptDetalleProductosCompra.DevolverDataSetComproGastos(ds, "CampraGastosNew", ComproID)
            ' Supplies number, date, supplier name and total (importe3) for the purchase; the
            ' comentarios argument, not obs, is what prints as the observation.
            rptCompras.DevolverDatosComprasPorComprasID(codID, fechaVenta, Cliente, importe3, ComproID, obs)


            rpt.SetDataSource(ds)

            rpt.SetParameterValue("@nro", codID)
            rpt.SetParameterValue("@Cliente", Cliente)
            rpt.SetParameterValue("@fecha", fechaVenta)
            rpt.SetParameterValue("@Direccion", dir)
            rpt.SetParameterValue("@Telefono", tel)
            rpt.SetParameterValue("@NombreEmpresa", empresa)
            rpt.SetParameterValue("@Alamacen", almacen)
            rpt.SetParameterValue("@tc", tipoCambio.returnTipoCambio)

            rpt.SetParameterValue("@importe3", importe3)
            rpt.SetParameterValue("@Observacion", comentarios)
            rpt.SetParameterValue("@Estado", estado)
            rpt.SetParameterValue("@Factura", estado2)


            rpt.SetParameterValue("@Descuento", Str(descuento))
            rpt.SetParameterValue("@MedioPago", concepto)

            ' Style 162 uses different signature captions and prints "Responsable" without a name;
            ' every other style appends the responsible person's name.
            If gStyleBoliches1 = 162 Then
                rpt.SetParameterValue("@FirmaDerecha", "  Recibido")
                rpt.SetParameterValue("@FirmaCentro", "Enc. Compras")

                rpt.SetParameterValue("@Responsable", "          Responsable")
            Else
                rpt.SetParameterValue("@FirmaDerecha", "Interesado(a)")
                rpt.SetParameterValue("@FirmaCentro", "Visto Bueno")
                rpt.SetParameterValue("@Responsable", "Responsable: " & Mesero)
            End If

            rpt.PrintOptions.PaperSize = PaperSize.PaperLetter
            crpVisor.ReportSource = rpt
            rpt.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try

        MaximizeBox = True
    End Sub

    ''' <summary>
    ''' Shows an order note for a visit. Address and phone come from configuration, the responsible
    ''' person's name from meseroID, and lines from DevolverDataSetNotaPedidos into table
    ''' "NotaPedidos"; the other header values are printed exactly as the caller passes them.
    ''' </summary>
    Public Sub ReportePedidoPanaderia(VisitaID As Integer, nitCliente As String, nombreCliente As String, fechaActual As Date, nit As String, meseroID As Integer, NroFactura As Integer, NroProveedor As String, nroNota As String, DireccionCliente As String)
        Try
            Dim rptCfg As New ctlConfiguraciones
            Dim rpt As New ctlCodigosFacturas
            Dim rptFac As New ctlFacturas
            Dim rptmes As New ctlMeseros
            Dim ds As New dtsNotaPedidos
            Dim rptDe As New ctlDetalleCuenta
            Dim rptrp As New CryReporteNotaPedidos

            Dim dir As String = ""
            Dim tel As String = ""
            rptmes.SetMeseroID(meseroID)
            Dim responsable As String = rptmes.devolverNombre()

            ' Passes a literal empty string as the company argument, so only address and phone are
            ' used here.
            rptCfg.devolverRpteNota(dir, tel, "")
            rptDe.DevolverDataSetNotaPedidos(ds, "NotaPedidos", VisitaID)

            rptrp.SetDataSource(ds)
            rptrp.SetParameterValue("@Direccion", dir)
            rptrp.SetParameterValue("@Telefono", tel)
            rptrp.SetParameterValue("@NIT", nit)
            rptrp.SetParameterValue("@FechaActual", fechaActual)
            rptrp.SetParameterValue("@nombreCliente", nombreCliente)
            rptrp.SetParameterValue("@NITCliente", nitCliente)
            rptrp.SetParameterValue("@Mesero", responsable)
            rptrp.SetParameterValue("@nroFactura", NroFactura)
            rptrp.SetParameterValue("@NroProveedor", NroProveedor)
            rptrp.SetParameterValue("@NroNota", nroNota)
            rptrp.SetParameterValue("@DireccionCliente", DireccionCliente)
            rptrp.PrintOptions.PaperSize = PaperSize.PaperLetter
            crpVisor.ReportSource = rptrp
            rptrp.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''' NORROVEX: Reportes
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub ReportePreImpresosNorrovex(where As String, fecha As Date)
        ' Shows a delivery report. where is a filter handed unchanged to
        ' DevolverPreImpresosReporte, which fills table "ReporteEntrega", and fecha goes only to
        ' @fecha.
        Try
            Dim ds As New dtsReporteEntregas
            Dim rpt As New ctlClientes_NT
            Dim rptRepartidores As New ctlRepartidores
            Dim dtRep As DataTable = rptRepartidores.devolverRepartidoresActivosPorNombre

            Dim rptr As New CryReportNorrovex


            rpt.DevolverPreImpresosReporte(ds, "ReporteEntrega", where)
            rptr.SetDataSource(ds)
            rptr.SetParameterValue("@fecha", fecha)
            rptr.PrintOptions.PaperSize = PaperSize.PaperLetter
            crpVisor.ReportSource = rptr
            rptr.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try

        MaximizeBox = True
    End Sub

    Public Sub ReporteCocinaConNombreNorrovex(where As String, fecha As Date)
        Try
            Dim ds As New dtsReporteEntregas
            Dim rpt As New ctlClientes_NT


            Dim rptr As New CryReporteCocinaEspeciales
            ' Unlike the other delivery reports, fecha is also passed to the data call along with
            ' the filter.
            rpt.DevolverCocinaReporteEspeciales(ds, "ReporteCocinaEspeciales", where, fecha)

            rptr.SetDataSource(ds)

            rptr.SetParameterValue("@fecha", fecha)
            rptr.PrintOptions.PaperSize = PaperSize.PaperLetter
            crpVisor.ReportSource = rptr
            rptr.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try

        MaximizeBox = True
    End Sub

    Public Sub ReporteComprobantePago(nombre As String, glosa As String, Monto As Double)
        Try
            Dim rptr As New CryReporteComprobantePago
            Dim nl As New clsNumLetras2

            Dim conv As String = nl.Convertir(Convert.ToDouble(Math.Round(Monto, 2))) + " Bs."


            rptr.SetParameterValue("@nombre", nombre)
            rptr.SetParameterValue("@Glosa", glosa)
            rptr.SetParameterValue("@Monto", Monto)
            rptr.SetParameterValue("@Son", conv)
            rptr.PrintOptions.PaperSize = PaperSize.PaperLetter
            crpVisor.ReportSource = rptr
            rptr.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try

    End Sub
    ''' <summary>
    ''' Same data call and table as the delivery report above, shown with a different template.
    ''' </summary>
    Public Sub ReporteNorrovexConNombre(where As String, fecha As Date)
        Try
            Dim ds As New dtsReporteEntregas
            Dim rpt As New ctlClientes_NT
            Dim rptr As New CryReporteNorrovexCN

            rpt.DevolverPreImpresosReporte(ds, "ReporteEntrega", where)
            rptr.SetDataSource(ds)
            rptr.SetParameterValue("@fecha", fecha)
            rptr.PrintOptions.PaperSize = PaperSize.PaperLetter
            crpVisor.ReportSource = rptr
            rptr.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try

        MaximizeBox = True
    End Sub

    ''' <summary>
    ''' Same shape as the other delivery reports, but the rows come from DevolverReportePonerNombre.
    ''' </summary>
    Public Sub ReporteNorrovexPonerNombre(where As String, fecha As Date)
        Try
            Dim ds As New dtsReporteEntregas
            Dim rpt As New ctlClientes_NT
            Dim rptr As New CryReporteNorrovexPN

            rpt.DevolverReportePonerNombre(ds, "ReporteEntrega", where)
            rptr.SetDataSource(ds)
            rptr.SetParameterValue("@fecha", fecha)
            rptr.PrintOptions.PaperSize = PaperSize.PaperLetter
            crpVisor.ReportSource = rptr
            rptr.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try

        MaximizeBox = True
    End Sub

    ''' <summary>
    ''' Shows one client's form: DevolverFormularioCliente fills table "DatosClientes" for the given
    ''' id.
    ''' </summary>
    Public Sub ReporteClienteNorrovex(id As Integer)
        Try
            Dim rpt As New ctlClientes_NT
            Dim ds As New dtsClientesNorrovex
            Dim rptr As New CryReporteCLienteNorrovex

            rpt.DevolverFormularioCliente(ds, "DatosClientes", id)
            rptr.SetDataSource(ds)
            rptr.PrintOptions.PaperSize = PaperSize.PaperLetter
            crpVisor.ReportSource = rptr
            rptr.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try

        MaximizeBox = True
    End Sub

    ''' <summary>
    ''' Shows a client's controls from table "Controles"; unlike its neighbours it leaves
    ''' MaximizeBox as it was.
    ''' </summary>
    Public Sub ReporteControlesNorrovex(idCliente As Integer)
        Try
            Dim rpt As New ctlClientes_NT
            Dim ds As New dtsClientesNorrovex
            Dim rptr As New CryControles

            rpt.DevolverControlesCliente(ds, "Controles", idCliente)
            rptr.SetDataSource(ds)
            rptr.PrintOptions.PaperSize = PaperSize.PaperLetter
            crpVisor.ReportSource = rptr
            rptr.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a delivery note for a visit: invoice data for the visit, company header from
    ''' configuration, lines into table "NotaPedidos", and the amount in words from importe rounded
    ''' to one decimal, so 12.46 is spelled as 12.5.
    ''' </summary>
    Public Sub RptNotaEntregas(visitaID As Integer, IDCliente As Integer, fecha As Date, NroNota As Integer, importe As Double, tipo As String)
        Try

            Dim ds As New dtsNotaPedidos
            Dim rpt As New ctlDetalleCuenta
            Dim rptrfg As New ctlConfiguraciones
            Dim rptcli As New ctlClientes
            Dim rptr As New CryNotaEntregas
            Dim rptfac As New ctlFacturas

            Dim nit As String = ""
            Dim nombre As String = ""
            Dim nrofact As String = ""
            Dim dir As String = ""
            Dim tel As String = ""
            Dim empresa As String = ""
            Dim apr As String = ""

            ' nit, nombre and nrofact are read back from the invoice found for the visit.
            rptfac.DevolverFacturaXVisita2(nit, nombre, nrofact, visitaID)
            rptrfg.devolverRpteNota(dir, tel, empresa)
            Dim nl As New clsNumLetras2
            Dim conv As String = "Son : " + nl.Convertir(Convert.ToDouble(Math.Round(importe, 1))) + " Bs."
            rpt.DevolverDataSetNotaEntrega(ds, "NotaPedidos", visitaID)

            rptr.SetDataSource(ds)
            ' When the invoice number compares equal to 0, name, surname and NIT are taken from
            ' the client record for IDCliente instead; otherwise apr stays empty and the client
            ' line ends with a space.
            If nrofact = 0 Then
                rptcli.ObtenerDatosNombreClientesID(nombre, apr, nit, IDCliente)
            End If

            rptr.SetParameterValue("@Fecha", fecha)
            rptr.SetParameterValue("@NroNota", NroNota)
            rptr.SetParameterValue("@Importe", conv)
            rptr.SetParameterValue("@Cliente", nombre + " " + apr)
            rptr.SetParameterValue("@nit", nit)
            rptr.SetParameterValue("@nroFact", nrofact)
            rptr.SetParameterValue("@direccion", dir)
            rptr.SetParameterValue("@telefono", tel)
            rptr.SetParameterValue("@total", importe)
            rptr.SetParameterValue("@NombreEmpresa", empresa)
            rptr.SetParameterValue("@Tipo", tipo)

            rptr.PrintOptions.PaperSize = PaperSize.PaperLetter
            crpVisor.ReportSource = rptr
            rptr.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try
    End Sub

    ''' <summary>
    ''' Shows an inventory transfer note. The responsible person's name comes from the transfer's
    ''' encargado ID, lines for the transfer and warehouse fill "DetalleTraspaso", and the title
    ''' depends on the direction flag.
    ''' </summary>
    Public Sub rptNotaSalidaTraspaso(TraspasoID As Integer, Mesero As String, observacion As String, fecha As Date, Tipo As String, encargado As String, almacen As String, aux As Boolean, almacenID As Integer, almacen2 As String)
        Try
            Dim ds As New dtsReporteSalida
            Dim rptcfg As New ctlConfiguraciones
            Dim rpt As New ctlDetallesTraspasos
            Dim rp As New ctlTraspasos
            Dim rptm As New ctlMeseros
            Dim EncargadoID As Integer = rp.DevolverEncargadoID(TraspasoID)
            rptm.SetMeseroID(EncargadoID)
            Dim rptreporte As New CryReporteTraspaso
            Dim direccion As String = ""
            Dim Telefono As String = ""
            Dim Celular As String = ""
            Dim Empresa As String = ""
            ' aux True gives "INGRESO DE" plus almacen in upper case and False gives "EGRESO DE";
            ' almacen "central" with aux False prints "EGRESO DE CENTRAL".
            Dim titulo As String = "INGRESO DE " + almacen.ToUpper
            If aux = False Then
                titulo = "EGRESO DE " + almacen.ToUpper
            End If

            ' Only direccion and Empresa from the configuration reach the report.
            rptcfg.devolverRpteNota(direccion, Celular, Empresa)
            rpt.DevolverDetalleTraspaso(ds, "DetalleTraspaso", TraspasoID, almacenID)
            rptreporte.SetDataSource(ds)

            rptreporte.SetParameterValue("@direccion", direccion)
            rptreporte.SetParameterValue("@NombreEmpresa", Empresa)
            rptreporte.SetParameterValue("@Personal", encargado)
            rptreporte.SetParameterValue("@Comentario", observacion)
            rptreporte.SetParameterValue("@TraspasoID", TraspasoID)
            rptreporte.SetParameterValue("@Fecha", fecha)
            rptreporte.SetParameterValue("@Tipo", Tipo)
            rptreporte.SetParameterValue("@Usuario", Mesero)
            rptreporte.SetParameterValue("@Almacen", almacen2.ToUpper)
            rptreporte.SetParameterValue("@Titulo", titulo)
            rptreporte.SetParameterValue("@meseroID", rptm.devolverNombre)


            rptreporte.PrintOptions.PaperSize = PaperSize.PaperLetter
            crpVisor.ReportSource = rptreporte
            rptreporte.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try
    End Sub

    ''' <summary>
    ''' Variant of the transfer note that loads its template from a file in the working directory,
    ''' asks the user for the destination, and prints every text parameter in upper case.
    ''' </summary>
    Public Sub rptNotaSalidaTraspasoVelsazo(TraspasoID As Integer, Mesero As String, observacion As String, fecha As Date, Tipo As String, encargado As String, almacen As String, aux As Boolean, almacenID As Integer, almacen2 As String)
        Try
            Dim ds As New dtsReporteSalida
            Dim rptcfg As New ctlConfiguraciones
            Dim rpt As New ctlDetallesTraspasos
            Dim rp As New ctlTraspasos
            Dim rptm As New ctlMeseros
            Dim EncargadoID As Integer = rp.DevolverEncargadoID(TraspasoID)
            rptm.SetMeseroID(EncargadoID)
            Dim rptreporte As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            rptreporte.Load("CryTraspasoVelsazo.rpt")

            Dim direccion As String = ""
            Dim Telefono As String = ""
            Dim Celular As String = ""
            Dim Empresa As String = ""
            Dim titulo As String = "SANTA CRUZ - " + almacen

            rptcfg.devolverRpteNota(direccion, Celular, Empresa)
            ' The destination typed into the input box replaces the configured address; cancelling
            ' returns an empty string, so the address prints blank.
            direccion = InputBox("Especifique Destino del envio", "Velsazo")
            rpt.DevolverDetalleTraspaso(ds, "DetalleTraspaso", TraspasoID, almacenID)
            rptreporte.SetDataSource(ds)

            rptreporte.SetParameterValue("@direccion", direccion.ToUpper)
            rptreporte.SetParameterValue("@NombreEmpresa", Empresa.ToUpper)
            rptreporte.SetParameterValue("@Personal", encargado.ToUpper)
            rptreporte.SetParameterValue("@Comentario", observacion.ToUpper)
            rptreporte.SetParameterValue("@TraspasoID", TraspasoID)
            rptreporte.SetParameterValue("@Fecha", fecha)
            rptreporte.SetParameterValue("@Tipo", Tipo)
            rptreporte.SetParameterValue("@Usuario", Mesero.ToUpper)
            rptreporte.SetParameterValue("@Almacen", almacen2.ToUpper)
            rptreporte.SetParameterValue("@Titulo", titulo.ToUpper)
            rptreporte.SetParameterValue("@meseroID", rptm.devolverNombre.ToUpper)


            rptreporte.PrintOptions.PaperSize = PaperSize.PaperLetter
            crpVisor.ReportSource = rptreporte
            rptreporte.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try
    End Sub

    ''' <summary>
    ''' Shows an inventory adjustment note with lines from DevolverDetalleAjuste and the quantity,
    ''' cost and sale totals from devolverTotalesAjuste.
    ''' </summary>
    Public Sub rptNotaAjusteInventario(AjusteID As Integer, Mesero As String, observacion As String, fecha As Date, almacen As String)
        Try
            Dim ds As New dtsReporteAjusteInv
            Dim rptcfg As New ctlConfiguraciones
            Dim rpt As New ctlDetallesAjustes
            Dim rp As New ctlAjustes
            Dim rptm As New ctlMeseros
            ' Mesero is passed straight to SetMeseroID; the user printed is whatever
            ' devolverNombre returns for that value.
            rptm.SetMeseroID(Mesero)
            Dim rptreporte As New CryReporteAjuste
            Dim direccion As String = ""
            Dim Telefono As String = ""
            Dim Celular As String = ""
            Dim Empresa As String = ""

            rptcfg.devolverRpteNota(direccion, Celular, Empresa)
            rpt.DevolverDetalleAjuste(ds, "Ajustes", AjusteID)
            ' The totals start at zero and are read back after devolverTotalesAjuste; ToString
            ' uses the current culture, so the decimal separator follows the machine's settings.
            Dim TotalCant, TotalCosto, TotalVenta As Double
            TotalCant = 0.0
            TotalCosto = 0.0
            TotalVenta = 0.0

            rpt.devolverTotalesAjuste(TotalCant, TotalCosto, TotalVenta, AjusteID)

            rptreporte.SetDataSource(ds)

            rptreporte.SetParameterValue("@Empresa", Empresa)
            rptreporte.SetParameterValue("@Direccion", direccion)
            rptreporte.SetParameterValue("@Fecha", fecha)
            rptreporte.SetParameterValue("@Almacen", almacen.ToUpper)
            rptreporte.SetParameterValue("@NroRegistro", AjusteID.ToString)
            rptreporte.SetParameterValue("@Observacion", observacion.ToUpper)
            rptreporte.SetParameterValue("@Usuario", rptm.devolverNombre)

            rptreporte.SetParameterValue("@TotalCant", TotalCant.ToString)
            rptreporte.SetParameterValue("@TotalCosto", TotalCosto.ToString)
            rptreporte.SetParameterValue("@TotalVenta", TotalVenta.ToString)

            rptreporte.PrintOptions.PaperSize = PaperSize.PaperLetter
            crpVisor.ReportSource = rptreporte
            rptreporte.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try
    End Sub

    Public Sub rptNotaSalidaCompras(CompraID As Integer, Proveedor As String, observacion As String, fecha As Date, NroComprobante As Integer, Usuario As String)
        Try
            Dim cfg As New ctlConfiguraciones
            Dim DTLcompras As New ctlDetalleProductosCompra
            Dim compras As New ctlCompras
            Dim meseros As New ctlMeseros
            Dim rptcompras As New CryReporteCompras
            Dim ds As New dtsComprasGastosNew

            Dim Direccion As String = ""
            Dim Telefono As String = ""
            Dim Celular As String = ""
            Dim Empresa As String = ""
            Dim PersonaID As Integer
            PersonaID = compras.DevolverMesero(CompraID)
            meseros.SetMeseroID(PersonaID)
            cfg.devolverRpteNota(Direccion, Celular, Empresa)
            ' This uses table "CampraGastos" where the purchase voucher uses "CampraGastosNew",
            ' each matching its own template.
            DTLcompras.DevolverDataSetComproGastos(ds, "CampraGastos", CompraID)
            rptcompras.SetDataSource(ds)

            rptcompras.SetParameterValue("@direccion", Direccion)
            rptcompras.SetParameterValue("@NombreEmpresa", Empresa)
            rptcompras.SetParameterValue("@Personal", Proveedor)
            rptcompras.SetParameterValue("@Comentario", observacion)
            rptcompras.SetParameterValue("@TraspasoID", NroComprobante)
            rptcompras.SetParameterValue("@Fecha", fecha)
            rptcompras.SetParameterValue("@Usuario", Usuario)
            rptcompras.SetParameterValue("@meseroID", meseros.devolverNombre)

            rptcompras.PrintOptions.PaperSize = PaperSize.PaperLetter
            crpVisor.ReportSource = rptcompras
            rptcompras.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try
    End Sub

    'Reportes TelmeTor
    Public Sub ReporteEntregasTelmeTor(where As String, fecha As Date)
        ' Shows deliveries by reading client rows directly. where is appended after "where" in the
        ' SQL, so it must be a valid condition over the clientes table, and the results fill table
        ' "Entregas".
        Try
            Dim ds As New dtsReporteTelmeTor1
            Dim rpt As New ctlClientes
            Dim sql As String = "select Nombre, apellidos,tipoubicacion, Celular ,Fijo ,CI ,NombreFactura ,Direccion, Calle ,NroCasa,Anillo,Radial ,Barrio ,Zona ,uv, cuadrante,PersonasConsumidoras , Comentarios " & _
            " from clientes where " & where

            BD.ConsultaVerDataset(ds, sql, "Entregas")

            Dim reportes As New CryReportEntregasTelmeTor

            reportes.SetDataSource(ds)
            reportes.SetParameterValue("@fecha", fecha)
            reportes.PrintOptions.PaperSize = PaperSize.PaperLetter
            crpVisor.ReportSource = reportes
            reportes.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try
        MaximizeBox = True
    End Sub
    'Reporte Ralsaro
    Public Sub rptOrdenPago(id As Integer, fecha As Date, proveedor As String, cuentaID As Integer, monto As Double, Observacion As String, Tipo As String)
        ' Prints a payment order straight to the printer without preview, using parameters only
        ' and no data source.
        Try
            Dim rpt As New CryReporteOrdenPago
            Dim moneda As String = "Bolivianos"
            Dim cuenta As New ctlCuentas
            Dim cnt As New clsTipoCambio
            Dim rptconfiguraciones As New ctlConfiguraciones
            Dim empresa As String = ""

            ' Literal empty strings fill the address and phone arguments, so only the company name
            ' comes back.
            rptconfiguraciones.devolverRpteNota("", "", empresa)

            Dim banco As String = ""
            Dim nodolar As Boolean = False
            cuenta.SetCuentaID(cuentaID)
            ' The account's bank name and currency flag come from ctlCuentas; when nodolar is True
            ' the amount is labelled Dolares, otherwise Bolivianos.
            cuenta.DevolverNombreMoneda(banco, nodolar)
            If nodolar Then
                moneda = "Dolares"
            End If
            '@Fecha, @Banco, @Suma, @Orden, @Concepto
            rpt.SetParameterValue("@Fecha", fecha)
            rpt.SetParameterValue("@Banco", banco)
            ' The amount is written with default string conversion, unrounded, followed by three
            ' spaces and the currency: 150.5 gives "150.5   Bolivianos", with the separator set by
            ' the culture.
            rpt.SetParameterValue("@Suma", monto & "   " & moneda)
            rpt.SetParameterValue("@Orden", proveedor)
            rpt.SetParameterValue("@Concepto", Observacion)
            rpt.SetParameterValue("@Id", id)
            rpt.SetParameterValue("@titulo", empresa)
            rpt.SetParameterValue("@Notas", Tipo)

            ' One collated copy with page range 0 to 0, then the form closes, so the viewer is
            ' never shown.
            rpt.PrintToPrinter(1, True, 0, 0)
            Me.Close()
        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try
    End Sub
    '////////////////////////////////////////////////////////////////////////////////////////
    ' REPORTES IXLEREX. DOCUMENTOS DE VENTAS
    '////////////////////////////////////////////////////////////////////////////////////////
    Public Sub rptNotaEntregaIxlerex(visitaID As Integer, IDCliente As String, fecha As Date, NroNota As Integer, importe As Double, Vendedor As String, FormaPago As String, observaciones As String, desc As Double)
        ' Prints a sales note for a visit straight to the printer: lines into "NotaPedidos", the
        ' visit ID as the order number, exchange rate, and discount rounded to two decimals.
        ' IDCliente is a text printed as the client name.
        Try

            Dim ds As New dtsNotaPedidos
            Dim rpt As New ctlDetalleCuenta
            Dim rprt As New CryNotaPedido
            Dim nl As New clsNumLetras2
            Dim cnt As New clsTipoCambio

            ' The words use importe rounded to one decimal, while @total gets it unrounded.
            Dim conv As String = "Son : " + nl.Convertir(Convert.ToDouble(Math.Round(importe, 1))) + " Bs."
            rpt.DevolverDataSetNotaEntrega(ds, "NotaPedidos", visitaID)
            rprt.SetDataSource(ds)
            rprt.SetParameterValue("@Fecha", fecha)
            rprt.SetParameterValue("@Orden", visitaID)
            rprt.SetParameterValue("@Importe", conv)
            rprt.SetParameterValue("@total", importe)
            rprt.SetParameterValue("@tc", cnt.returnTipoCambio)

            rprt.SetParameterValue("@cliente", IDCliente)
            rprt.SetParameterValue("@vendedor", Vendedor)
            rprt.SetParameterValue("@formaPago", FormaPago)
            rprt.SetParameterValue("@observaciones", observaciones)
            rprt.SetParameterValue("@descuento", Math.Round(desc, 2))
            ' Prints one collated copy and closes the form, so nothing is shown on screen.
            rprt.PrintToPrinter(1, True, 0, 0)
            Me.Close()
        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try
    End Sub

    ''' <summary>
    ''' Prints a payment note for a payment group: lines by AgrupadorID, the current date, and the
    ''' caller's importe as the total.
    ''' </summary>
    Public Sub rptNotaPagoIxlerex(AgrupadorID As Integer, IDCliente As String, importe As Double, FormaPago As String, observaciones As String, Mesero As String)
        Try
            Dim ds As New dtsNotaPedidos
            Dim rpt As New ctlDetalleCuenta
            Dim rprt As New CryNotaPago
            Dim nl As New clsNumLetras2

            ' Sums MontoBS over all payments in the group; isnull gives 0 when there are none, so
            ' the words always have a number to spell.
            Dim totalPago As DataTable = BD.ConsultaVer("select isnull(sum(MontoBS),0) from pagos where AgruparPagoID = " & AgrupadorID)

            ' The words come from that database sum rounded to one decimal, not from importe, so
            ' the two printed amounts can differ.
            Dim conv As String = "Son : " + nl.Convertir(Math.Round(Convert.ToDouble(totalPago.Rows(0).Item(0)), 1)) + " Bs."
            rpt.DevolverDataSetNotaPago(ds, "NotaPedidos", AgrupadorID)
            rprt.SetDataSource(ds)
            rprt.SetParameterValue("@fecha", Now)
            rprt.SetParameterValue("@importe", conv)
            rprt.SetParameterValue("@total", importe)

            rprt.SetParameterValue("@cliente", IDCliente)
            rprt.SetParameterValue("@formaPago", FormaPago)
            rprt.SetParameterValue("@ID", AgrupadorID)

            ' As with the other direct-print notes, one collated copy is sent and the form closes
            ' without showing the viewer.
            rprt.PrintToPrinter(1, True, 0, 0)
            Me.Close()
        Catch ex As Exception
            MsgBox("No es posible mostrar el informe." & vbCrLf & "Error generado: " & ex.Message,)
        End Try
    End Sub
End Class
