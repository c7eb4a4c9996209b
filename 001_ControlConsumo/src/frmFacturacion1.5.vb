' Issues one electronic invoice for the current visit or grouped payment and then delivers it. The
' method checks the customer identity, the amount and the active token, and gets a daily code
' (CUFD), either online or from the last stored one. It then assigns an invoice number, builds the
' CUF, saves the invoice, and creates, validates, compresses, hashes and sends its XML. When
' sending or validating fails, the invoice moves to contingency and is linked to an offline event.
' Afterwards it prints, emails a PDF or sends a phone message, reading and writing form state such
' as visitaID, _AgruparPagoID, descto, ContingenciaIDini and the input controls. Every Exit Sub
' leaves the form open, except the token and annulment failures, which close it with
' DialogResult.No.
Imports ControlConsumoLib

Imports System.IO
Imports System.Security.Cryptography

Imports System.Xml
Imports System.Xml.Serialization

Imports Newtonsoft
Imports Newtonsoft.Json
Imports System.Web.HttpUtility

Partial Public Class frmFacturacion1
    Inherits System.Windows.Forms.Form

#Region ".  Facturar Elecctronica"
    ''' <summary>
    ''' Monto is the invoice total in Bs; it drives the name rule, the confirmation prompt, the
    ''' gift-card cap, the vouchers and everything printed or sent. codigoDocumentoSector selects
    ''' the sector; 8 and 24 change the emission type and the sector code sent. error1 returns a
    ''' short failure text to the caller on many exits, but not on all of them: the blacklist,
    ''' email, name and amount checks only show a message box.
    ''' </summary>
    Public Sub facturarElectronica(Monto As Double, ByVal codigoDocumentoSector As Integer, ByRef error1 As String)
		'Variables requeridas para cualquier factura
        Dim NroFactura As Integer

        Try
            ' The NIT is trimmed first, so the blacklist lookup and the later empty and "0" checks
            ' all see the same text.
            txtNit.Text = txtNit.Text.Trim
            'Verificar en la black list. (aqui mismo lo verifica y avisa)
            Dim clblack As New ctlBlackList
            ' Any positive result from VerificarNIT stops the method before any card, payment or
            ' invoice data is written.
            If clblack.VerificarNIT(txtNit.Text) > 0 Then
                MsgBox("Ese nit esta en la lista negra, no se puede facturar.")
                Exit Sub
            End If
            Dim ahora As Date = Nothing
            ' When the account combo is visible, the chosen payment account is always stored
            ' against the visit. A card prompt appears only if all three hold: the account is a
            ' card method, no card number of 5 or more characters is held yet, and
            ' gTipoFacturacion is 2.
            If cboCuentas.Visible Then
                Dim Ccu As New ctlCuentas
                If Ccu.esTarjetaMetodoPagoSIN(cboCuentas.SelectedValue) Then
                    'pedir credencial de la tarjeta.
                    If Me._PagandoConNroTarjeta.Length < 5 Then
                        Dim NroTarjeta As String = ""
                        Dim NroTarjeta2 As String = ""
                        If ConfigRennelor.configuration.gTipoFacturacion = 2 Then
                            NroTarjeta = InputBox("Primeros 4 numeros de tarjeta").ToString.Trim
                            If NroTarjeta.Length <> 4 Then
                                MsgBox("Es obligatorio especificar el nro de la tarjeta")
                                Exit Sub
                            End If
                            NroTarjeta2 = InputBox("Ultimos 4 numeros de tarjeta").ToString.Trim
                            If NroTarjeta2.Length <> 4 Then
                                MsgBox("Es obligatorio especificar el nro de la tarjeta")
                                Exit Sub
                            End If
                            ' The stored card number keeps only the first and last four digits
                            ' with eight zeros between them. For example, "4512" and "9031" give
                            ' "4512000000009031".
                            Me._PagandoConNroTarjeta = NroTarjeta & "00000000" & NroTarjeta2
                        End If
                    End If
                End If
                'Modificar la cuenta pagando con nro tarjeta, caso contrario el tipo de pago no queda registrado.
                Dim clspago As New ControlConsumoLib.clsPagos
                ' This update runs for any visible account, not only card accounts, so
                ' _PagandoConNroTarjeta may be empty when it is saved.
                clspago._cuentaID = cboCuentas.SelectedValue
                clspago._nroTarjeta = Me._PagandoConNroTarjeta
                clspago.ModificarCuentaPago(visitaID)


            End If

            ' The date picker value is used only when the picker is visible and contingency is
            ' checked, which allows a backdated contingency invoice. Every other case uses the
            ' current time.
            If dtpFecha.Visible Then
                If chbEnContingencia.Checked Then
                    ahora = dtpFecha.Value
                Else
                    ahora = Date.Now
                End If
            Else
                ahora = Date.Now
            End If
            ' Milliseconds are removed so that the time passed to the CUF, the saved row and the
            ' XML has whole seconds only. For example, 10:15:30.742 becomes 10:15:30.000.
            ahora = ahora.AddMilliseconds(ahora.Millisecond * -1)

            If txtCorreo.Text.Length > 0 Then
                If txtCorreo.Text.ToUpper.Trim.EndsWith(".CON") Then
                    MsgBox("No puede ser .con")
                    Exit Sub
                End If
            End If

            Dim clsFact As New ctlFacturas

            ' An empty NIT or a NIT of "0" becomes the _sinNit2 placeholder. The name gets the
            ' _SinNombre2 placeholder only when the NIT is the placeholder and no name was typed.
            If txtNit.Text.Length = 0 Or txtNit.Text = "0" Then
                txtNit.Text = VariableGeneral._sinNit2
            End If

            If txtNit.Text = _sinNit2 And cboNombre.Text.Length = 0 Then
                cboNombre.Text = _SinNombre2
            End If

            ' From 1000 Bs upward, a placeholder NIT, a placeholder name or an empty name blocks
            ' the invoice unless _fromKiosko is set. For example, 1000 with the placeholder NIT
            ' stops here, while 999.99 passes.
            If (txtNit.Text = _sinNit2 Or cboNombre.Text = _SinNombre2 Or cboNombre.Text.Length = 0) And Convert.ToDouble(Monto) >= 1000 Then
                If Not _fromKiosko Then
                    MsgBox("Cuando la factura es mayor a 1000 Bs es obligatorio ponerle nombre")
                    Exit Sub
                End If
            End If

            ' Amounts of 100000 or more need an explicit Yes. Answering No leaves without setting
            ' error1.
            If Convert.ToDouble(Monto) >= 100000 Then
                Dim popupSYBEMEX As Microsoft.VisualBasic.MsgBoxResult = MsgBox("El monto es muy alto, desea proseguir?",
                MsgBoxStyle.YesNo, " Verificar Monto Mayor ")
                If popupSYBEMEX = MsgBoxResult.Yes Then
                Else
                    Exit Sub
                End If
            End If
            ' With no name, the last name, email, phone and document type used with this NIT are
            ' copied into the controls. Document types 1 to 5 each select one radio button; any
            ' other value keeps the current selection. If the lookup returns no name, the
            ' placeholder name is used.
            If cboNombre.Text.Trim.Length = 0 Then
                Dim ctlFact As New ctlFacturas
                Dim tipoDocumentoUltimo As Integer
                ctlFact.getUltimoNombreEmailTelefonoPorNIT(txtNit.Text, cboNombre.Text, txtCorreo.Text, txtCel.Text, tipoDocumentoUltimo)
                Select Case tipoDocumentoUltimo
                    Case 1
                        rbTipoCI.Checked = True
                    Case 2
                        rbTipoExtranjero.Checked = True
                    Case 3
                        rbTipoPAsaporte.Checked = True
                    Case 4
                        rbTipoOtro.Checked = True
                    Case 5
                        rbTipoNIT.Checked = True

                End Select
                If cboNombre.Text.Trim.Length = 0 Then
                    cboNombre.Text = _SinNombre2
                End If
            End If
            ' Single quotes in the name become backticks before the name is copied into sCliente
            ' and saved.
            cboNombre.Text = cboNombre.Text.Replace("'", "`")
            Dim imprimio As Boolean = False
            ' The print button stays hidden while the invoice is processed. Most failure exits
            ' below show it again so the user can retry.
            butImprimirFactura.Visible = False
            Me.Refresh()
            Dim secuencia As Boolean = False
            ' sNit and sCliente are the values actually invoiced from here on. The codes 99002 and
            ' 99003 get fixed client names, and all three special codes force the NIT document
            ' type.
            Dim sNit As String = If(txtNit.Text.Length = 0, _sinNit2, txtNit.Text)
            Dim sCliente As String = If(cboNombre.Text.Length = 0, _SinNombre2, cboNombre.Text)
            If sNit = "99002" Then sCliente = "CONTROL TRIBUTARIO"
            If sNit = "99003" Then sCliente = "VENTAS MENORES DEL DIA"
            If sNit = "99001" Or sNit = "99002" Or sNit = "99003" Then rbTipoNIT.Checked = True
            ' The Tag keeps the NIT as entered, before the placeholder replacement below. Later,
            ' the Tag and not sNit decides whether the alternate numbering path is tried.
            txtNit.Tag = txtNit.Text
            ' The placeholder NIT is replaced by a number built from an ID, and the document type
            ' becomes Otro. The visit ID is left-padded with '9' to 11 digits; for example,
            ' visitaID 4521 becomes "99999994521". Without a visit, the grouped payment ID is
            ' padded the same way, and without either, "7" is used. IDs that already have 11 or
            ' more digits are used as they are.
            If sNit = _sinNit2 Then
                rbTipoOtro.Checked = True
                If visitaID > 0 Then
                    If visitaID.ToString.Length < 11 Then
                        sNit = visitaID.ToString.PadLeft(11, "9")
                    Else
                        sNit = visitaID
                    End If
                Else
                    If _AgruparPagoID > 0 Then
                        If _AgruparPagoID.ToString.Length < 11 Then
                            sNit = _AgruparPagoID.ToString.PadLeft(11, "9")
                        Else
                            sNit = _AgruparPagoID
                        End If
                    Else
                        sNit = "7"
                    End If
                End If
                txtNit.Text = sNit
                cboNombre.Text = sCliente
                Me.Refresh()
            Else
                ' A CI shorter than four characters is treated as type Otro.
                If sNit.Length < 4 And rbTipoCI.Checked Then
                    rbTipoOtro.Checked = True
                End If
            End If
            ' IsNumeric is applied to the text box, which at this point holds the entered NIT or
            ' the padded ID.
            If rbTipoNIT.Checked Or rbTipoCI.Checked Then
                If Not IsNumeric(txtNit.Text) Then
                    MsgBox("Cuando es NIT o CI solo debe usar numeros")
                    butImprimirFactura.Visible = True
                    Exit Sub
                End If
            End If

            ' devolverDatosSiTokenActivo1 reports whether a token is active and fills CFE, whose
            ' NIT, environment, branch, point of sale and modality are used for the rest of the
            ' method. The expiry is compared with ahora, which may be a backdated contingency
            ' date. Both a missing and an expired token close the form with DialogResult.No.
            Dim CFE As New clsFactElecConfig
            Dim UsaToken As Boolean = CFE.devolverDatosSiTokenActivo1
            If UsaToken = True Then
                miNIT = CFE.NIT
                'Verificar Vigencia Token.
                If CFE.TokenVigencia > ahora Then
                Else
                    MsgBox("No hay codigo Token activo, Por favor revise la vigencia, expiro el " & VariableGeneral.ArmarFechaSTR(CFE.TokenVigencia))
                    Me.okayToClose_imprimio = True
                    Me.DialogResult = Windows.Forms.DialogResult.No
                    Me.Close()
                    Exit Sub
                End If
            Else
                MsgBox("No hay codigo Token activo. No Podra Facturar")
                Me.okayToClose_imprimio = True
                Me.DialogResult = Windows.Forms.DialogResult.No
                Me.Close()
                Exit Sub
            End If

            ' Each of these four values starts empty. They are filled by the CUIS and CUFD lookups
            ' below, and a CUFD code and control code must both be present before the invoice can
            ' be numbered.
            Dim clsCod As New clsFactElecObtencionCodigos(CFE.CodigoAmbiente)
            Dim codigoCUFD As String = ""
            Dim codigoDiarioControl As String = ""
            Dim FactElectCUFDID As Integer = 0
            Dim numeroEventoSignif As String = ""

            'Verificar que no tenga aun alguna factura.
            Dim clsContingencias As New clsFactElecContingencias
            Dim clsFacturas As New ControlConsumoLib.ctlFacturas
            Dim isMonitor As Boolean = False
            ' visitatieneFactura returns the number of an invoice already issued for this visit
            ' and sector, or 0, and sets isMonitor. Answering Yes annuls that invoice using the ID
            ' read from the same ctlFacturas instance; if the annulment fails, the form closes
            ' with DialogResult.No. Answering No leaves without issuing anything.
            Dim nroFacturaExistente As Integer = clsFacturas.visitatieneFactura(visitaID, isMonitor, codigoDocumentoSector)
            If nroFacturaExistente > 0 Then
                Dim popUpFacturaExistente As Microsoft.VisualBasic.MsgBoxResult = MsgBox("Esta cuenta ya tiene una factura con el nro " & nroFacturaExistente & ", desea anularla y crear una nueva?",
                MsgBoxStyle.YesNo, " con factura ")
                If popUpFacturaExistente = MsgBoxResult.Yes Then
                    'Anular factura anterior.
                    Dim clsAnularFact As New ControlConsumoLib.clsAnularFacturas
                    If clsAnularFact.AnularFactura1(clsFacturas.GetFacturaID(), True, Date.Now, True, Me._meseroId, "Esta cuenta tiene una nueva factura.", isMonitor, 2, codigoDocumentoSector) Then

                    Else
                        MsgBox("No se pudo anular la factura " & nroFacturaExistente & ", no se podra proseguir")
                        Me.okayToClose_imprimio = True
                        Me.DialogResult = Windows.Forms.DialogResult.No
                        Me.Close()
                        Exit Sub
                    End If
                Else
                    'seguir con la facturacion. Ya habra una factura con este ID. O se cancela todo
                    Exit Sub

                End If

            End If
            Dim importeICE As Double = 0
            Dim ctlDetalleCuenta As New ControlConsumoLib.ctlDetalleCuenta
            ' The ICE amount comes from the account detail for this visit, configuration, group
            ' and sector. NZ turns a null result into 0.
            importeICE = ctlDetalleCuenta.ReturnICEVisitaYconfiguracion1(visitaID, VariableGeneral.gConfiguracionID, _AgruparPagoID, codigoDocumentoSector)
            importeICE = VariableGeneral.NZ(importeICE, 0)
            Dim tipoFactParametro As Integer = 0
            Dim montoGiftCard As Double = 0
            ' This sums the Bs payments made with gift-card accounts on the visit's detail lines,
            ' and the total is capped at the invoice amount. For example, 150 in gift cards on a
            ' 120 invoice is recorded as 120.
            montoGiftCard = VariableGeneral.NZ(BD.ConsultaVer("sum(pagos.MontoBs) as MontoGiftCard ", " (Pagos inner join Cuentas on Cuentas.CuentaID = Pagos.CuentaID) inner join DetalleCuenta on DetalleCuenta.id = Pagos.DetalleCuentaID", "Cuentas.EsGiftCard = " & VariableGeneral.armarBolean(1) & " and DetalleCuenta.VisitaID  = " & visitaID).Rows(0)(0), 0)
            If montoGiftCard > Monto Then
                montoGiftCard = Monto
            End If
            ' NroFact2Opcion receives the CUF at the end of this block. factura11 and EventoID are
            ' filled by the contingency lookups. pusefechaCufd and fechaHastaCUFD record that a
            ' stored CUFD was used as a fallback, together with its expiry minus 5 minutes.
            Dim NroFact2Opcion As String
            Dim nroLEY As Integer = 0
            Dim textLey As String = ""
            Dim factura11 As String = ""
            Dim EventoID As Integer = 0
            Dim nitVerificado As Boolean = False
            Dim pusefechaCufd As Boolean = False
            Dim fechaHastaCUFD As Date
            Try
                ' The value left in codigoCUFD after this call is the one later passed to
                ' RecepcionFactura1 and ValidacionFactura1.
                clsCod.ObtenerCUIS(codigoCUFD, CFE.CodigoPuntoVenta)
                ' If ahora differs from this snapshot further down, the invoice time is recomputed
                ' before numbering.
                Dim fechaFact0 As Date = ahora 'Esto es cuando verifica que sea obtener cufdiario Para fecha y hora.
                If chbEnContingencia.Checked Then
                    ' With a motive of 5 or more, the invoice belongs to the contingency already
                    ' started at fechaInicioContingenciaini. In that case the user must type the
                    ' invoice number, and the event's CUFD is looked up by its code to get its row
                    ' ID and control code. If no control code is found, the method stops.
                    If motivoEventoContingencia >= 5 Then
                        EventoID = clsContingencias.checkearContingenciaFueraDeLinea(codigoDiarioControl, fechaInicioContingenciaini, factura11, motivoEventoContingencia, "", ContingenciaIDini)

                        If Me.txtNroFact.Text = "0" Then
                            error1 = "No puede ser factura numero 0"
                            MsgBox("es una contigencia, No puede ser factura numero 0, debe poner el NRO de factura")
                            Exit Sub
                        Else
                            If ContingenciaIDini > 0 Then
                                ' LIKE without wildcards behaves as an exact match on the stored
                                ' CUFD code.
                                Dim dtcufd As DataTable = BD.ConsultaVer("FactElectCUFDID,CodigoControl", "FactElectCUFD", "CodigoCUFD like '" & codigoDiarioControl & "'")
                                If dtcufd.Rows.Count > 0 Then
                                    FactElectCUFDID = dtcufd.Rows(0)("FactElectCUFDID")
                                    numeroEventoSignif = dtcufd.Rows(0)("CodigoControl")
                                Else
                                    numeroEventoSignif = ""
                                End If

                            End If
                        End If
                        If numeroEventoSignif = "" Then
                            MsgBox("No pudo obtener codigo diario CUFD para la fecha " & VariableGeneral.ArmarFechaSTR(fechaInicioContingenciaini))
                            butImprimirFactura.Visible = True
                            error1 = "No pudo obtener codigo diario CUFD "
                            Exit Sub
                        End If

                    Else
                        ' With a lower motive, the last CUFD stored for this point of sale is
                        ' reused. Its expiry minus 5 minutes is kept so that a new event is never
                        ' started after that CUFD ends.
                        Dim obtenerUltimoCUFD As Boolean = True
                        Dim codigoCUFD2 As New clsCUFD
                        If codigoCUFD2.obtenerUltimoCUFD(CFE.CodigoPuntoVenta) Then
                            codigoDiarioControl = codigoCUFD2.codigoCUFD
                            numeroEventoSignif = codigoCUFD2.codigoControl
                            fechaHastaCUFD = codigoCUFD2.FechaHasta.AddMinutes(-5)
                            FactElectCUFDID = codigoCUFD2.FactElectCUFDID
                            pusefechaCufd = True
                        End If
                    End If
                Else
                    ' Online, a new CUFD is requested for ahora. On failure, contingency is
                    ' switched on and shown, and the last stored CUFD becomes the fallback,
                    ' exactly as in the contingency branch above.
                    If clsCod.ObtenerCUFD(codigoDiarioControl, numeroEventoSignif, ahora, FactElectCUFDID, False, False) = False Then
                        MsgBox("No pudo obtener codigo diario CUFD para la fecha: " & VariableGeneral.ArmarFechaSTR(ahora))
                        chbEnContingencia.Checked = True
                        chbEnContingencia.Visible = True
                        Dim codigoCUFD2 As New clsCUFD
                        If codigoCUFD2.obtenerUltimoCUFD(CFE.CodigoPuntoVenta) Then
                            codigoDiarioControl = codigoCUFD2.codigoCUFD
                            numeroEventoSignif = codigoCUFD2.codigoControl
                            fechaHastaCUFD = codigoCUFD2.FechaHasta.AddMinutes(-5)
                            FactElectCUFDID = codigoCUFD2.FactElectCUFDID
                            pusefechaCufd = True
                        End If
                    End If

                End If
                ' Both the CUFD code and its control code are needed for the CUF. With either one
                ' empty, nothing has been numbered or saved yet, so the method can simply stop.
                If codigoDiarioControl.Length = 0 Or numeroEventoSignif.Length = 0 Then
                    MsgBox("No se puede emitir porque no hay CUFDiario, deben haber problemas tecnicos, revise su internet, intente mas tarde")
                    error1 = "No se puede emitir porque no hay CUFDiario"
                    Me.butImprimirFactura.Visible = True
                    Me.butClose.Visible = True
                    Me.Refresh()
                    Exit Sub

                End If
                'Verificar comunicacion SIN
                Dim verifComun As New clsFactElecSectorCompraVenta(CFE.CodigoAmbiente, codigoDocumentoSector, CFE.CodigoModalidad)
                Dim con1 As Boolean = False

                ' The communication test is skipped in contingency, which leaves con1 False and
                ' sends control to the contingency branch.
                If chbEnContingencia.Checked = False Then
                    con1 = verifComun.verificarComunicacion("")
                End If

                ' tipoFactParametro is 1 for online emission and 2 for contingency. The value goes
                ' into the CUF, into the reception and validation calls, and decides whether the
                ' XML is sent at all.
                If con1 And chbEnContingencia.Checked = False Then
                    tipoFactParametro = 1
                    ' When the CUFD request moved the time, the invoice time becomes the picker
                    ' value or now plus one minute. For example, 10:00:12.500 gives 10:01:12 once
                    ' milliseconds are removed.
                    If fechaFact0 <> ahora Then 'Aja es pq debe haber obtenido un cufdiario y ahora es mas.
                        If dtpFecha.Visible Then
                            ahora = dtpFecha.Value
                        Else
                            ahora = Date.Now.AddMinutes(1)
                        End If
                        ahora = ahora.AddMilliseconds(ahora.Millisecond * -1)
                    End If
                    'Solo cuando es Prev o Solo si lleva NIT/CI
                    If Me._tipoDocumento = 5 Then
                        Dim TipoIdentifentificacion As New clsFactElecObtencionCodigos(CFE.CodigoAmbiente)
                        Dim errorientific As String = ""
                        If sNit = "99001" Or sNit = "99002" Or sNit = "99003" Then
                        Else
                            Select Case TipoIdentifentificacion.verificarNIT1(sNit, errorientific)
                                Case Is = 1
                                    nitVerificado = True
                                Case Is = 0
                                    Dim popupCIerror As Microsoft.VisualBasic.MsgBoxResult = MsgBox(errorientific & ", desea seguir con ese nit?",
                             MsgBoxStyle.YesNo, " MAL NIT ")
                                    If popupCIerror = MsgBoxResult.Yes Then
                                        nitVerificado = False
                                    Else
                                        error1 = errorientific
                                        butImprimirFactura.Visible = True
                                        Me.Refresh()
                                        Exit Sub
                                    End If
                                Case Else
                                    nitVerificado = False
                                    MsgBox("Problema con impuestos, no se pudo verificar que sea NIT, el proceso seguira")

                            End Select
                        End If
                    End If

                    ' When the entered NIT was the placeholder or at most four characters,
                    ' checkFacturaSecuencia(0) may choose the second counter. An email address
                    ' longer than five characters always forces the main counter. On the second
                    ' counter the number is read, increased and stored at once; for example, a
                    ' stored 120 gives invoice 121 and stores 121. A True imprimio also skips the
                    ' XML, sending, email and message stages below.
                    If txtNit.Tag = _sinNit2 Or txtNit.Tag.Length <= 4 Then
                        imprimio = checkFacturaSecuencia(0)
                        If txtCorreo.Text.Length > 5 Then
                            imprimio = False 'False Para que siempre me mande facts via email.
                        End If

                        If imprimio Then
                            NroFactura = CFE.DevolverNroFactura2
                            NroFactura += 1
                            CFE.ModificarNroFactura2(NroFactura)
                        Else
                            NroFactura = CFE.obtenerSgteNroFactura()
                        End If
                    Else
                        NroFactura = CFE.obtenerSgteNroFactura()
                    End If
                Else
                    'esta en contingencia.
                    tipoFactParametro = 2
                    nitVerificado = False
                    ' ahora1 is the time used to find or open the contingency event. Without a
                    ' visible picker, the event time becomes now plus 2 minutes and the invoice
                    ' time is 20 seconds later, so the invoice always follows the event start. For
                    ' example, from 10:00:00 the event time is 10:02:00 and the invoice time
                    ' 10:02:20.
                    Dim ahora1 As Date = ahora
                    If fechaFact0 <> ahora Then 'Aja es pq debe haber obtenido un cufdiario y ahora es mas.
                        If dtpFecha.Visible Then
                            ahora = dtpFecha.Value
                            ahora1 = ahora
                        Else
                            ahora1 = Date.Now.AddMinutes(2)
                            ahora = ahora1.AddSeconds(20)
                        End If
                        ahora = ahora.AddMilliseconds(ahora.Millisecond * -1)
                    End If

                    ' Both branches make the same call with a zero contingency ID, so an open
                    ' event is looked up at ahora1 either way.
                    If ContingenciaIDini > 0 And chbEnContingencia.Checked Then
                        EventoID = clsContingencias.checkearContingenciaFueraDeLinea(codigoDiarioControl, ahora1, factura11, motivoEventoContingencia, "", 0)
                    Else 'Devuelve el nro del evento.
                        EventoID = clsContingencias.checkearContingenciaFueraDeLinea(codigoDiarioControl, ahora1, factura11, motivoEventoContingencia, "", 0)
                    End If

                    ' When no event is open, a new one with code 1 is created starting at ahora.
                    ' If the fallback CUFD was used, it starts at that CUFD's expiry minus 5
                    ' minutes instead.
                    If EventoID = 0 Then
                        MsgBox("Aviso: Hay problema conectando con impuestos, Se iniciara un evento de Contingencia y se emitira la factura en Contingencia")
                        ahora1 = ahora
                        If pusefechaCufd Then
                            ahora1 = fechaHastaCUFD
                        End If
                        EventoID = clsContingencias.CrearContingenciaFueraDeLinea(ahora1, 1, codigoDiarioControl, "", FactElectCUFDID, False)
                    End If

                    ' Inside an event that already carries factura11, the invoice number is the
                    ' one typed by the user. CType throws on non-numeric text, and the catch below
                    ' handles that.
                    If EventoID > 0 And factura11.Length > 0 Then 'Ya hay una isFac11
                        If txtNroFact.Text = "0" Then
                            MsgBox("No puede ser factura numero 0")
                            Exit Sub
                        Else
                            NroFactura = CType(txtNroFact.Text, Integer)
                        End If

                    Else


                        If txtNit.Tag = _sinNit2 Or txtNit.Tag.Length <= 4 Then
                            imprimio = checkFacturaSecuencia(0)
                            If txtCorreo.Text.Length > 5 Then
                                imprimio = False 'False Para que siempre me mande facts via email.
                            End If

                            If imprimio Then
                                NroFactura = CFE.DevolverNroFactura2
                                NroFactura += 1
                                CFE.ModificarNroFactura2(NroFactura)
                            Else
                                NroFactura = CFE.obtenerSgteNroFactura()
                            End If
                        Else
                            NroFactura = CFE.obtenerSgteNroFactura()
                        End If

                    End If
                    ' The folder is relative to the current directory, one per event. The XML file
                    ' name hint and the PDF copies for contingency invoices point into it.
                    If System.IO.Directory.Exists("Xml\" & EventoID) = True Then
                    Else
                        System.IO.Directory.CreateDirectory("Xml\" & EventoID)
                    End If

                End If
                Dim ctlLeyes As New ControlConsumoLib.ctlFactElectLeyes
                ' A random legend is drawn here; its text is printed and written into the XML, and
                ' its number is saved with the invoice.
                ctlLeyes.DevolverRandomLey("0", nroLEY, textLey, CFE.CodigoAmbiente)
                Dim CodigoModalidad As Integer = CFE.CodigoModalidad
                Dim CodigoTipoEmision As Integer = 1 'Elctronica
                ' Sector 8 maps to emission type 2, sector 24 to type 3, and any other sector to
                ' type 1.
                If codigoDocumentoSector = 8 Then CodigoTipoEmision = 2
                If codigoDocumentoSector = 24 Then CodigoTipoEmision = 3 'Prev
                Dim CUF0 As New ctlFacturaElectronicaAlgoritmo
                ' The CUF combines the issuer NIT, the invoice time, branch, modality, the online
                ' or contingency flag, emission type, sector, invoice number, point of sale and
                ' the daily code. Every input must therefore be final before this call.
                NroFact2Opcion = CUF0.GenerarCUF(miNIT, ahora, CFE.codigoSucursal, CodigoModalidad, tipoFactParametro, CodigoTipoEmision, codigoDocumentoSector, NroFactura, CFE.CodigoPuntoVenta, codigoDiarioControl)


            Catch ex As Exception
                ' On an error the number is stepped back by one and written to whichever counter
                ' issued it. The exception is a user-typed number inside an existing event, where
                ' the counter is left alone. The message shows NroFactura + 1, the number that was
                ' attempted.
                NroFactura -= 1
                If EventoID > 0 And factura11.Length > 0 Then 'Ya hay una isFac11
                Else
                    If imprimio = True Then
                        CFE.ModificarNroFactura2(NroFactura)
                    Else
                        CFE.ModificarNroFactura(NroFactura)
                    End If
                End If

                MsgBox("Error generando el codigo, hagala de nuevo. " & ex.Message & vbCr & "Nro Fact: " & NroFactura + 1 & ", Nit: " & sNit & ", Monto: " & Monto & ", Config: " & gConfiguracionID)
                error1 = "Error generando el codigo, hagala de nuevo"
                butImprimirFactura.Visible = True
                Me.Refresh()
                Exit Sub
            End Try

            'Guardar Desc + descto vales para que la venta tenga el monto original                
            Try
                ' The voucher discount is folded into descto, the form field that the save, the
                ' XML and the printouts all receive.
                If Me.desctoVoucher > 0 Then descto += desctoVoucher
                Dim clsLey As New clsFactElectLeyes

                ' When the save succeeds, clsFact refers to the new invoice, and later calls on it
                ' update the same row: setcodigoRecepcion, setEstado, setContingenciaID,
                ' EmailEnviado and eliminarFactura.
                If clsFact.InsertarFactura(sNit, sCliente, ahora, NroFactura, NroFact2Opcion, Monto, importeICE, visitaID, 0, "", _AgruparPagoID,
                     descto, imprimio, montoGiftCard, txtCorreo.Text, txtComplemento.Text, txtCel.Text, nroLEY, _tipoDocumento, EventoID, FactElectCUFDID, codigoDocumentoSector) Then
                    ' Promotion vouchers are issued only for style 172 and only when
                    ' ObtenerPromociones finds an active promotion.
                    If ConfigRennelor.configuration.gStyleBoliches1 = 172 Then
                        'Generar vale promocion Electronica.
                        Dim clsvale As New clsPromocionValeDetalle : If clsvale.ObtenerPromociones Then
                            'Existe promocion.
                            Dim prometc As Double = Monto
                            If prometc >= clsvale._monto Then
                                ' The base count is the whole number of promotion amounts in the
                                ' total; for example, Monto 250 with _monto 100 gives 2. Table,
                                ' take-away and auto orders double only within a fixed date
                                ' window. The three delivery types always double and double again
                                ' within that window.
                                Dim nroVales As Integer = Math.Floor(prometc / clsvale._monto)
                                Dim ctlvis1 As New ctlVisitas
                                ctlvis1.SetID(visitaID)
                                Dim tipoEnvio As String = ctlvis1.DevolverTipoEnvio(visitaID)

                                Dim ctlCta As New ctlCuentas
                                Dim cta1 As String = ctlCta.DevolverCuenta(Me._pagandoConCuenta)
                                Dim popoYolopago As Boolean = False
                                If tipoEnvio = "MESA" Or tipoEnvio = "LLEVAR" Or tipoEnvio = "AUTO" Then
                                    If Date.Today >= #3/1/2025# AndAlso Date.Today <= #3/4/2025# Then
                                        nroVales = nroVales * 2
                                    End If
                                End If
                                If tipoEnvio = "PEDIDOS YA" Or tipoEnvio = "VE-ENTREGAS" Or tipoEnvio = "PICKUP VE-ENTREGAS" Then
                                    nroVales = nroVales * 2
                                    If Date.Today >= #3/1/2025# AndAlso Date.Today <= #3/4/2025# Then
                                        nroVales = nroVales * 2
                                    End If
                                    popoYolopago = True
                                    Dim TipoPocho As String = "Pocho"
                                    ' For delivery orders, a visit that includes any product whose
                                    ' type description contains the given text gets no vouchers at
                                    ' all.
                                    Dim repetidaYa As Boolean = BD.ConsultaVer("count(*)  AS Cantidad",
                                    "DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID " &
                                    "INNER JOIN TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID",
                                    "DetalleCuenta.VisitaID = " & Me.visitaID & "  AND TiposProductos.Descripcion LIKE '%" & TipoPocho & "%'").Rows(0)(0) > 0
                                    If repetidaYa Then
                                        popoYolopago = True
                                        nroVales = 0
                                    End If
                                End If

                                ' For other orders, paying with an account of the given name adds
                                ' one voucher, and a beverage-type product adds another, whether
                                ' ordered directly or inside a combo. For example, 250 with a 100
                                ' threshold, that account and a drink gives 4.
                                If popoYolopago = False Then
                                    If cta1.ToUpper = "YOLOPAGO" Then
                                        nroVales = nroVales + 1
                                        popoYolopago = True
                                    End If
                                    Dim TipoBebidas As String = "Bebidas"
                                    Dim repetidaYa As Boolean = BD.ConsultaVer("count(*)  AS Cantidad",
                                    "DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID " &
                                    "INNER JOIN TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID",
                                    "DetalleCuenta.VisitaID = " & Me.visitaID & "  AND TiposProductos.Descripcion = '" & TipoBebidas & "'").Rows(0)(0) > 0
                                    If repetidaYa = False Then
                                        repetidaYa = BD.ConsultaVer("count(*)  AS Cantidad",
                                    "TiposProductos INNER JOIN Productos ON TiposProductos.TipoProductoID = Productos.TipoProductoID INNER JOIN ProductosCombos ON Productos.ID = ProductosCombos.ProductoID INNER JOIN DetalleCuenta ON ProductosCombos.DetalleCuentaID = DetalleCuenta.ID",
                                    "DetalleCuenta.VisitaID = " & Me.visitaID & "  AND TiposProductos.Descripcion ='" & TipoBebidas & "'").Rows(0)(0) > 0

                                    End If
                                    If repetidaYa Then
                                        nroVales = nroVales + 1 'Asignarle un vale mas si consume bebidas, es adicional 1 si pidio mas de 99 bs con bebidas. No aplica si pidio menos. Regla de 3.
                                        popoYolopago = True
                                    End If
                                End If

                                ' Vouchers are numbered from 1, and each one is printed only if
                                ' its insert succeeded. A count of 0 prints nothing.
                                For nroVale = 1 To nroVales
                                    If clsvale.Insertar(nroVale, Me.visitaID, CFE.codigoSucursal, ahora) Then
                                        PrintValePromocion(clsvale._nombre, clsvale._fechaInicio, clsvale._fechaFin, clsvale._conAJ, nroVale, Me.visitaID, CFE.codigoSucursal, ahora, clsvale._Codigo, NroFactura)
                                    End If
                                Next
                            End If
                        End If
                    End If
                    _idFacturaLavaseco = clsFact.GetFacturaID
                Else
                    ' On a failed save only the local number is decremented. The message asks the
                    ' user to retry.
                    If Not imprimio Then
                        NroFactura -= 1
                        If EventoID > 0 And factura11.Length > 0 Then 'Ya hay una isFac11
                        Else

                        End If
                    End If
                    MsgBox("Por alguna razon no se guardo esta factura, intente de nuevo.")
                    error1 = "Por alguna razon no se guardo esta factura, intente de nuevo"
                    butImprimirFactura.Visible = True
                    Me.Refresh()
                    Exit Sub
                End If
            Catch ex As Exception
                NroFactura -= 1
                If EventoID > 0 And factura11.Length > 0 Then 'Ya hay una isFac11
                Else

                End If
                MsgBox("Error guardando la factura, hagala de nuevo. " & ex.Message)
                error1 = "Error guardando la factura, intente de nuevo"
                butImprimirFactura.Visible = True
                butClose.Visible = False
                Me.Refresh()
                Exit Sub
            End Try

            ' This stage runs only on the main counter; invoices on the second counter are saved
            ' and printed but never get an XML or get sent.
            Try
                'Aqui Crear XML
                If imprimio = False Then
                    Dim ms0 As New MemoryStream
                    Dim ctlXml As New clsCreateXMLFactura
                    Dim xml0 As String = ""
                    Dim errorXml As String = ""
                    Dim Compra0 As Boolean = False
                    ' The call fills ms0 with the XML bytes and xml0 with its text. A file name
                    ' under the event folder is passed only in contingency. (EventoID > 0) marks
                    ' the document as issued in contingency.
                    Compra0 = ctlXml.crearXMLcompraVentaComputarizada(codigoDocumentoSector, CFE.CodigoModalidad, ms0, xml0, NroFact2Opcion, codigoDiarioControl, CFE.codigoSucursal, miNIT, ahora, sCliente, sNit, txtComplemento.Text,
                    Monto, importeICE, NroFactura, Me._meseroId, Me.visitaID, Nothing, _AgruparPagoID, Me.facturandoAnticipadamente, CFE.CodigoPuntoVenta, If(tipoFactParametro = 2, EventoID & "\Factura" & NroFactura.ToString, ""), montoGiftCard, factura11, Me.descto, _tipoDocumento, (EventoID > 0), textLey,
                    nitVerificado, errorXml, False)
                    If Not errorXml.Length = 0 Then
                        MsgBox(errorXml)
                    End If
                    If Compra0 Then
                    Else
                    End If
                    Dim validarXML As String = ""
                    If Compra0 Then
                        ' A failed validation or a failed creation deletes the saved invoice and
                        ' returns its number to the counter. Retrying therefore reuses the same
                        ' number.
                        If ctlXml.validarXML(xml0, validarXML, codigoDocumentoSector, CFE.CodigoModalidad, False) Then
                        Else
                            clsFact.eliminarFactura()

                            NroFactura -= 1
                            If EventoID > 0 And factura11.Length > 0 Then 'Ya hay una isFac11
                            Else
                                If imprimio = True Then
                                    CFE.ModificarNroFactura2(NroFactura)
                                Else
                                    CFE.ModificarNroFactura(NroFactura)
                                End If
                            End If
                            ms0.Dispose()
                            ms0.Close()
                            ms0 = Nothing
                            MsgBox("Problema con el xml " & vbCrLf & validarXML)
                            error1 = "Problema con el xml"
                            butImprimirFactura.Visible = True
                            Me.Refresh()
                            Exit Sub
                        End If
                    Else
                        clsFact.eliminarFactura()
                        NroFactura -= 1
                        If EventoID > 0 And factura11.Length > 0 Then 'Ya hay una isFac11
                        Else
                            If imprimio = True Then
                                CFE.ModificarNroFactura2(NroFactura)
                            Else
                                CFE.ModificarNroFactura(NroFactura)
                            End If
                        End If
                        ms0.Dispose()
                        ms0.Close()
                        ms0 = Nothing
                        MsgBox("Problema creando el xml " & vbCrLf & validarXML)
                        error1 = "Problema con el xml"
                        butImprimirFactura.Visible = True
                        Me.Refresh()
                        Exit Sub
                    End If

                    ' Only online invoices are sent now; contingency invoices are only logged and
                    ' linked to an event.
                    If tipoFactParametro = 1 Then
                        Dim algor As New ctlFacturaElectronicaAlgoritmo
                        Dim byteArray0() As Byte = Nothing
                        ' The XML is gzip-compressed in memory, and the SHA-256 hex hash is
                        ' computed over the compressed bytes, not over the raw XML.
                        If algor.CompressGZIPmemory(ms0.ToArray, byteArray0) Then

                        Else
                            ms0.Dispose()
                            ms0.Close()
                            ms0 = Nothing
                            MsgBox("no comprimio")
                            Dim clsLogg0 As New clsLogg
                            clsLogg0.Insertar("Factura Electronica", "No comprimio.  " & NroFactura & " con monto " & Monto & " de la maquina " & My.Computer.Name, Me._meseroId)
                            error1 = "No comprimio."
                            butImprimirFactura.Visible = True
                            Me.Refresh()
                            Exit Sub
                        End If
                        Dim hashHexa As String
                        hashHexa = algor.getAlgoritmoHashSHA256(byteArray0)
                        Dim clsFactElecSectorCompraVenta0 As New clsFactElecSectorCompraVenta(CFE.CodigoAmbiente, codigoDocumentoSector, CFE.CodigoModalidad)
                        ' This maps the sector to the same 1, 2 or 3 used for the emission type
                        ' when building the CUF.
                        Dim codigoDocumentoSector0 As Integer = 1  'Factura computarizada.'
                        If codigoDocumentoSector = 8 Then codigoDocumentoSector0 = 2  'Factura de alquiler.'
                        If codigoDocumentoSector = 24 Then codigoDocumentoSector0 = 3  'Factura de previo embarque
                        Dim tipoError As Integer = 0
                        ' error1 is cleared so that reception and validation leave only their own
                        ' error text in it.
                        error1 = ""
                        Dim codigoRecepcion As String = ""
                        ' The reception code is stored as soon as reception succeeds. Validation
                        ' then stores Estado. An Estado other than 1 with no reception code moves
                        ' the invoice into an offline event; with a reception code it is only
                        ' logged.
                        If clsFactElecSectorCompraVenta0.RecepcionFactura1(tipoFactParametro, codigoDiarioControl, codigoCUFD, codigoDocumentoSector0, codigoDocumentoSector, byteArray0, hashHexa, ahora, tipoError, error1, codigoRecepcion) Then
                            clsFact.setcodigoRecepcion(codigoRecepcion)
                            Dim Estado As Integer = 0
                            If clsFactElecSectorCompraVenta0.ValidacionFactura1(tipoFactParametro, codigoDiarioControl, codigoCUFD, codigoDocumentoSector0, codigoDocumentoSector, NroFact2Opcion, Estado, error1) Then
                                clsFact.setEstado(Estado)
                                If Not Estado = 1 Then
                                    If codigoRecepcion.Length = 0 Then
                                        Dim clsLogg0 As New clsLogg
                                        clsLogg0.Insertar("Factura Electronica", "No se valido la factura  " & NroFactura & " con monto " & Monto & " de la maquina " & My.Computer.Name & ".Estado " & Estado & ".-" & error1, Me._meseroId)

                                        Dim fechaFact0 As Date
                                        If ContingenciaIDini > 0 And chbEnContingencia.Checked And motivoEventoContingencia >= 5 Then
                                            EventoID = clsContingencias.checkearContingenciaFueraDeLinea(codigoDiarioControl, fechaFact0, factura11, motivoEventoContingencia, "", 0)
                                        Else
                                            EventoID = clsContingencias.checkearContingenciaFueraDeLinea(codigoDiarioControl, fechaFact0, factura11, motivoEventoContingencia, "", 0)
                                        End If
                                        ' A new event starts at ahora, or at the fallback CUFD
                                        ' expiry, but always strictly before the invoice time. For
                                        ' example, ahora 10:00:00 with an expiry of 10:30 gives
                                        ' 09:59:58.
                                        If EventoID = 0 Then
                                            fechaFact0 = ahora
                                            If pusefechaCufd Then
                                                fechaFact0 = fechaHastaCUFD
                                            End If
                                            If fechaFact0 >= ahora Then
                                                fechaFact0 = ahora.AddSeconds(-2)
                                            End If
                                            EventoID = clsContingencias.CrearContingenciaFueraDeLinea(fechaFact0, 1, codigoDiarioControl, "", FactElectCUFDID, False)
                                        End If
                                        clsFact.setContingenciaID(EventoID)
                                    Else
                                        'Solo se emitio la factura, pero no se valido
                                        Dim clsLogg0 As New clsLogg
                                        clsLogg0.Insertar("Factura Electronica", "Se emitio la factura sin validar " & NroFactura & " con monto " & Monto & " de la maquina " & My.Computer.Name, Me._meseroId)

                                    End If

                                Else

                                End If
                            Else
                                ' When the validation call itself fails, a reception code longer
                                ' than three characters means the invoice did arrive, so it is
                                ' only logged. Otherwise the invoice is moved into an offline
                                ' event.
                                If codigoRecepcion.Length > 3 Then
                                    Dim clsLogg0 As New clsLogg
                                    clsLogg0.Insertar("Factura Electronica", "No se valido, pero tiene codigo recepcion. fact # " & NroFactura, Me._meseroId)
                                Else
                                    Dim clsLogg0 As New clsLogg
                                    clsLogg0.Insertar("Factura Electronica", "No se valido la factura, sin codigo recep fact #" & NroFactura & " con monto " & Monto & " de la maquina " & My.Computer.Name, Me._meseroId)
                                    tipoFactParametro = 2
                                    chbEnContingencia.Visible = True
                                    chbEnContingencia.Checked = True
                                    Dim fechaFact0 As Date = ahora.AddSeconds(-2)
                                    If ContingenciaIDini > 0 And chbEnContingencia.Checked And motivoEventoContingencia >= 5 Then
                                        EventoID = clsContingencias.checkearContingenciaFueraDeLinea(codigoDiarioControl, fechaFact0, factura11, motivoEventoContingencia, "", 0)
                                    Else
                                        EventoID = clsContingencias.checkearContingenciaFueraDeLinea(codigoDiarioControl, fechaFact0, factura11, motivoEventoContingencia, "", 0)
                                    End If
                                    If EventoID = 0 Then
                                        fechaFact0 = ahora
                                        If pusefechaCufd Then
                                            fechaFact0 = fechaHastaCUFD
                                        End If
                                        If fechaFact0 >= ahora Then
                                            fechaFact0 = ahora.AddSeconds(-2)
                                        End If
                                        EventoID = clsContingencias.CrearContingenciaFueraDeLinea(fechaFact0, 1, codigoDiarioControl, "", FactElectCUFDID, False)
                                    End If
                                    clsFact.setContingenciaID(EventoID)
                                End If

                            End If
                        Else
                            ' tipoError values 1 to 3 add the error ID to the message. Every
                            ' reception failure switches to contingency, and a newly created event
                            ' uses code 2 when tipoError is 1 and code 1 otherwise.
                            If tipoError = 1 Or tipoError = 2 Or tipoError = 3 Then
                                MsgBox(error1 & vbCrLf & "No se consiguio enviar la factura " & NroFactura & ". Entraremos en Contingencia. error ID " & tipoError)
                                Dim clsLogg0 As New clsLogg
                                clsLogg0.Insertar("Factura Electronica", "No se recepciono la factura  " & NroFactura & " con monto " & Monto & " de la maquina " & My.Computer.Name & ". Error: " & error1, Me._meseroId)
                            Else
                                MsgBox(error1 & vbCrLf & "No se consiguio enviar la factura " & NroFactura & ". Entraremos en Contingencia.")
                                Dim clsLogg0 As New clsLogg
                                clsLogg0.Insertar("Factura Electronica", "No se recepciono la factura  " & NroFactura & " con monto " & Monto & " de la maquina " & My.Computer.Name & ". " & error1, Me._meseroId)
                            End If
                            tipoFactParametro = 2
                            chbEnContingencia.Visible = True
                            chbEnContingencia.Checked = True
                            Dim fechaFact0 As Date = ahora.AddSeconds(-1)
                            EventoID = clsContingencias.checkearContingenciaFueraDeLinea(codigoDiarioControl, fechaFact0, factura11, motivoEventoContingencia, "", 0)
                            If EventoID = 0 Then
                                'aqui crear Contingenjcua Manusa
                                fechaFact0 = ahora
                                If pusefechaCufd Then
                                    fechaFact0 = fechaHastaCUFD
                                End If
                                If fechaFact0 >= ahora Then
                                    fechaFact0 = ahora.AddSeconds(-1)
                                End If
                                Dim nroEvento0 As Integer = 1
                                If tipoError = 1 Then
                                    nroEvento0 = 2
                                End If
                                EventoID = clsContingencias.CrearContingenciaFueraDeLinea(fechaFact0, nroEvento0, codigoDiarioControl, "", FactElectCUFDID, False)
                            End If
                            clsFact.setContingenciaID(EventoID)
                        End If
                    Else
                        'Emitir en Contingencia.
                        Dim clsLogg0 As New clsLogg
                        clsLogg0.Insertar("Factura Electronica", "Emitiendo en Contingencia # fact " & NroFactura & " con monto " & Monto & " de la maquina " & My.Computer.Name & ". ContingenciaID " & EventoID, Me._meseroId)
                        If EventoID = 0 Then
                            'aqui crear Contingenjcua Manusa
                            Dim fechaFact0 As Date = ahora.AddSeconds(-1)
                            EventoID = clsContingencias.checkearContingenciaFueraDeLinea(codigoDiarioControl, fechaFact0, factura11, motivoEventoContingencia, "", 0)
                            If EventoID = 0 Then
                                fechaFact0 = ahora
                                If pusefechaCufd Then
                                    fechaFact0 = fechaHastaCUFD
                                End If
                                If fechaFact0 >= ahora Then
                                    fechaFact0 = ahora.AddSeconds(-1)
                                End If
                                Dim nroEvento0 As Integer = 1
                                EventoID = clsContingencias.CrearContingenciaFueraDeLinea(fechaFact0, nroEvento0, codigoDiarioControl, "", FactElectCUFDID, False)
                            End If
                            clsFact.setContingenciaID(EventoID)
                            clsLogg0.Insertar("Factura Electronica", "Set Contingencia Id. # fact " & NroFactura & " con monto " & Monto & " de la maquina " & My.Computer.Name & ". ContingenciaID " & EventoID, Me._meseroId)

                        End If

                    End If
                End If
            Catch ex As Exception
                ' Errors in this stage are shown and logged, but the invoice stays saved and the
                ' method goes on to printing.
                MsgBox("Algun error no controlado? avisar a Rennelor " & ex.Message)
                Dim clsLogg1 As New clsLogg
                clsLogg1.Insertar("Factura Electronica", "try catch. # fact" & NroFactura & " " & ex.Message, Me._meseroId)
            End Try
            'Imprimir Aqui.
            Try
                Dim printerNameSec As String = ""

                ' The large format prints through clsFacturaGrande. For style 172 without physical
                ' printing, the account receipt is printed instead and the visit identifier is set
                ' to "Cuenta". An unchecked but visible physical-print box prints nothing.
                If ConfigRennelor.configuration.gFormatoFacturaGrande Then
                    'Imprimir Factura en Grande.

                    Dim factBoli1 As New clsFacturaGrande
                    'Aqui imprimir.
                    factBoli1.imprimirElectronica(Me.visitaID, Me._AgruparPagoID, NroFactura.ToString, miNIT, sCliente, sNit & " " & txtComplemento.Text, autorizacion.ToString, Monto, NroFact2Opcion, ahora, _observacion, descto, _nombreCliente, textLey, (EventoID > 0), codigoDocumentoSector, True, CFE.FormatoImpresion)
                Else

                    'Si comprobante de caja
                    Dim ctlimp As New ControlConsumoLib.ctlImpresoras
                    If chbImprimirFisico.Checked = False And ConfigRennelor.configuration.gStyleBoliches1 = 172 Then
                        'Usar Papel de cuenta para este cliente.
                        Dim ctlCuenta As New ControlConsumoLib.ctlDetalleCuenta
                        Dim ctlVis As New ctlVisitas
                        ImprimiendoComandas.printCuentaTotalFactura(ctlCuenta.ToReturnCuentaTotalFromVisitaFacturacion(visitaID, 0), "", "", True, _NroOrden, visitaID, False, _observacion, txtCel.Text)
                        ctlVis.SetID(visitaID)
                        ctlVis.ModificarIdentificador("Cuenta")
                    Else
                        If chbImprimirFisico.Checked = False And chbImprimirFisico.Visible = True Then
                            'Ojito error grave
                        Else
                            ' Styles 231 and 262 may override the invoice printer, by visit and by
                            ' category respectively. An empty override falls back to the physical
                            ' invoice printer.
                            If ConfigRennelor.configuration.gStyleBoliches1 = 231 Then
                                Dim CtlSalon5 As New ControlConsumoLib.ctlSalones
                                Dim NameImpresoraOverride0 As String = CtlSalon5.devolverImpresoraFacturaOverrideXvisitaID(Me.visitaID)
                                If NameImpresoraOverride0.Length > 0 Then
                                    printerNameSec = NameImpresoraOverride0
                                Else
                                    printerNameSec = ctlimp.DevolverImprimirFacturaFisico()
                                End If

                            Else
                                If ConfigRennelor.configuration.gStyleBoliches1 = 262 Then
                                    Dim CtlSalon5 As New ControlConsumoLib.ctlSalones
                                    Dim NameImpresoraOverride0 As String = CtlSalon5.devolverImpresoraFacturaOverrideXCategoria(Me.visitaID)
                                    If NameImpresoraOverride0.Length > 0 Then
                                        printerNameSec = NameImpresoraOverride0
                                    Else
                                        printerNameSec = ctlimp.DevolverImprimirFacturaFisico()
                                    End If
                                Else
                                    printerNameSec = ctlimp.DevolverImprimirFacturaFisico()
                                End If

                            End If
                            If ConfigRennelor.configuration.gStyleBoliches1 = 271 Then
                                _observacion = ""
                            End If

                            ' printFacturaNewFormat returns an error text, and an empty string
                            ' means it printed. A second copy is printed when DevolverDobleFactura
                            ' is on.
                            error1 = ImprimiendoComandas.printFacturaNewFormat(NroFactura, miNIT, sCliente, sNit & " " & txtComplemento.Text, autorizacion, _NroOrden, visitaID, _AgruparPagoID, "Bs.", Monto, importeICE, NroFact2Opcion,
                                                                _fechaLimiteEmision, ahora, False, printerNameSec, Nothing, Me.facturandoAnticipadamente, txtCambio.Text, False, _observacion, 0, _meseroId, textLey, (EventoID > 0), CFE.CodigoPuntoVenta, "", codigoDocumentoSector, CFE.FormatoImpresion)
                            If error1.Length > 0 Then
                                MsgBox("printFact. " & error1)
                            End If
                            If ctlconf.DevolverDobleFactura() Then
                                ImprimiendoComandas.printFacturaNewFormat(NroFactura, miNIT, sCliente, sNit & " " & txtComplemento.Text, autorizacion, _NroOrden, visitaID, _AgruparPagoID, "Bs.", Monto, importeICE, NroFact2Opcion,
                                                                _fechaLimiteEmision, ahora, True, printerNameSec, Nothing, Me.facturandoAnticipadamente, txtCambio.Text, False, _observacion, 0, _meseroId, textLey, (EventoID > 0), CFE.CodigoPuntoVenta, "", codigoDocumentoSector, CFE.FormatoImpresion)
                            End If

                        End If

                    End If

                End If

                Dim enviadoemail As Boolean = False
                'Aqui Enviar Email
                If txtCorreo.Text.Length > 0 And imprimio = False Then
                    Dim folder04 As String = My.Application.Info.DirectoryPath & "\Facturas\"
                    If ConfigRennelor.configuration.gFormatoFacturaGrande Then
                    Else
                        If File.Exists(folder04 & NroFactura & "-" & NroFact2Opcion & ".pdf") Then
                            File.Delete(folder04 & NroFactura & "-" & NroFact2Opcion & ".pdf")
                        End If

                    End If
                    'Crear PDF
                    Dim error08 As String = ""
                    If ConfigRennelor.configuration.gFormatoFacturaGrande Then
                    Else

                        Dim FooterBoolean As Boolean = True
                        error08 = ImprimiendoComandas.printFacturaNewFormat(NroFactura, miNIT, sCliente, sNit & " " & txtComplemento.Text, autorizacion, _NroOrden, visitaID, _AgruparPagoID, "Bs.", Monto, importeICE, NroFact2Opcion,
                                                                _fechaLimiteEmision, ahora, False, printerNameSec, Nothing, Me.facturandoAnticipadamente, txtCambio.Text, FooterBoolean, _observacion, 0, _meseroId, textLey, (EventoID > 0), CFE.CodigoPuntoVenta, "", codigoDocumentoSector, 0)
                    End If
                    If error08.Length > 0 Then
                        MsgBox("errorPDF. " & error08)
                    Else
                        If VariableGeneral.FileReadyToRead(folder04 & NroFactura & "-" & NroFact2Opcion & ".pdf", 45) = True Then
                        Else

                        End If

                    End If
                    'Enviar email 
                    If File.Exists(folder04 & NroFactura & "-" & NroFact2Opcion & ".pdf") Then
                        'Generar QR
                        Dim textForQR As String = ""

                        ' The QR link points to the production host when the environment code is 1
                        ' and to the test host otherwise. Its t parameter is 2 for the large
                        ' format and 1 otherwise.
                        If CFE.CodigoAmbiente = 1 Then
                            Dim t1 As Integer = 1
                            If ConfigRennelor.configuration.gFormatoFacturaGrande Then
                                t1 = 2
                            End If
                            textForQR = "https://siat.impuestos.gob.bo/consulta/QR?nit=" & miNIT & "&cuf=" & NroFact2Opcion & "&numero=" & NroFactura & "&t=" & t1
                        Else
                            Dim t1 As Integer = 1
                            If ConfigRennelor.configuration.gFormatoFacturaGrande Then
                                t1 = 2
                            End If
                            textForQR = "https://pilotosiat.impuestos.gob.bo/consulta/QR?nit=" & miNIT & "&cuf=" & NroFact2Opcion & "&numero=" & NroFactura & "&t=" & t1
                        End If

                        'print PDF + QR.

                        Dim error09 As String = ""
                        ' The email attaches Xml\Factura.xml under the application folder together
                        ' with the PDF. Only a successful send marks the invoice as emailed.
                        enviadoemail = ImprimiendoComandas.sendEmailFactura(txtCorreo.Text, My.Application.Info.DirectoryPath & "\Xml\Factura.xml", folder04 & NroFactura & "-" & NroFact2Opcion & ".pdf", CFE.CodigoModalidad, sCliente, NroFactura, ahora, textForQR, True, error09)

                        If enviadoemail Then
                            clsFact.EmailEnviado()
                        Else

                            MsgBox(error09)
                        End If
                        'Copiar a enviados.                                                                

                        If ctlconf.DevolverFacturaBackupArchivo Then
                            If enviadoemail Then
                                'Nada
                            Else
                                If EventoID > 0 Then
                                    'Solo si es Contingencia Facturas.
                                    File.Copy(folder04 & NroFactura & "-" & NroFact2Opcion & ".pdf", "Xml\" & EventoID & "\" & "Factura" & NroFactura & ".pdf")
                                End If
                            End If

                        Else
                            'Siempre Copio Factura.
                            If enviadoemail Then
                                File.Delete(folder04 & NroFactura & "-" & NroFact2Opcion & ".pdf")
                            Else
                                If EventoID > 0 Then
                                    File.Move(folder04 & NroFactura & "-" & NroFact2Opcion & ".pdf", "Xml\" & EventoID & "\" & "Factura" & NroFactura & ".pdf")
                                Else
                                End If
                            End If

                        End If

                    Else
                        ' When the PDF is missing, no email is attempted and the user sees the
                        ' expected path.
                        Dim errorPdfPrint As Integer = 0
                        errorPdfPrint = 2
                        MsgBox("No encontro el pdf: " & folder04 & NroFactura & "-" & NroFact2Opcion & ".pdf")
                    End If

                End If
                ' The message needs a phone number longer than five characters, the main counter
                ' and _FacturaXWhatsapp. It mentions the email only if the email was actually
                ' sent.
                If txtCel.Text.Length > 5 And imprimio = False And _FacturaXWhatsapp = True Then
                    'Enviar Whatsapp Factura
                    Dim textForQR As String = ""
                    If CFE.CodigoAmbiente = 1 Then
                        Dim t1 As Integer = 1
                        If ConfigRennelor.configuration.gFormatoFacturaGrande Then
                            t1 = 2
                        End If
                        textForQR = "https://siat.impuestos.gob.bo/consulta/QR?nit=" & miNIT & "&cuf=" & NroFact2Opcion & "&numero=" & NroFactura & "&t=" & t1
                    Else
                        Dim t1 As Integer = 1
                        If ConfigRennelor.configuration.gFormatoFacturaGrande Then
                            t1 = 2
                        End If
                        textForQR = "https://pilotosiat.impuestos.gob.bo/consulta/QR?nit=" & miNIT & "&cuf=" & NroFact2Opcion & "&numero=" & NroFactura & "&t=" & t1
                    End If

                    Dim msgFact As String = "Estimado(a) " & cboNombre.Text & ", " & vbCrLf &
                    "Gracias por su preferencia, " &
                    If(enviadoemail, "la factura fue enviada a su correo, pero también", "") &
                    " puede descargar su factura desde la página web " & textForQR
                    PropiedadesGenerales.enviarWhatsapp(txtCel.Text, msgFact, True)

                End If
            Catch ex As Exception
                MsgBox("Error imprimiendo factura. " & ex.Message)
            End Try
        Catch ex As System.Exception
            ' The first frame's line number is shown to help locate the error; execution then
            ' continues to the lines below, which close the form.
            Dim st1 As New System.Diagnostics.StackTrace(True)
            st1 = New System.Diagnostics.StackTrace(ex, True)
            MessageBox.Show("FactElect. " & ex.Message & vbCrLf & " Line: " & st1.GetFrame(0).GetFileLineNumber().ToString, "Error")
        End Try
        ' Both a normal finish and any caught error reach this point and close with OK. Exit Sub
        ' paths skip it.
        Me.okayToClose_imprimio = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
#End Region

End Class
