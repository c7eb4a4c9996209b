' Lets the user choose lines from an existing invoice and issue a debit/credit note for them
' through the electronic-invoicing web services. ini must run before the form loads, because Load
' reads the invoice and its detail rows through the ID held in ctlFAct1. dgvTotal2 is an empty
' copy of the detail table and is bound to dgvItemsDebito; ticking a row in dgvDetalleOriginal
' copies the row into it. Any edit, addition or removal in dgvItemsDebito recomputes txtTotal2
' through CalcularSubtotal, and flagChanges guards that against re-entry. emitir checks the
' subtotals, stores the note, builds, validates, compresses and sends its XML, then records the
' returned state before printing and emailing.
Imports System.IO
Imports ControlConsumoLib
Public Class frmNotaDebitoCredito
    ''' <summary>
    ''' Holds the invoice ID for the whole form: ini sets it, Load uses it for the header and the
    ''' detail query, and emitir links the note to it.
    ''' </summary>
    Private ReadOnly ctlFAct1 As New ControlConsumoLib.ctlFacturas
    Dim ICE_monto As Double = 0
    Dim montoGiftCard As Double = 0
    ''' <summary>
    ''' Load copies these invoice values, and emitir sends them on. Complemento is appended to the
    ''' NIT on the printout, and a _descuento above zero turns on proportional rescaling in
    ''' CalcularSubtotal.
    ''' </summary>
    Dim _correo As String = ""
    Dim Complemento As String = ""
    Dim _descuento As Double = 0
    Dim _TipoDocumentoID As Integer = 0
    Dim _DocumentoSectorFactura As Integer = 0
    ''' <summary>
    ''' Load looks up a CAFC for this ID only when it is above zero.
    ''' </summary>
    Private ReadOnly _ContingenciaID As Integer = 0
    Dim _cafc As String = ""
    Dim _ley As String = ""
    ''' <summary>
    ''' These three come from ini and are passed unchanged to XML creation and printing.
    ''' </summary>
    Dim _visitaId As Integer
    Dim _AgruparPagoID As Integer
    Dim _usuarioID As Integer
    ''' <summary>
    ''' Kept as a field, not a local, so that butTest can annul and revert the note that emitir last
    ''' generated.
    ''' </summary>
    Dim generadoCUF As String
    ''' <summary>
    ''' Has the same columns, in the same order, as the detail table, but no rows. The copy loop in
    ''' the CellContentClick handler relies on that order to fill rows by position.
    ''' </summary>
    Dim dgvTotal2 As DataTable
    ''' <summary>
    ''' Must be called before the form is shown, because the Load handler reads the invoice through
    ''' ctlFAct1.
    ''' </summary>
    Public Sub ini(facturaID As Integer, visitaId As Integer, AgruparPagoID As Integer, usuario As Integer)
        ctlFAct1.SetFacturaID(facturaID)
        _visitaId = visitaId
        _AgruparPagoID = AgruparPagoID
        _usuarioID = usuario
    End Sub
    Private Sub frmNotaDebitoCredito_Load(sender As Object, e As EventArgs) Handles Me.Load
        PropiedadesGenerales.setIcon(Icon)
        Dim clsFEConfig As New clsFactElecConfig
        ' This visibility is set again at the end of Load, and that later setting is the one that
        ' stays.
        If clsFEConfig.devolverDatosSiTokenActivo1() Then
            If clsFEConfig.CodigoAmbiente = 2 Then
                butTest.Visible = True
            Else
                butTest.Visible = False
            End If
        End If
        If Not System.IO.File.Exists("CryNotaDebitoCredito.rpt") Then
            MsgBox("No existe el archivo CryNotaDebitoCredito.rpt, no podra visualizar la nota")
            Close()
        End If

        ' Fills the header fields and the invoice-level values that emitir later passes to the XML
        ' and to the printout.
        Dim claseFact = ctlFAct1.LlenarClase(False)
        txtNro.Text = claseFact._NroFactura
        txtNit.Text = claseFact._NIT
        txtNombre.Text = claseFact._Nombre
        dtpFechaFactura.Text = claseFact._FechaEmision
        txtCodigoCUFfactura.Text = claseFact._Codigo
        txtMonto.Text = claseFact._Monto
        ICE_monto = claseFact._MontoICE
        txtDescuento.Text = claseFact._Descuento
        txtCorreo.Text = claseFact._Correo
        montoGiftCard = claseFact._MontoGiftCard
        _correo = claseFact._Correo
        Complemento = claseFact._Complemento
        _descuento = claseFact._Descuento
        _DocumentoSectorFactura = claseFact._DocumentoSector
        _TipoDocumentoID = claseFact._TipoDocumentoID
        If ConfigRennelor.configuration.gTipoFacturacion = 2 Then
            If _ContingenciaID > 0 Then
                _cafc = ControlConsumoLib.VariableGeneral.NZ(ControlConsumoLib.BD.ConsultaVer("select CAFC from FactElectFueraLinea where FactElectFueraLineaID= " & _ContingenciaID).Rows(0).Item(0), "")
            End If
        End If
        ' Tag keeps the numeric state. Any code other than 1, 2 or 3 leaves the text as it was.
        txtEstadoSiat.Tag = claseFact._EstadoSiat
        Select Case claseFact._EstadoSiat
            Case 1 : txtEstadoSiat.Text = "Valida"
            Case 2 : txtEstadoSiat.Text = "Anulada"
            Case 3 : txtEstadoSiat.Text = "No existe"
        End Select
        Dim clsLey1 As New ControlConsumoLib.ctlFactElectLeyes
        ' _ley is passed here and is later sent with the XML and the printout.
        clsLey1.DevolverLey(claseFact._leyID, _ley)
        ' Returns one row per non-deleted account line of the invoice's visit, limited to product
        ' types of the current configuration and the invoice's document sector. Descuento is
        ' quantity times unit price, minus Pago, plus Debe; Subtotal is Pago plus Debe. Example: 2
        ' × 50 with Pago 90 and Debe 0 gives Descuento 10 and Subtotal 90.
        Dim dt As DataTable = BD.ConsultaVer("SELECT DetalleCuenta.ID, Productos.ActividadSIN, Productos.Nombre as Producto, DetalleCuenta.Cantidad, Productos.UnidadSIN, DetalleCuenta.PrecioUnit,
                            DetalleCuenta.Cantidad* DetalleCuenta.PrecioUnit-Pago+debe as Descuento, Pago+Debe as Subtotal
                            FROM            ((((Facturas INNER JOIN Visitas ON Facturas.VisitaID = Visitas.ID)
                                            INNER JOIN DetalleCuenta ON Visitas.ID = DetalleCuenta.VisitaID)
                                            INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID)
                                            INNER JOIN TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID)
                            Where FacturaId= " & ctlFAct1.GetFacturaID & " and DetalleCuenta.Borrada=" & ControlConsumoLib.VariableGeneral.armarBolean(0) &
                    " And TiposProductos.ConfiguracionId=" & ControlConsumoLib.VariableGeneral.gConfiguracionID & " And TiposProductos.DocumentoSector=" & _DocumentoSectorFactura)

        ' Copy followed by clearing the rows gives the same schema with no data, so the debit grid
        ' starts empty.
        dgvTotal2 = dt.Copy()
        dgvTotal2.Rows.Clear()

        dgvItemsDebito.DataSource = dgvTotal2
        dgvDetalleOriginal.DataSource = dt
        dgvDetalleOriginal.Columns("ID").Visible = False
        dgvItemsDebito.Columns("ID").Visible = False

        ' The checkbox column is added after binding, so it is the last column. The copy loop
        ' stops at ColumnCount - 2 to leave it out.
        Dim checkBoxColumn As New DataGridViewCheckBoxColumn()
        checkBoxColumn.HeaderText = "✓"
        checkBoxColumn.Width = 50
        checkBoxColumn.Name = "checkBoxColumn"
        dgvDetalleOriginal.Columns.Add(checkBoxColumn)
        For Each columna As DataGridViewColumn In dgvDetalleOriginal.Columns
            columna.ReadOnly = True
        Next
        ' The checkbox is the only editable cell in the original grid, and Cantidad is the only
        ' one in the debit grid (set below).
        dgvDetalleOriginal.Columns("checkBoxColumn").ReadOnly = False
        For Each columna As DataGridViewColumn In dgvItemsDebito.Columns
            columna.ReadOnly = True
        Next
        dgvItemsDebito.Columns("Cantidad").ReadOnly = False
        ' Final say on the test button's visibility; this overrides the environment check made
        ' earlier in Load.
        If PropiedadesGenerales.SoyComputadoraRennelor() Then
            butTest.Visible = True
        Else
            butTest.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Ticking appends a copy of the row to dgvTotal2, which raises RowsAdded and recomputes the
    ''' total. Unticking removes the first debit-grid row with the same ID. EditedFormattedValue is
    ''' read because the click has not yet committed the new value to the cell.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDetalleOriginal.CellContentClick
        Dim esSeleccionado As Boolean
        Try
            If e.ColumnIndex = dgvDetalleOriginal.Columns("checkBoxColumn").Index Then
                esSeleccionado = CBool(dgvDetalleOriginal.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue)
                If esSeleccionado Then
                    Dim NewRow As DataRow
                    NewRow = dgvTotal2.NewRow()
                    ' Fills the new row by position, from column 0 up to the last bound column,
                    ' skipping the trailing checkbox.
                    For i = 0 To dgvDetalleOriginal.ColumnCount - 2
                        NewRow(i) = dgvDetalleOriginal.Rows(e.RowIndex).Cells(i).Value
                    Next
                    dgvTotal2.Rows.Add(NewRow)
                Else
                    ' Column lookup by name ignores case, so "Id" finds the "ID" column.
                    Dim idSeleccionado As String = dgvDetalleOriginal.Rows(e.RowIndex).Cells("Id").Value.ToString()
                    For Each row As DataGridViewRow In dgvItemsDebito.Rows
                        If row.Cells("Id").Value.ToString() = idSeleccionado Then
                            dgvItemsDebito.Rows.Remove(row)
                            Exit For
                        End If
                    Next
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Set while CalcularSubtotal rewrites Subtotal cells, so that the CellValueChanged handler and
    ''' this method do not run again in the middle of the rewrite.
    ''' </summary>
    Dim flagChanges As Boolean = False
    ''' <summary>
    ''' Sums the Subtotal cells into txtTotal2. When that sum exceeds the invoice amount and the
    ''' invoice had a discount, each row is rescaled in proportion to its quantity times price minus
    ''' Descuento, so the rows add up to txtMonto. Example: amount 90, rows worth 60 and 40 (100 in
    ''' all) become 54 and 36, giving 90.
    ''' </summary>
    Private Sub CalcularSubtotal()
        If flagChanges Then Exit Sub
        Dim total As Double
        Try
            total = 0
            For Each fila As DataGridViewRow In dgvItemsDebito.Rows
                ' Skips the placeholder row for new entries, which has no subtotal.
                If Not fila.IsNewRow Then
                    total = total + Convert.ToDouble(fila.Cells("Subtotal").Value)
                End If
            Next
            txtTotal2.Text = total
            If total > Convert.ToDouble(txtMonto.Text) AndAlso _descuento > 0 Then
                'PARA PODER EMITIR LA FACTURA TIENEN QUE IGUALARSE LOS SUBTOTALES (NO DEBE SER MENOR NI MAYOR)
                flagChanges = True
                total = 0
                For Each fila As DataGridViewRow In dgvItemsDebito.Rows
                    total += (fila.Cells("Cantidad").Value * fila.Cells("PrecioUnit").Value) - fila.Cells("Descuento").Value
                Next

                Dim total3 As Double = 0
                For i As Integer = 0 To dgvItemsDebito.RowCount - 1
                    Dim subtotalAEDBD As Double = dgvItemsDebito.Rows(i).Cells("Subtotal").Value
                    ' Each row's share of the combined value, times the invoice amount.
                    dgvItemsDebito.Rows(i).Cells("Subtotal").Value = ((dgvItemsDebito.Rows(i).Cells("Cantidad").Value * dgvItemsDebito.Rows(i).Cells("PrecioUnit").Value) - dgvItemsDebito.Rows(i).Cells("Descuento").Value) / total * Convert.ToDouble(txtMonto.Text)
                    total3 += dgvItemsDebito.Rows(i).Cells("Subtotal").Value
                Next
                txtTotal2.Text = total3
                flagChanges = False
            End If
        Catch ex As Exception
            ' Clears the guard after a failure so that later edits still recompute.
            flagChanges = False
        End Try
    End Sub
    ''' <summary>
    ''' A change to Cantidad recomputes that row's subtotal as quantity times unit price minus the
    ''' row's stored Descuento; for example, 3 × 20 − 5 gives 55. The Descuento is not scaled to the
    ''' new quantity. A change to Subtotal only recomputes the total.
    ''' </summary>
    Private Sub DataGridView2_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItemsDebito.CellValueChanged
        If flagChanges Then Exit Sub
        If e.ColumnIndex = dgvItemsDebito.Columns("Cantidad").Index Then
            dgvItemsDebito.Rows(e.RowIndex).Cells("Subtotal").Value = (dgvItemsDebito.Rows(e.RowIndex).Cells("Cantidad").Value * dgvItemsDebito.Rows(e.RowIndex).Cells("PrecioUnit").Value) - dgvItemsDebito.Rows(e.RowIndex).Cells("Descuento").Value
            CalcularSubtotal()
        ElseIf e.ColumnIndex = dgvItemsDebito.Columns("Subtotal").Index Then
            CalcularSubtotal()
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles butclose.Click
        Close()
    End Sub

    ''' <summary>
    ''' A normal emission: unlike a test run, it also prints and emails.
    ''' </summary>
    Private Sub butEmitir_Click(sender As Object, e As EventArgs) Handles butEmitir.Click
        emitir(False)
    End Sub

    ''' <summary>
    ''' Steps run in this order: check subtotals, get codes, number the note, generate its CUF,
    ''' store it with its details, build and validate the XML, compress and hash it, send it, then
    ''' validate it. The note's new ID is needed by the detail rows and the XML, so the insert must
    ''' come first.
    ''' </summary>
    Sub emitir(esTest As Boolean)

        ' Each debit row is matched by ID to its original line. Its subtotal may not exceed the
        ' original one, and only the first match is checked.
        For i As Integer = 0 To dgvItemsDebito.RowCount - 1
            For fila As Integer = 0 To dgvDetalleOriginal.RowCount - 1
                If dgvItemsDebito.Rows(i).Cells("ID").Value = dgvDetalleOriginal.Rows(fila).Cells("ID").Value Then
                    If dgvItemsDebito.Rows(i).Cells("Subtotal").Value > dgvDetalleOriginal.Rows(fila).Cells("Subtotal").Value Then
                        MsgBox("El subtotal del producto " & dgvItemsDebito.Rows(i).Cells("Producto").Value & " no puede ser mayor que el emitido en la factura")
                        Exit Sub
                    End If
                    Exit For
                End If
            Next
        Next


        Dim clsFEConfig As New clsFactElecConfig
        If clsFEConfig.devolverDatosSiTokenActivo1() Then
            Dim NIT As String = clsFEConfig.NIT
            Dim NotaCD As New clsDebitoCredito
            Dim FechaEmision As DateTime = Now
            ' Removes the milliseconds so that the same whole-second time goes into the CUF, the
            ' XML and the reception call.
            FechaEmision = FechaEmision.AddMilliseconds(FechaEmision.Millisecond * -1)
            NotaCD._FechaEmision = FechaEmision
            Dim clsObtencionC As New clsFactElecObtencionCodigos(clsFEConfig.CodigoAmbiente)
            Dim CUIS As String = ""
            Dim CUFD As String = ""
            Dim cufdId As Integer = 0
            Dim Direccion As String = ""
            ' Both a CUIS and a CUFD for the emission time are required. The CUFD call also
            ' returns Direccion and cufdId, which feed the CUF and the note record.
            clsObtencionC.ObtenerCUIS(CUIS, clsFEConfig.CodigoPuntoVenta)
            If CUIS = "" Then
                MsgBox("no se pudo obtener CUIS")
                Exit Sub
            End If
            If Not clsObtencionC.ObtenerCUFD(CUFD, Direccion, NotaCD._FechaEmision, cufdId, False, False) Then
                MsgBox("No pudo obtener codigo diario CUFD para la fecha: " & VariableGeneral.ArmarFechaSTR(NotaCD._FechaEmision))
                Exit Sub
            End If
            ' The note number is taken before the CUF is generated, because the CUF includes it.
            NotaCD._NroNotaCreditoDebito = clsFEConfig.obtenerSgteNroNotaDebito()
            Dim modalidad As Integer = 24
            Dim tipoEmision As Integer = 3
            Dim CUFCalulo As New ControlConsumoLib.ctlFacturaElectronicaAlgoritmo()
            generadoCUF = CUFCalulo.GenerarCUF(NIT, NotaCD._FechaEmision, clsFEConfig.codigoSucursal, clsFEConfig.CodigoModalidad, 1, tipoEmision, modalidad, NotaCD._NroNotaCreditoDebito.Value, clsFEConfig.CodigoPuntoVenta, Direccion)
            NotaCD._Codigo = generadoCUF
            ' txtTotal2 holds the possibly rescaled total from CalcularSubtotal.
            NotaCD._MontoDevuelto = txtTotal2.Text
            NotaCD._Anulada = False
            NotaCD._FacturaID = ctlFAct1.GetFacturaID
            ' The state stays 0 until validation returns one; setEstado then stores it.
            NotaCD._EstadoSiat = 0
            NotaCD._cufdID = cufdId
            ' Returns the new note's ID; 0 means nothing was saved.
            Dim insertado As Integer = NotaCD.Insertar()
            If insertado = 0 Then
                MsgBox("No guardo") : Exit Sub

            End If

            'Nota ID insertado y con codigo para enviar
            For i As Integer = 0 To dgvItemsDebito.RowCount - 1
                ' One detail record for each debit-grid row, linked to the note through insertado.
                Dim NotaDetalle As New clsDebitoCreditoDetalle
                NotaDetalle._Cantidad = dgvItemsDebito.Rows(i).Cells("Cantidad").Value
                NotaDetalle._SubTotal = dgvItemsDebito.Rows(i).Cells("Subtotal").Value
                NotaDetalle._Descuento = dgvItemsDebito.Rows(i).Cells("Descuento").Value
                NotaDetalle._DetalleCuentaID = dgvItemsDebito.Rows(i).Cells("ID").Value
                NotaDetalle._DebitoCreditoID = insertado
                NotaDetalle.Insertar()
            Next

            ' Receives the XML that is later compressed and hashed for sending.
            Dim msFile = New IO.MemoryStream
            Dim crearXML As New clsCreateXMLFactura
            Dim rutaxml As String = ""
            Dim MsgError As String = ""
            Dim informo = False
            ' Also returns the XML file path in rutaxml, which is validated next. MsgError is
            ' shown even when the call succeeds.
            informo = crearXML.crearXMLnotaDebitoCredito(_DocumentoSectorFactura, clsFEConfig.CodigoModalidad, msFile, rutaxml, generadoCUF, txtCodigoCUFfactura.Text, CUFD, clsFEConfig.codigoSucursal, NIT, dtpFechaFactura.Value, FechaEmision, txtNombre.Text, txtNit.Text, Complemento, Convert.ToDouble(txtMonto.Text), CDbl(txtTotal2.Text), txtNro.Text, NotaCD._NroNotaCreditoDebito.Value, _usuarioID, _visitaId, Nothing, _AgruparPagoID, clsFEConfig.CodigoPuntoVenta, "", _descuento, _TipoDocumentoID, False, _ley, True, insertado, MsgError)
            If MsgError.Length > 0 Then
                MsgBox(MsgError)
            End If
            If informo = False Then Exit Sub
            Dim MsgError1 As String = ""
            If crearXML.validarXML(rutaxml, MsgError1, modalidad, clsFEConfig.CodigoModalidad, False) = False Then
                MsgBox("Problema con el xml " & vbNewLine & MsgError1)
                Exit Sub
            End If


            Dim archivoComprimido As Byte() = Nothing
            ' The compressed bytes are what gets sent. If compression fails, the stream is
            ' released before leaving.
            If CUFCalulo.CompressGZIPmemory(msFile.ToArray(), archivoComprimido) = False Then
                msFile.Dispose()
                msFile.Close()
                msFile = Nothing

                MsgBox("no comprimio") : Exit Sub
            End If

            ' The SHA-256 hash of the compressed bytes is sent with them.
            Dim hashArchivo = CUFCalulo.getAlgoritmoHashSHA256(archivoComprimido)
            Dim SD = New clsFactElecSectorDoctoAjuste(clsFEConfig.CodigoAmbiente)
            Dim documentoSector As Integer = 3
            Dim tipoFactura As Integer = 1
            Dim codigoRecepcion As Integer = 0
            Dim _msgError = ""
            Dim codigoRecepcion_ As String = ""
            ' If the service cannot be reached, the method stops here, and the note stored above
            ' keeps state 0.
            If SD.verificarComunicacion("") = False Then
                MsgBox("no hay comunicacion") : Exit Sub
            End If
            Dim _estado_siat As Integer
            ' After a successful reception the reception code is stored, and validation then
            ' returns the state that is saved with setEstado. Any state other than 1 is reported
            ' to the user on normal runs.
            If SD.RecepcionDocumentoAjuste(tipoFactura, CUFD, CUIS, documentoSector, archivoComprimido, hashArchivo, modalidad, FechaEmision, codigoRecepcion, _msgError, codigoRecepcion_) Then
                NotaCD.setCodigoRecepcion(codigoRecepcion_)
                If SD.ValidacionDocumentoAjuste(tipoFactura, CUFD, CUIS, documentoSector, modalidad, generadoCUF, _estado_siat, _msgError) Then
                    NotaCD._EstadoSiat = _estado_siat
                    NotaCD.setEstado()
                    If esTest = False Then
                        If _estado_siat <> 1 Then MsgBox("Emitida con estado: " & _estado_siat)
                        Dim cFact As New clsFacturaGrande
                        ' The NIT and its complement are joined into one field for the printout.
                        cFact.imprimirNotaDebitoCredito(_visitaId, _AgruparPagoID, insertado, NotaCD._NroNotaCreditoDebito.Value, NIT, dtpFechaFactura.Value, txtNombre.Text, txtNit.Text & " " & Complemento, Convert.ToDouble(txtMonto.Text), Convert.ToDouble(txtTotal2.Text), txtNro.Text, generadoCUF, CUFD, FechaEmision, _descuento, _ley, _DocumentoSectorFactura)

                        If txtCorreo.Text.Length > 0 Then

                            Dim miDirecto As String = ""
                            ' The printed PDF is expected in the Facturas folder, named note
                            ' number, dash, CUF. The wait result is not used; whether the file
                            ' exists decides the next step.
                            miDirecto = My.Application.Info.DirectoryPath & "\Facturas\"
                            Dim nroNota As Integer = NotaCD._NroNotaCreditoDebito.Value
                            Dim nombrepdf = miDirecto & nroNota & "-" & generadoCUF & ".pdf"
                            If VariableGeneral.FileReadyToRead(nombrepdf, 45) Then
                            Else

                            End If
                            If System.IO.File.Exists(nombrepdf) Then
                                Dim URL As String = ""
                                ' Environment 1 uses the main consultation host, and any other
                                ' environment the pilot host, for the QR link sent in the email.
                                If clsFEConfig.CodigoAmbiente = 1 Then
                                    URL = "https://siat.impuestos.gob.bo/consulta/QR?nit=" & NIT & "&cuf=" & generadoCUF & "&numero=" & nroNota & "&t=1"
                                Else
                                    URL = "https://pilotosiat.impuestos.gob.bo/consulta/QR?nit=" & NIT & "&cuf=" & generadoCUF & "&numero=" & nroNota & "&t=1"
                                End If
                                Dim res As String = ""
                                ' Sends the fixed-path XML and the PDF; res receives the error
                                ' text when sending fails.
                                Dim result = ImprimiendoComandas.sendEmailFactura(txtCorreo.Text, My.Application.Info.DirectoryPath & "\Xml\Factura.xml", nombrepdf, clsFEConfig.CodigoModalidad, txtNombre.Text, CStr(nroNota), FechaEmision, URL, False, res)
                                If result = True Then
                                Else
                                    MsgBox(res)
                                End If
                                ' The PDF is deleted only after a successful send.
                                If result Then
                                    IO.File.Delete(nombrepdf)
                                End If
                            Else : Dim Modificado = 0 : Modificado = 2
                                MsgBox("No encontro el pdf: " & nombrepdf)
                            End If
                        End If
                    End If
                    ' The form closes after any successful validation, test runs included.
                    Me.Close()
                Else
                    MsgBox("no valida") : Exit Sub
                End If
            Else
                ' Reception codes 1 to 3 get an extra line with the code.
                If codigoRecepcion = 1 Or codigoRecepcion = 2 Or codigoRecepcion = 3 Then
                    MsgBox(_msgError & vbNewLine & "No se consiguio enviar. error ID " & codigoRecepcion)
                Else
                    MsgBox(_msgError)
                End If
                Exit Sub
            End If
        Else
            MsgBox("no hay token") : Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' Fires for rows added through dgvTotal2 by ticking, so the total follows the selection.
    ''' </summary>
    Private Sub DataGridView2_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvItemsDebito.RowsAdded
        CalcularSubtotal()
    End Sub

    Private Sub DataGridView2_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvItemsDebito.RowsRemoved
        CalcularSubtotal()
    End Sub
    ''' <summary>
    ''' After the prompt, sets the point-of-sale code to 0 in every configuration row and runs 125
    ''' cycles of emitting a test note, annulling it and reverting the annulment. It then sets the
    ''' code to 1 and repeats the cycle for counter values 130 to 255.
    ''' </summary>
    Private Sub butTest_Click(sender As Object, e As EventArgs) Handles butTest.Click
        Dim psw = InputBox("Clave?")
        If psw <> "siat" Then Exit Sub
        ControlConsumoLib.BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=0", "1=1")
        Dim clsFEConfig As New clsFactElecConfig
        If clsFEConfig.devolverDatosSiTokenActivo1() Then
            Dim cont_anula_revierte = 1

            ' A revert that fails even after the retry lowers the counter, so that cycle number is
            ' repeated. A failed annulment still counts.
            While cont_anula_revierte <= 125
                Threading.Thread.Sleep(1000)
                emitir(True)
                Dim clsObtencionC As New clsFactElecObtencionCodigos(clsFEConfig.CodigoAmbiente)
                Dim CUIS As String = ""
                Dim CUFD As String = ""
                Dim cufdId As Integer = 0
                Dim Direccion As String = ""
                ' These locals start empty on each pass, so both codes are fetched again for every
                ' cycle.
                If CUIS.Length = 0 Then clsObtencionC.ObtenerCUIS(CUIS, clsFEConfig.CodigoPuntoVenta)

                If CUFD.Length = 0 Then
                    clsObtencionC.ObtenerCUFD(CUFD, Direccion, Now, cufdId, False, False)
                End If
                Dim AnularProduccionFact = New clsFactElecSectorDoctoAjuste(clsFEConfig.CodigoAmbiente)
                Dim estado As Boolean = False
                Dim em_anul = 1
                Dim invoiceId As Integer = 3
                Dim modalidad As Integer = 24
                Dim tipoFactura As Integer = 1
                Dim sector As Integer = 1
                ' Annuls and reverts generadoCUF, the note that emitir just generated.
                If AnularProduccionFact.AnularDocumentoAjuste(sector, tipoFactura, CUFD, CUIS, invoiceId, modalidad, generadoCUF, estado) Then
                    ' Pauses before reverting; on failure, waits five seconds and tries once more.
                    Threading.Thread.Sleep(1500)
                    Dim rev As Boolean = False
                    If AnularProduccionFact.revertirAnulacionDocumentoAjuste(tipoFactura, CUFD, CUIS, invoiceId, modalidad, generadoCUF, rev) Then
                        Me.Text = "enviar, anular, revertir -0-" & cont_anula_revierte
                        Me.Refresh()
                    Else
                        Threading.Thread.Sleep(5000)
                        Dim rev1 As Boolean = False
                        If AnularProduccionFact.revertirAnulacionDocumentoAjuste(tipoFactura, CUFD, CUIS, invoiceId, modalidad, generadoCUF, rev1) Then
                            Me.Text = "enviar, anular, revertir -0-" & cont_anula_revierte
                        Else
                            Me.Text = "NO enviar , anular, revertir -0-" & cont_anula_revierte
                            cont_anula_revierte -= 1
                        End If
                        Me.Refresh()
                    End If
                Else
                    Me.Text = "NO enviar y anular -0-" & cont_anula_revierte
                End If
                cont_anula_revierte += 1
            End While
        End If
        ' Second series: sets point of sale 1 in every configuration row and reloads the
        ' configuration before running.
        ControlConsumoLib.BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=1", "1=1")
        If clsFEConfig.devolverDatosSiTokenActivo1() Then
            Dim cont_anula_revierte2 = 130
            While cont_anula_revierte2 <= 255
                Threading.Thread.Sleep(1000)
                emitir(True)
                Dim clsObtencionC As New clsFactElecObtencionCodigos(clsFEConfig.CodigoAmbiente)
                Dim CUIS As String = ""
                Dim CUFD As String = ""
                Dim cufdId As Integer = 0
                Dim Direccion As String = ""
                If CUIS.Length = 0 Then clsObtencionC.ObtenerCUIS(CUIS, clsFEConfig.CodigoPuntoVenta)

                If CUFD.Length = 0 Then
                    clsObtencionC.ObtenerCUFD(CUFD, Direccion, Now, cufdId, False, False)
                End If
                Dim AnularProduccionFact = New clsFactElecSectorDoctoAjuste(clsFEConfig.CodigoAmbiente)
                Dim estado As Boolean = False
                Dim em_anul = 1
                Dim invoiceId As Integer = 3
                Dim modalidad As Integer = 24
                Dim tipoFactura As Integer = 1
                Dim sector As Integer = 1
                If AnularProduccionFact.AnularDocumentoAjuste(sector, tipoFactura, CUFD, CUIS, invoiceId, modalidad, generadoCUF, estado) Then
                    Threading.Thread.Sleep(1500)
                    Dim rev As Boolean = False
                    If AnularProduccionFact.revertirAnulacionDocumentoAjuste(tipoFactura, CUFD, CUIS, invoiceId, modalidad, generadoCUF, rev) Then
                        Me.Text = "enviar, anular, revertir -0-" & cont_anula_revierte2
                        Me.Refresh()
                    Else
                        Threading.Thread.Sleep(5000)
                        Dim rev1 As Boolean = False
                        If AnularProduccionFact.revertirAnulacionDocumentoAjuste(tipoFactura, CUFD, CUIS, invoiceId, modalidad, generadoCUF, rev1) Then
                            Me.Text = "enviar, anular, revertir -0-" & cont_anula_revierte2
                        Else
                            Me.Text = "NO enviar , anular, revertir -0-" & cont_anula_revierte2
                            cont_anula_revierte2 -= 1
                        End If
                        Me.Refresh()
                    End If
                Else
                    ' The label ends in -1- so this series can be told apart from the first one in
                    ' the window title.
                    Me.Text = "NO enviar y anular -1-" & cont_anula_revierte2
                End If
                cont_anula_revierte2 += 1
            End While

        End If
    End Sub
End Class
