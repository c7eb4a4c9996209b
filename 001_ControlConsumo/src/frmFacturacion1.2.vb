' Prepares the invoice-capture form on load. It sets the thread culture to Bolivian formatting and
' adapts the layout to the configured billing type. For billing type 2 it refuses to open unless
' the emission flag allows it, then checks for an open contingency or tries to fetch a CUFD. It
' deducts voucher payments from _MontoTotal and prefills NIT, name, phone, email and document type
' from a take-away order, the client record and earlier invoices found by NIT or phone. Many
' branches depend on gStyleBoliches1 and on fields set before the form is shown, such as visitaID,
' _AgruparPagoID, _MontoTotal, _pagandoConCuenta and the kiosk fields.
Imports ControlConsumo.ComboSYBEMEX
Imports ReceptionSdk
Imports System.Linq
Imports System.Net.Mail
Imports ControlConsumoLib
Imports ControlConsumoLib.ctlFacturas
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports ControlConsumo.modfacturas
Imports System.Management
Imports System.ServiceModel
Imports System.Web
Imports System.Net
Imports System.Net.Mime.MediaTypeNames

Partial Public Class frmFacturacion1
    Inherits System.Windows.Forms.Form

    Private Sub frmFacturacion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try


            ' KeyPreview lets the form receive key events before the focused control does.
            Me.KeyPreview = True
            Dim appIcon As Icon = Me.Icon()
            PropiedadesGenerales.setIcon(appIcon)
            Me.Icon = appIcon

            ' Billing type 2 is the branch that uses the electronic-billing classes, and there the
            ' NIT box accepts up to 14 characters.
            If ConfigRennelor.configuration.gTipoFacturacion = 2 Then
                txtNit.MaxLength = 14
            End If

            ' The date, invoice number and its label start hidden, and only the contingency branch
            ' with motive 5 or higher shows them again.
            dtpFecha.Visible = False
            txtNroFact.Visible = False
            lblNroFact.Visible = False

            ' The culture is forced to es-BO with dd/MM/yyyy dates, comma decimals and dot
            ' grouping, so 1234.5 displays as "1.234,5". CDbl on txtCambio further down parses
            ' "12,50" as 12.5 under this culture.
            My.Application.ChangeCulture("es-BO")
            My.Application.ChangeUICulture("es-BO")
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
            System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."

            Dim cconf As New ControlConsumoLib.ctlConfiguraciones


            ' Tip button visibility comes from configuration first. Fast-food mode and the listed
            ' style codes then override it, so the last matching check wins.
            If cconf.devolverFacturarPropina() = False Then
                butPropina.Visible = False
            Else
                butPropina.Visible = True

            End If

            If ConfigRennelor.configuration.gComidaRapida = True Then
                butPropina.Visible = False
            End If

            If ConfigRennelor.configuration.gStyleBoliches1 = 324 Or ConfigRennelor.configuration.gStyleBoliches1 = 398 Or ConfigRennelor.configuration.gStyleBoliches1 = 497 Or ConfigRennelor.configuration.gStyleBoliches1 = 400 Or ConfigRennelor.configuration.gStyleBoliches1 = 483 Then
                butPropina.Visible = False
            End If

            If ConfigRennelor.configuration.gTipoFacturacion = 2 Then
                Dim cconfig As New ControlConsumoLib.ctlConfiguraciones
                _FacturaXWhatsapp = cconfig.devolverFacturaXWhatsapp()

                ' A gEmitirFacturaSiat value of 1 is the only one that lets billing continue. 0,
                ' 2, 3 and any other value show a reason, set DialogResult to No, close the form
                ' and leave Load through Exit Sub.
                If VariableGeneral.gEmitirFacturaSiat = 1 Then
                    'no hacer nada, facturar normal
                ElseIf VariableGeneral.gEmitirFacturaSiat = 0 Then
                    MsgBox("No podra emitir facturas hasta regularizar sus cuotas con Rennelor")

                    Me.DialogResult = Windows.Forms.DialogResult.No
                    Me.Close()
                    Exit Sub
                ElseIf VariableGeneral.gEmitirFacturaSiat = 2 Then
                    MsgBox("No podra emitir facturas porque su firma digital no esta vigente, contacte a su administrador")

                    Me.DialogResult = Windows.Forms.DialogResult.No
                    Me.Close()
                    Exit Sub
                ElseIf VariableGeneral.gEmitirFacturaSiat = 3 Then
                    MsgBox("No podra emitir facturas porque sus declaraciones juradas no estan declaradas, contacte a su administrador")

                    Me.DialogResult = Windows.Forms.DialogResult.No
                    Me.Close()
                    Exit Sub
                Else
                    MsgBox("No podra emitir facturas porque algo esta mal, contacte a su administrador!")

                    Me.DialogResult = Windows.Forms.DialogResult.No
                    Me.Close()
                    Exit Sub
                End If
                Try
                    ' Forces TLS 1.2 for the process-wide ServicePointManager before any
                    ' web-service call. A failure here is only shown, and loading goes on.
                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                Catch icc As Exception
                    MsgBox(icc.Message)
                End Try


                Dim conf As New ControlConsumoLib.clsFactElecConfig
                ' Loads the active token configuration. Print format 2 unchecks physical printing
                ' by default.
                conf.devolverDatosSiTokenActivo1()
                If conf.FormatoImpresion = 2 Then
                    chbImprimirFisico.Checked = False
                End If

                Dim clsConti As New ControlConsumoLib.clsFactElecContingencias
                Dim cuf As String = ""
                Dim clsObtenerCodigos As New ControlConsumoLib.clsFactElecObtencionCodigos(CInt(conf.CodigoAmbiente))
                Dim fechaInico As DateTime = Date.Now
                Dim codigoContingenciaCliente As String = ""


                ' The call returns a contingency ID greater than 0 when an offline contingency is
                ' open. After it, the code reads fechaInico, codigoContingenciaCliente and
                ' motivoEventoContingencia, expecting the call to have filled them.
                ContingenciaIDini = clsConti.checkearContingenciaFueraDeLinea("", fechaInico, codigoContingenciaCliente, motivoEventoContingencia, "", 0)


                If ContingenciaIDini > 0 Then
                    chbEnContingencia.Visible = True
                    fechaInicioContingenciaini = fechaInico
                    ' With motive 5 or higher, the date is set one minute after the contingency
                    ' start (for example, a 10:00 start gives 10:01). The number box is shown, and
                    ' the checkbox is checked and labelled with the CAFC code.
                    If motivoEventoContingencia >= 5 Then
                        dtpFecha.Value = fechaInico.AddMinutes(1)
                        dtpFecha.Visible = True
                        txtNroFact.Visible = True
                        lblNroFact.Visible = True


                        chbEnContingencia.Checked = True
                        chbEnContingencia.Text = "En Contingencia - CAFC " & codigoContingenciaCliente
                    End If
                Else
                    ' MiMenu is attached as the context menu only when the contingency checkbox
                    ' was not already visible.
                    If chbEnContingencia.Visible = False Then
                        Me.ContextMenuStrip = MiMenu
                    End If
                    chbEnContingencia.Visible = False


                    Dim motivoo As Integer = 0
                    ' If no CUFD can be obtained, the contingency checkbox is shown and checked so
                    ' the form reflects that state.
                    If clsObtenerCodigos.ObtenerCUFD(cuf, "", DateTime.Now, motivoo, False, False) = False Then
                        chbEnContingencia.Visible = True
                        chbEnContingencia.Checked = True

                    End If


                End If
            Else
                ' Other billing types get a shorter form (height 275) without the document-type
                ' group, complement, NIT lookup button, email and phone fields.
                Me.Height = 275
                gb1.Top = 5
                gbTipos.Visible = False

                txtComplemento.Visible = False
                butFindNitSIN.Visible = False
                lblCorreo.Visible = False
                txtCorreo.Visible = False
                lblCel.Visible = False
                txtCel.Visible = False

            End If

            Me.BackColor = PropiedadesGenerales.ColorFondo


            dtpFecha.Value = Date.Now
            If ConfigRennelor.configuration.gStyleBoliches1 = 271 Or ConfigRennelor.configuration.gStyleBoliches1 = 170 Or ConfigRennelor.configuration.gStyleBoliches1 = 259 Or ConfigRennelor.configuration.gStyleBoliches1 = 491 Or ConfigRennelor.configuration.gStyleBoliches1 = 511 Then
                cboCuentas.Visible = True
            End If


            ' The account combo is filled from ccuentas.DevolverActivaSinDolares. The preselected
            ' account is _pagandoConCuenta when it is positive, otherwise value 5 for style 491,
            ' otherwise the first item.
            If cboCuentas.Visible = True Then
                Dim ccuentas As New ControlConsumoLib.ctlCuentas



                PropiedadesGenerales.RellenarComboBox(cboCuentas, ccuentas.DevolverActivaSinDolares, False, "")

                If _pagandoConCuenta > 0 Then
                    cboCuentas.SelectedValue = _pagandoConCuenta
                Else
                    If ConfigRennelor.configuration.gStyleBoliches1 = 491 Then
                        cboCuentas.SelectedValue = 5
                    Else
                        cboCuentas.SelectedIndex = 0

                    End If
                End If
            End If
            ' The cancel button is visible for style 107 only.
            If ConfigRennelor.configuration.gStyleBoliches1 = 107 Then
                butCancelar.Visible = True
            Else
                butCancelar.Visible = False
            End If



            Dim cVisitaTipoEnvio As New ControlConsumoLib.ctlVisitas
            cVisitaTipoEnvio.SetID(visitaID)
            ' The visit's delivery type decides which voucher query runs below.
            Dim tipoEnvio As String = cVisitaTipoEnvio.DevolverTipoEnvio(visitaID)


            ' For styles 156 and 492 with a delivery type other than the literal checked here,
            ' this sums MontoBs of payments on accounts with ID above 3 whose name contains
            ' "Cupones". With a visit it counts only non-deleted detail lines; without one it uses
            ' the grouped payment. NZ turns a null sum into 0.
            If (ConfigRennelor.configuration.gStyleBoliches1 = 156 Or ConfigRennelor.configuration.gStyleBoliches1 = 492) And tipoEnvio <> "PEDIDOS YA" Then

                If visitaID > 0 Then

                    desctoVoucher = VariableGeneral.NZ(BD.ConsultaVer("sum(pagos.MontoBs) as MontoCupones", "(Pagos inner join Cuentas on Cuentas.CuentaID = Pagos.CuentaID)  " & _
                                                      "  inner join DetalleCuenta on DetalleCuenta.id= Pagos.DetalleCuentaID  ", "Cuentas.CuentaID>3 and DetalleCuenta.Borrada = " & _
                                                      VariableGeneral.armarBolean(False) & " and DetalleCuenta.VisitaID  = " & visitaID & " and cuentas.Nombre like '%Cupones%'").Rows(0)(0), 0)
                Else
                    desctoVoucher = VariableGeneral.NZ(BD.ConsultaVer("sum(pagos.MontoBs) as MontoCupones", "(Pagos inner join Cuentas on Cuentas.CuentaID = Pagos.CuentaID)  ", _
                                                  "Cuentas.CuentaID>3 and AgruparPagoID = " & _AgruparPagoID & " and cuentas.Nombre like '%Cupones%'").Rows(0)(0), 0)


                End If
                ' The voucher total is subtracted from the invoice total; for example, 100 with 30
                ' in vouchers becomes 70 in txtMonto.
                If desctoVoucher > 0 Then
                    _MontoTotal = _MontoTotal - desctoVoucher
                    txtMonto.Text = _MontoTotal
                End If
            ElseIf tipoEnvio = "PEDIDOS YA" Or tipoEnvio = "YAIGO" Then
                If visitaID > 0 Then
                    desctoVoucher = VariableGeneral.NZ(BD.ConsultaVer("sum(pagos.MontoBs) as MontoCupones", "((Pagos inner join Cuentas on Cuentas.CuentaID = Pagos.CuentaID) " & _
                                                      " inner join TipoEnvios on (TipoEnvios.CuponesCuentaID = Cuentas.CuentaID and TipoEnvios.Nombre like 'Pedidos Ya' ))  inner join DetalleCuenta on DetalleCuenta.id= Pagos.DetalleCuentaID  ",
                                                              "Cuentas.CuentaID>3 and DetalleCuenta.Borrada = " & _
                                                      VariableGeneral.armarBolean(False) & " and DetalleCuenta.VisitaID  = " & visitaID).Rows(0)(0), 0)

                Else
                    desctoVoucher = VariableGeneral.NZ(BD.ConsultaVer("sum(pagos.MontoBs) as MontoCupones", "((Pagos inner join Cuentas on Cuentas.CuentaID = Pagos.CuentaID) " & _
                                                      " inner join TipoEnvios on (TipoEnvios.CuponesCuentaID = Cuentas.CuentaID and TipoEnvios.Nombre like 'Pedidos Ya' ))",
                                                              "Cuentas.CuentaID>3 and AgruparPagoID = " & _AgruparPagoID).Rows(0)(0), 0)

                End If
                If desctoVoucher > 0 Then


                    _MontoTotal = _MontoTotal - desctoVoucher
                    txtMonto.Text = _MontoTotal
                    ' When descto is 0 the label is replaced, for example "Voucher: 30". Otherwise
                    ' the voucher is appended after the existing discount text.
                    If descto = 0 Then
                        lblDescuento.Text = "Voucher: " & desctoVoucher
                    Else
                        lblDescuento.Text &= "; Voucher: " & desctoVoucher

                    End If
                    lblDescuento.Visible = True
                End If
                ' A voucher that brings the total to 0 makes the invoice impossible, so the form
                ' is closed with DialogResult No.
                If _MontoTotal = 0 Then
                    MsgBox("No se puede emitir una factura de monto 0 por el descuento aplicado por el voucher de " & tipoEnvio)
                    Me.DialogResult = Windows.Forms.DialogResult.No
                    Me.Close()
                End If


            End If

            ' For styles 156 and 492 a zero total is refused whether or not a voucher caused it.
            If ConfigRennelor.configuration.gStyleBoliches1 = 156 Or ConfigRennelor.configuration.gStyleBoliches1 = 492 Then
                If _MontoTotal = 0 Then
                    MsgBox("No se puede emitir una factura de monto 0")

                    Me.DialogResult = Windows.Forms.DialogResult.No
                    Me.Close()
                End If
            End If

            Dim NombreCliente As String
            NombreCliente = ""

            ' Take-away orders supply the billing data. An empty NIT or "0" becomes _sinNit2, and
            ' a numeric NIT is copied as is. A non-numeric NIT switches the type to "Otro" and
            ' turns off numeric-only input before assigning the text, so the box accepts it.
            If _parallevarID > 0 Then
                _fromComboNombnre = True
                Dim cparallevar As New ControlConsumoLib.ctlParaLLevar
                cparallevar.SetParaLlevarID(_parallevarID)
                Dim parallevar As ControlConsumoLib.clsParaLLevar = cparallevar.LlenarClase
                If parallevar._NIT.Length = 0 Or parallevar._NIT = "0" Then
                    txtNit.Text = VariableGeneral._sinNit2

                Else
                    If IsNumeric(parallevar._NIT) = True Then
                        txtNit.Text = parallevar._NIT
                    Else
                        rbTipoOtro.Checked = True
                        txtNit.Numerico_EsNumerico = False
                        txtNit.Text = parallevar._NIT
                    End If

                End If
                ' Email and phone are skipped when the stored email starts with "userpy." or
                ' contains the delivery platform's name, since those are not the customer's own
                ' contacts.
                If parallevar.Email.ToLower.StartsWith("userpy.") = True Or parallevar.Email.ToLower.Contains("pedidosya") = True Then
                Else
                    txtCorreo.Text = parallevar.Email
                    txtCel.Text = parallevar._Telefono
                End If


                cboNombre.Text = parallevar._NombreFactura
            Else

                Dim cCliente As New ControlConsumoLib.ctlClientes

                Dim telefonoCliente As String = ""
                Dim correoCliente As String = ""
                Dim Nit As String = ""
                Dim nitcorreo As String = ""

                Dim nitCel As String = ""
                Dim tipoDocumento As Integer = 0
                ' Without a visit, client data is looked up by _ClientID; with a visit, it comes
                ' from the visit as of now.
                If visitaID = 0 Then
                    cCliente.ObtenerDatosNombreFacturaClientesID(NombreCliente, Nit, _ClientID, nitCel, nitcorreo, tipoDocumento)
                ElseIf visitaID > 0 Then

                    cCliente.ObtenerDatosClientesFactura(DateTime.Now, NombreCliente, Nit, _nombreCliente, visitaID, nitCel, nitcorreo, tipoDocumento)
                End If

                If Nit <> "" Then
                    txtNit.Text = Nit
                End If

                ' For a real NIT, the last invoice for that NIT supplies name, email, phone and
                ' document type. cboNombre.Text is passed by reference, so the name box can be
                ' filled by this call. A document type of 0 falls back to the client record's
                ' type. Codes map 1 CI, 2 foreign, 3 passport, 4 other and 5 NIT.
                If Nit <> "" And Nit <> VariableGeneral._sinNit2 Then

                    Dim cfacturas As New ControlConsumoLib.ctlFacturas

                    Dim tipoDocumentoselect As Integer
                    cfacturas.getUltimoNombreEmailTelefonoPorNIT(Nit, cboNombre.Text, correoCliente, telefonoCliente, tipoDocumentoselect)
                    If tipoDocumentoselect = 0 Then
                        tipoDocumentoselect = tipoDocumento
                    End If
                    Select Case tipoDocumentoselect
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



                    ' Gaps are filled only where a box is still empty, taking client-record values
                    ' first and last-invoice values second.
                    If cboNombre.Text = "" Then
                        cboNombre.Text = NombreCliente
                    End If
                    If txtCel.Text = "" Then
                        txtCel.Text = nitCel
                    End If
                    If txtCorreo.Text = "" Then
                        txtCorreo.Text = nitcorreo

                    End If

                    If txtCel.Text = "" Then
                        txtCel.Text = telefonoCliente
                    End If
                    If txtCorreo.Text = "" Then
                        txtCorreo.Text = correoCliente
                    End If
                    ' If the last-invoice name differs from the client record, the user can choose
                    ' the record. Yes overwrites name, phone, email and type with the record's
                    ' values even if those are empty.
                    If cboNombre.Text <> NombreCliente Then
                        Dim ress = MsgBox("El nombre de la ultima factura no coincide con el del kardex del cliente, desea usar el del kardex?", MsgBoxStyle.YesNo, " Revisar nombre ")
                        If ress = MsgBoxResult.Yes Then
                            cboNombre.Text = NombreCliente
                            txtCel.Text = nitCel
                            txtCorreo.Text = nitcorreo
                            Select Case tipoDocumento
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
                        End If
                    End If
                Else
                    ' Without a usable NIT, the name and document type come from the client
                    ' record. Phone and email are then filled only where still empty.
                    If NombreCliente <> "" Then

                        _fromComboNombnre = True
                        cboNombre.Text = NombreCliente
                    End If

                    Select Case tipoDocumento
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
                    If txtCel.Text = "" Then
                        txtCel.Text = telefonoCliente
                    End If
                    If txtCel.Text = "" Then
                        txtCel.Text = nitCel
                    End If
                    If txtCorreo.Text = "" Then
                        txtCorreo.Text = correoCliente
                    End If

                    If txtCorreo.Text = "" Then
                        txtCorreo.Text = nitcorreo

                    End If
                End If
            End If

            ' With no NIT but a phone of at least two characters, the last invoice for that phone
            ' is looked up. txtNit.Text is passed by reference, so the NIT box can be filled from
            ' it.
            If (txtNit.Text = "" Or txtNit.Text = VariableGeneral._sinNit2) And txtCel.Text.Length > 1 Then
                Dim cFacturas As New ControlConsumoLib.ctlFacturas


                Dim telefonoselect As String = ""
                Dim correoselect As String = ""
                Dim nitselect As String = ""
                Dim correoselect2 As String = ""

                Dim nitcorreoselect As String = ""
                Dim tipoDocumentoselect As Integer
                Dim tipoDocumento As Integer = 0
                Dim celularSelect As String = ""
                cFacturas.getUltimoNombreEmailNITPorCelular(txtCel.Text, cboNombre.Text, correoselect, txtNit.Text, tipoDocumentoselect)
                If tipoDocumentoselect = 0 Then
                    tipoDocumentoselect = tipoDocumento
                End If
                Select Case tipoDocumentoselect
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


                If cboNombre.Text = "" Then
                    cboNombre.Text = NombreCliente
                End If
                If txtCorreo.Text = "" Then
                    txtCorreo.Text = correoselect2
                End If
                If txtCorreo.Text = "" Then
                    txtCorreo.Text = correoselect
                End If
            End If
            ' A form opened with neither a visit nor a grouped payment has nothing to bill, so it
            ' is flagged and closed with DialogResult No.
            If visitaID = 0 And _AgruparPagoID = 0 Then
                MsgBox("algo llego mal, introduzca el pedido de nuevo")
                okayToClose_imprimio = True
                Me.DialogResult = Windows.Forms.DialogResult.No
                Me.Close()
            End If

            If ConfigRennelor.configuration.gStyleBoliches1 = 252 Then
                butClose.TabIndex = 1
            End If


            If ConfigRennelor.configuration.gStyleBoliches1 = 8 Then
                _NroOrden = 0
            End If
            ' Scans the open forms from last to first, so when several are named frmPoleDisplay,
            ' the lowest index is the one kept in frmPole. Any error here is ignored.
            Try
                Dim count = My.Application.OpenForms.Count
                For p = count - 1 To 0 Step -1
                    If My.Application.OpenForms.Item(p).Name = "frmPoleDisplay" Then
                        frmPole = My.Application.OpenForms.Item(p)
                    End If
                Next

                lblCambio.Visible = True
                txtCambio.Visible = True
            Catch vvv As Exception

            End Try
            ' A kiosk caller bills at once with the kiosk's NIT and name: computerized invoicing
            ' for type 1, electronic invoicing of _MontoTotal otherwise. The form then closes.
            If _fromKiosko = True Then
                txtNit.Text = _fromKioskoNit
                cboNombre.Text = _fromKioskoNombre
                If ConfigRennelor.configuration.gTipoFacturacion = 1 Then
                    facturarComputarizada(False)
                Else
                    facturarElectronica(_MontoTotal, 1, "")
                End If

                Me.Close()
            End If
            ' Focus goes to the NIT box when a NIT exists without a name. If either the NIT or the
            ' name has more than one character, the print button becomes first in tab order and
            ' takes focus.
            If txtNit.Text.Length > 1 And cboNombre.Text.Length = 0 Then
                _fromComboNombnre = False
                txtNit.Focus()
            Else
                If txtNit.Text.Length > 1 Or cboNombre.Text.Length > 1 Then
                    butImprimirFactura.TabIndex = 1
                    butImprimirFactura.Focus()
                End If
            End If
            If ConfigRennelor.configuration.gStyleBoliches1 = 252 Then
                butClose.TabIndex = 1
            End If
            If ConfigRennelor.configuration.gTipoFacturacion = 1 Then
                lblNit.Text = "NIT/CI"
            End If


            ' The change box is hidden when its text is negative or not numeric; for example,
            ' "-5,00" hides both the box and its label.
            If txtCambio.Text.Length > 0 Then
                If IsNumeric(txtCambio.Text) Then

                    Dim camb As Double = CDbl(txtCambio.Text)
                    If camb < 0 Then
                        txtCambio.Visible = False
                        lblCambio.Visible = False
                    End If

                Else
                    txtCambio.Visible = False
                    lblCambio.Visible = False
                End If
            End If

            ' Style -11 takes the document type from DeliveryApp.NIT_TYPE for the visit, and a
            ' null value becomes 1 (CI).
            If ConfigRennelor.configuration.gStyleBoliches1 = -11 Then
                Dim dat1 As DataTable = BD.ConsultaVer("select NIT_TYPE from DeliveryApp where visita_Id =" & visitaID)
                If dat1.Rows.Count > 0 Then
                    Dim tipoNit1 As Object = VariableGeneral.NZ(dat1.Rows(0)(0), 1)
                    Select Case tipoNit1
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
                End If


            End If

            ' Runs after every prefill so that delivery-platform placeholder emails, and the phone
            ' that came with them, never reach the invoice.
            If txtCorreo.Text.ToLower.StartsWith("userpy.") = True Or txtCorreo.Text.ToLower.Contains("pedidosya") = True Then

                txtCorreo.Text = ""
                txtCel.Text = ""
            End If
            Dim ccuentas2 As New ControlConsumoLib.ctlCuentas
            ' When the paying account requires an invoice, the close button is hidden and the
            ' payment flag is set, so the form cannot be dismissed without billing.
            If ccuentas2.esFacturaObligatoria(_pagandoConCuenta) = True Then

                pagandoConTarjetaUotro1 = True
                butClose.Visible = False
            Else
                butClose.Visible = True
            End If

            Dim cvisitas As New ControlConsumoLib.ctlVisitas
            cvisitas.SetID(visitaID)
            Dim tipoEnvio1 As String = cvisitas.DevolverTipoEnvio(visitaID)
            ' Delivery-platform visits set the same payment flag. For styles 500 and 317 they also
            ' hide the close button. When gPedidosYa is on, email and phone are cleared.
            If tipoEnvio1.ToUpper.Contains("PEDIDOS YA") = True Then
                pagandoConTarjetaUotro1 = True

                If ConfigRennelor.configuration.gStyleBoliches1 = 500 Or ConfigRennelor.configuration.gStyleBoliches1 = 317 Then
                    butClose.Visible = False

                End If
                If VariableGeneral.gPedidosYa = True Then

                    txtCorreo.Text = ""
                    txtCel.Text = ""
                End If

            End If
            If ConfigRennelor.configuration.gStyleBoliches1 = 172 Or ConfigRennelor.configuration.gStyleBoliches1 = 239 Or ConfigRennelor.configuration.gStyleBoliches1 = 164 Then
                butClose.Visible = False
            End If
            If ConfigRennelor.configuration.gStyleBoliches1 = 166 Then
                If _tipoUsuarioID <> 1 Then
                    butClose.Visible = False
                End If
            End If
            ' Style 358 appends the configuration version to the title, plus the public IP in
            ' remote mode.
            If ConfigRennelor.configuration.gStyleBoliches1 = 358 Then
                Dim confi As New ControlConsumoLib.ctlConfiguraciones
                Dim version As Integer = confi.devolverVersion
                If ConfigRennelor.configuration.gModo_Remoto Then
                    Me.Text = Me.Text & " " & ConfigRennelor.configuration._PublicIP & " - " & version
                Else
                    Me.Text = Me.Text & " - " & version
                End If
            End If

            If ConfigRennelor.configuration.gStyleBoliches1 = 172 Or ConfigRennelor.configuration.gStyleBoliches1 = 176 Then
                chbImprimirFisico.Checked = False
            End If

            If ConfigRennelor.configuration.gFormatoFacturaGrande Then
                chbImprimirFisico.Visible = False
            End If

            If ConfigRennelor.configuration.gStyleBoliches1 = 406 Or ConfigRennelor.configuration.gStyleBoliches1 = 548 Then
                chbImprimirFisico.Enabled = False
            End If

            ' Results from ResultadoQrupones fill phone, NIT and name only where those hold one
            ' character or less, so values found earlier are kept.
            If ResultadoQrupones Is Nothing Then

            Else
                If txtCel.Text.Length <= 1 Then

                    txtCel.Text = ResultadoQrupones.Celular
                End If
                If txtNit.Text.Length <= 1 Then

                    txtNit.Text = ResultadoQrupones.Nit
                End If
                If cboNombre.Text.Length <= 1 Then

                    cboNombre.Text = ResultadoQrupones.ClienteNombre
                End If
            End If


        Catch ex As Exception
            ' Any exception during loading is shown in a message box, and the form stays open with
            ' whatever was already set.
            MsgBox(ex.Message)
        End Try


    End Sub


    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Returning before MyBase.WndProc keeps the default handler from maximizing or restoring
        ' the window. All other messages go through normally.
        If m.Msg = &HA3 Then ' WM_NCLBUTTONDBLCLK
            ' Ignore double clicks on the window title bar
            Return
        End If
        MyBase.WndProc(m)


    End Sub


#Region "Botones"

    ''' <summary>
    ''' Closing is delegated to botonCerrar, which holds the close logic.
    ''' </summary>
    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butClose.Click


        botonCerrar()
    End Sub
#End Region


End Class
