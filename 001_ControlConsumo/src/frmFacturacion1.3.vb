' Windows Forms partial class that turns a bar or restaurant account into a printed invoice, or
' closes the form after printing a pre-bill. botonCerrar decides from style and format settings
' whether to print a pre-bill before closing with DialogResult.No. The print button either runs
' facturarComputarizada or hands off to facturarElectronicaBase. facturarComputarizada validates
' the customer, then resolves the active key for one or several configurations through ctlCodFac.
' It then takes an invoice number, generates the control code, saves the invoice and prints it, in
' that order. Form fields such as visitaID, _AgruparPagoID, _MontoTotal, autorizacion, miNIT and
' codigo1 are shared between these steps, and so is the global
' ControlConsumoLib.VariableGeneral.gConfiguracionID, which the method switches while it runs.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmFacturacion1
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Closes the form without invoicing, first printing a pre-bill when the configured invoice
    ''' format asks for one. Each exit sets okayToClose_imprimio before Close and reports
    ''' DialogResult.No to the caller, so the caller can tell it apart from a completed invoice,
    ''' which returns OK.
    ''' </summary>
    Public Sub botonCerrar()
        ' These two styles skip every format check and printing step and close at once.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.laTorteniaMilExcelent _
            Or ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.MiroVelBolivia Then
            okayToClose_imprimio = True
            Me.DialogResult = Windows.Forms.DialogResult.No
            Me.Close()
            Exit Sub
        End If


        Dim x1 As ControlConsumoLib.ctlConfiguraciones = New ControlConsumoLib.ctlConfiguraciones
        ' The returned count picks the branch below: 2 prints a full pre-bill, 1 prints an account
        ' total only in some cases, and any other value prints nothing.
        Dim i_cuentasFormatoFactura As Integer = x1.devolverCuentaFormatoFactura1
        Dim okay As Boolean = False


        ' With either large-format flag set, no pre-bill is printed here and the form just closes.
        If ConfigToptech.configuration.gFormatoFacturaGrande = True _
            Or ConfigToptech.configuration.gSoloFacturacionGrande = True Then
            okayToClose_imprimio = True
            Me.DialogResult = Windows.Forms.DialogResult.No
            Me.Close()

            Exit Sub
        End If


        If i_cuentasFormatoFactura = 2 Then
            Dim sNroFactura As String = ""
            Dim faltaNroFactura As Boolean = False
            Dim ctlImp As ControlConsumoLib.ctlImpresoras = New ControlConsumoLib.ctlImpresoras
            Dim formatImpresion As Integer = 0
            Dim codigoPuntoVenta As Integer = 0
            Dim nroFactura As Integer


            ' Type 2 reads the print format and point-of-sale code from the active electronic
            ' configuration. Any other type leaves formatImpresion at 0, so the small-format
            ' branch below is never taken for it.
            If ConfigToptech.configuration.gTipoFacturacion = 2 Then
                Dim ctlFactElect As ControlConsumoLib.clsFactElecConfig = New ControlConsumoLib.clsFactElecConfig
                ctlFactElect.devolverDatosSiTokenActivo1()
                formatImpresion = ctlFactElect.FormatoImpresion
                codigoPuntoVenta = ctlFactElect.CodigoPuntoVenta
            Else
                ' For non-electronic invoicing a valid key for today is still required. It fills
                ' autorizacion, miNIT and _fechaLimiteEmision for the printout, and the pre-bill
                ' number is fixed at 1.
                If Me.ctlCodFac.DevolverCodigoActivo(Today, sNroFactura, autorizacion, miNIT, _fechaLimiteEmision, False) Then
                    nroFactura = 1
                Else
                    ' Without an active key nothing is printed, but the form still closes with No,
                    ' the same result as a normal close.
                    MsgBox("No hay llave activa, Por favor revise la vigencia de la llave")
                    okayToClose_imprimio = True
                    Me.DialogResult = Windows.Forms.DialogResult.No
                    Me.Close()
                    Exit Sub
                End If
            End If

            If formatImpresion = 1 Then
                ' The pre-bill uses the placeholder name and NIT, not what was typed. An empty
                ' string returned from the small-format printer counts as success.
                Dim fact = ControlConsumoLib.ImprimiendoComandas.printFacturaFormatoPequeno(nroFactura, miNIT, ControlConsumoLib.VariableGeneral._SinNombre2, ControlConsumoLib.VariableGeneral._sinNit2, autorizacion, _NroOrden, visitaID, _AgruparPagoID, "Bs.", _MontoTotal, codigo1, _fechaLimiteEmision, Today, ctlImp.DevolverImprimirFacturaFisico, _observacion, _meseroId, codigoPuntoVenta, _Visitas, 1, formatImpresion)
                If fact = "" Then
                    okay = True
                End If
            Else
                ' These five styles use the second layout; every other style uses
                ' printCuentaNewFormat with the same arguments.
                If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Camino_olimpico_2 _
                    Or ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.libreria_ralrevik _
                    Or ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.casa_terapia_ocupacional _
                    Or ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Alondras _
                    Or ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Camino_olimpico_3 Then
                    okay = ControlConsumoLib.ImprimiendoComandas.printCuentaNewFormat2(miNIT, ControlConsumoLib.VariableGeneral._SinNombre2, ControlConsumoLib.VariableGeneral._sinNit2, autorizacion, _NroOrden, visitaID, _AgruparPagoID, "Bs.", _MontoTotal, codigo1, _fechaLimiteEmision, Date.Now, False, ctlImp.DevolverImprimirFacturaFisico, Nothing, False)
                Else
                    okay = ControlConsumoLib.ImprimiendoComandas.printCuentaNewFormat(miNIT, ControlConsumoLib.VariableGeneral._SinNombre2, ControlConsumoLib.VariableGeneral._sinNit2, autorizacion, _NroOrden, visitaID, _AgruparPagoID, "Bs.", _MontoTotal, codigo1, _fechaLimiteEmision, Date.Now, False, ctlImp.DevolverImprimirFacturaFisico, Nothing, False)
                End If
            End If


        ElseIf i_cuentasFormatoFactura = 1 Then
            ' Format 1 prints the account total only for table 1 or for the three listed styles;
            ' any other table closes without printing.
            If _mesaId = 1 Or ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.CasaCultura _
                Or ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Goc _
                Or ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.MuseoEtnografico Then

                Dim ctlDC As ControlConsumoLib.ctlDetalleCuenta = New ControlConsumoLib.ctlDetalleCuenta
                ' Builds the account detail for this visit with a second argument of 0, passing
                ' the observation and the phone box text for the printout.
                okay = ControlConsumoLib.ImprimiendoComandas.printCuentaTotalFactura(ctlDC.ToReturnCuentaTotalFromVisitaFacturacion(visitaID, 0), "", "", True, _NroOrden, visitaID, False, _observacion, txtCel.Text)
            Else

            End If


        End If

        okayToClose_imprimio = True
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()

    End Sub

    ''' <summary>
    ''' Routes the print button by invoicing type. Type 1 is computarized invoicing on paper
    ''' (digital False); every other type goes to the electronic path. Any exception that escapes is
    ''' shown in a message box, and the form stays open.
    ''' </summary>
    Private Sub butImprimirCuenta_Click(sender As System.Object, e As System.EventArgs) Handles butImprimirFactura.Click
        Try
            If ConfigToptech.configuration.gTipoFacturacion = 1 Then
                facturarComputarizada(False)
            Else
                facturarElectronicaBase()

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Issues one computarized invoice, or one per configuration when the account mixes
    ''' configurations, and then prints it. The order matters: validation, the active key, the
    ''' number, the control code, the database insert, then printing. Each failure after a number is
    ''' taken writes the counter back one step so the number can be reused. tipoFacturaID 1 tags
    ''' every lookup, annulment and insert made here.
    ''' </summary>
    Public Sub facturarComputarizada(ByVal digital As Boolean)
        Dim tipoFacturaID As Integer = 1
        Try
            ' The NIT is trimmed first, so the blacklist, placeholder and length checks below all
            ' see the same value.
            txtNit.Text = txtNit.Text.Trim
            Dim ctlBlack As ctlBlackList = New ctlBlackList
            ' Any positive count from the blacklist check blocks invoicing before anything is
            ' written.
            If ctlBlack.VerificarNIT(txtNit.Text) > 0 Then
                MsgBox("Ese nit esta en la lista negra, no se puede facturar.")
                Exit Sub
            End If

            Dim fechaHora As Date
            ' The date picker is only honoured when visible; otherwise the invoice is dated now.
            If dtpFecha.Visible = True Then
                fechaHora = Me.dtpFecha.Value
            Else
                fechaHora = Date.Now
            End If

            ' Drops the milliseconds, so for example 12:30:45.678 becomes 12:30:45.000. The
            ' ordering check, the control code date and the saved invoice then all use the same
            ' whole-second timestamp.
            fechaHora = fechaHora.AddMilliseconds(fechaHora.Millisecond * -1)

            Dim ctlFac As ControlConsumoLib.ctlFacturas = New ControlConsumoLib.ctlFacturas
            ' Refuses to issue an invoice dated earlier than one already issued, which keeps
            ' numbers and dates in step.
            If ctlFac.HayFacturasDespuesDeFecha(fechaHora) Then
                MsgBox("Hay facturas despues de esta fecha, verificar fecha")
                Exit Sub
            End If

            'verificando que la clave este activa
            Dim llave As String = ""


            ' An empty NIT or "0" becomes the placeholder NIT. With no name typed, the placeholder
            ' name follows on the next check.
            If txtNit.Text.Length = 0 Or txtNit.Text = "0" Then
                txtNit.Text = ControlConsumoLib.VariableGeneral._sinNit2
            End If
            If txtNit.Text = ControlConsumoLib.VariableGeneral._sinNit2 And cboNombre.Text.Length = 0 Then
                cboNombre.Text = ControlConsumoLib.VariableGeneral._SinNombre2

            End If

            'validando nit y nombre vacio
            If (txtNit.Text = ControlConsumoLib.VariableGeneral._sinNit2 Or cboNombre.Text = ControlConsumoLib.VariableGeneral._SinNombre2 Or cboNombre.Text.Length = 0) _
                And CDbl(_MontoTotal) >= 1000 Then
                If _fromKiosko = False Then
                    MsgBox("Cuando la factura es mayor a 1000 Bs es obligatorio ponerle nombre")
                    Exit Sub
                End If
            End If

            ' The button is hidden so it cannot be pressed again while the invoice is made.
            ' Failure paths that allow a retry make it visible again.
            butImprimirFactura.Visible = False
            Me.Refresh()

            If cboNombre.Text.Trim.Length = 0 Then
                Dim ctlFact As ControlConsumoLib.ctlFacturas = New ControlConsumoLib.ctlFacturas
                Dim idCliente As Integer
                ' With no name typed, asks for stored name, email and phone for this NIT. If the
                ' name box is still blank afterwards, the placeholder name is used.
                ctlFact.getUltimoNombreEmailTelefonoPorNIT(txtNit.Text, cboNombre.Text, txtCorreo.Text, txtCel.Text, idCliente)
                If cboNombre.Text.Trim.Length = 0 Then
                    cboNombre.Text = ControlConsumoLib.VariableGeneral._SinNombre2

                End If
            End If

            ' Every single quote in the name becomes a backtick before the name is saved and
            ' printed.
            cboNombre.Text = cboNombre.Text.Replace("'", "`")

            Dim okay As Boolean
            okay = False
            Dim numeroFactura As Integer
            Dim completeNit As String
            Dim completeName As String
            ' completeNit and completeName are the values saved, encoded and printed from here on.
            completeNit = If(txtNit.Text.Length = 0, ControlConsumoLib.VariableGeneral._sinNit2, txtNit.Text)
            completeName = If(cboNombre.Text.Length = 0, ControlConsumoLib.VariableGeneral._SinNombre2, cboNombre.Text)

            Dim faltaNumeroFactura As Boolean = False

            Dim ctlDC As ControlConsumoLib.ctlDetalleCuenta = New ControlConsumoLib.ctlDetalleCuenta

            Dim dtConfigs As DataTable = New DataTable
            Dim secuenciaSectoresDosif As Boolean = False

            ' visitaID 0 means a grouped payment, so configurations are looked up by
            ' _AgruparPagoID instead of by visit.
            If visitaID = 0 Then
                dtConfigs = ctlDC.TieneDiferentesDosificacionesAgrupadorIDYsectores(_AgruparPagoID)
            Else
                dtConfigs = ctlDC.TieneDiferentesDosificacionesYsectores(visitaID)
            End If

            ' Kiosk and large-format modes ignore mixed configurations. Clearing the rows sends
            ' them to the no-rows branch, which uses the current gConfiguracionID.
            If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Kiosko _
                Or ConfigToptech.configuration.gFormatoFacturaGrande _
                Or ConfigToptech.configuration.gSoloFacturacionGrande Then
                dtConfigs.Rows.Clear()
            End If

            ' More than one configuration means one physical invoice per configuration. Each one
            ' is saved through SaveFacturaFisicaFSV with its own key, amount and ICE, and the
            ' method then closes with OK without reaching the single-invoice steps.
            If dtConfigs.Rows.Count > 1 Then

                Dim ctlImp As ControlConsumoLib.ctlImpresoras = New ControlConsumoLib.ctlImpresoras

                Dim formato As String
                Dim lote As String = ""
                ' The global configuration is switched per row, so its starting value is kept and
                ' restored when a replacement is declined, after a save error and after the loop
                ' finishes.
                Dim configuracionOriginal As Integer = ControlConsumoLib.VariableGeneral.gConfiguracionID

                For i = 0 To dtConfigs.Rows.Count - 1
                    ' The first column of each row holds the configuration id. Later lookups in
                    ' this iteration read it from the global.
                    ControlConsumoLib.VariableGeneral.gConfiguracionID = dtConfigs.Rows(i)(0)
                    ' Looks up the active key for the invoice date under the current
                    ' configuration. The key, authorization, issuer NIT and emission limit it
                    ' returns through its arguments are used for this configuration's invoice.
                    If Me.ctlCodFac.DevolverCodigoActivo(fechaHora, llave, autorizacion, miNIT, _fechaLimiteEmision, faltaNumeroFactura) Then
                    Else
                        MsgBox("No hay llave activa, Por favor revise la vigencia de la llave")
                        okayToClose_imprimio = True

                        Me.DialogResult = Windows.Forms.DialogResult.No
                        Me.Close()
                        Exit Sub

                    End If

                    ' Printer target for the saved invoice, fetched again for each configuration.
                    formato = ctlImp.DevolverImprimirFacturaFisico()


                    ' Only the account lines that belong to this configuration and invoice type go
                    ' into this invoice.
                    Dim dtDetalle As DataTable = ctlDC.ToReturnCuentaTotalFromVisitaFacturacionYconfiguracion(visitaID, ControlConsumoLib.VariableGeneral.gConfiguracionID, tipoFacturaID)
                    Dim ctlDCI As ControlConsumoLib.ctlDetalleCuentaIntermediaria = New ControlConsumoLib.ctlDetalleCuentaIntermediaria
                    Dim ctlFacts As ControlConsumoLib.ctlFacturas = New ControlConsumoLib.ctlFacturas
                    Dim fueAnulada As Boolean = False
                    ' A positive result is the number of an invoice this visit already has. The
                    ' same instance keeps that invoice's id for GetFacturaID, so the annulment
                    ' below must use ctlFacts.
                    Dim nroFactExistente As Integer = ctlFacts.visitatieneFactura(visitaID, fueAnulada, tipoFacturaID)
                    If nroFactExistente > 0 Then
                        Dim msgb As MsgBoxResult = MsgBox("Esta cuenta ya tiene una factura con el nro " & nroFactExistente & ", desea anularla y crear una nueva?", MsgBoxStyle.YesNo, " con factura ")
                        If msgb = MsgBoxResult.Yes Then
                            Dim ctlAnularfact As ControlConsumoLib.clsAnularFacturas = New ControlConsumoLib.clsAnularFacturas
                            ' Annuls the existing invoice before saving the replacement. Declining
                            ' restores the configuration and leaves the method without saving
                            ' anything.
                            ctlAnularfact.AnularFactura1(ctlFacts.GetFacturaID, True, Date.Now, True, _meseroId, "Esta cuenta tiene una nueva factura", fueAnulada, 2, tipoFacturaID)

                            ' Amount and ICE are recomputed for this configuration only. lote is
                            ' passed by reference and comes back non-empty when the save failed.
                            ctlDCI.SaveFacturaFisicaFSV(completeNit, completeName,
                                                        ctlDC.ReturnMontoTotalVisitaYconfiguracion(visitaID, ControlConsumoLib.VariableGeneral.gConfiguracionID, tipoFacturaID),
                                                       ctlDC.ReturnICEVisitaYconfiguracion1(visitaID, ControlConsumoLib.VariableGeneral.gConfiguracionID, _AgruparPagoID, tipoFacturaID), visitaID, formato, dtDetalle, lote, 0, 0, _meseroId)
                        Else
                            ControlConsumoLib.VariableGeneral.gConfiguracionID = configuracionOriginal
                            Exit Sub
                        End If
                    Else
                        ctlDCI.SaveFacturaFisicaFSV(completeNit, completeName,
                                                       ctlDC.ReturnMontoTotalVisitaYconfiguracion(visitaID, ControlConsumoLib.VariableGeneral.gConfiguracionID, tipoFacturaID),
                                                       ctlDC.ReturnICEVisitaYconfiguracion1(visitaID, ControlConsumoLib.VariableGeneral.gConfiguracionID, _AgruparPagoID, tipoFacturaID), visitaID, formato, dtDetalle, lote, 0, 0, _meseroId)
                    End If


                    ' A non-empty lote holds the error text. It is shown and logged, the print
                    ' button is restored, the close button is hidden, and the loop stops, so later
                    ' configurations are not saved.
                    If lote.Length > 0 Then
                        MsgBox("Error guardando la factura, hagala de nuevo. " & lote)
                        Dim logg_multifact = New ControlConsumoLib.clsLogg
                        logg_multifact.Insertar("Factura", lote, _meseroId)

                        butImprimirFactura.Visible = True
                        butClose.Visible = False
                        Me.Refresh()
                        ControlConsumoLib.VariableGeneral.gConfiguracionID = configuracionOriginal
                        Exit Sub

                    End If
                Next

                If lote.Length = 0 Then
                    okayToClose_imprimio = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If


                ControlConsumoLib.VariableGeneral.gConfiguracionID = configuracionOriginal
                Exit Sub
            ElseIf dtConfigs.Rows.Count > 0 Then

                ' With exactly one configuration, the global is set to it and left set, because
                ' the ICE lookup and printing below read it.
                ControlConsumoLib.VariableGeneral.gConfiguracionID = dtConfigs.Rows(0)(0)
                If Me.ctlCodFac.DevolverCodigoActivo(fechaHora, llave, autorizacion, miNIT, _fechaLimiteEmision, faltaNumeroFactura) Then
                Else
                    MsgBox("No hay llave activa, Por favor revise la vigencia de la llave")
                    okayToClose_imprimio = True
                    Me.DialogResult = Windows.Forms.DialogResult.No
                    Me.Close()
                    Exit Sub
                End If
            Else

                ' With no rows, the key is looked up under whatever configuration is already
                ' current.
                If Me.ctlCodFac.DevolverCodigoActivo(fechaHora, llave, autorizacion, miNIT, _fechaLimiteEmision, faltaNumeroFactura) Then

                Else
                    MsgBox("No hay llave activa, Por favor revise la vigencia de la llave")
                    okayToClose_imprimio = True
                    Me.DialogResult = Windows.Forms.DialogResult.No
                    Me.Close()
                    Exit Sub
                End If
            End If

            Dim ctlFacts0 As ControlConsumoLib.ctlFacturas = New ControlConsumoLib.ctlFacturas
            Dim fueAnulada0 As Boolean = False
            ' The single-invoice path checks for an existing invoice before taking a number.
            ' Declining is logged and exits, and no counter has changed yet.
            Dim nroFactExistente0 As Integer = ctlFacts0.visitatieneFactura(visitaID, fueAnulada0, tipoFacturaID)
            If nroFactExistente0 > 0 Then
                Dim msgb As MsgBoxResult = MsgBox("Esta cuenta ya tiene una factura con el nro " & nroFactExistente0 & ", desea anularla y crear una nueva?", MsgBoxStyle.YesNo, " con factura ")
                If msgb = MsgBoxResult.Yes Then
                    Dim ctlAnularfact As ControlConsumoLib.clsAnularFacturas = New ControlConsumoLib.clsAnularFacturas
                    ctlAnularfact.AnularFactura1(ctlFacts0.GetFacturaID, True, Date.Now, True, _meseroId, "Esta cuenta tiene una nueva factura", fueAnulada0, 2, tipoFacturaID)
                Else
                    Dim logg_nat_ = New ControlConsumoLib.clsLogg
                    logg_nat_.Insertar("Factura", "Cuenta " & visitaID & " ya tenia una factura", _meseroId)
                    Exit Sub
                End If
            End If

            ' The sector sequence check only runs for the placeholder NIT or a NIT of four
            ' characters or fewer: "1234" qualifies, "12345" does not.
            If txtNit.Text = ControlConsumoLib.VariableGeneral._sinNit2 Or txtNit.Text.Length <= 4 Then
                'verificando casos donde es posible que la secuencia de nro no es posible, para ahora solo en casos de s/n
                secuenciaSectoresDosif = Me.checkFacturaSecuencia(Me.ctlCodFac.GetCodigoID)
                If secuenciaSectoresDosif = True Then
                    ' Secondary counter path: read, add one, write back. A stored 57 gives invoice
                    ' 58 and leaves 58 stored.
                    numeroFactura = Me.ctlCodFac.DevolverNroFactura2

                    numeroFactura = numeroFactura + 1
                    ctlCodFac.ModificarNroFactura2(numeroFactura)
                Else
                    ' Otherwise the next number comes from the key's normal counter.
                    numeroFactura = Me.ctlCodFac.obtenerSgteNroFactura
                End If
            Else
                numeroFactura = Me.ctlCodFac.obtenerSgteNroFactura
            End If
            okay = True


            ' A number of 0 or less stops the process before any control code or insert.
            If okay = True And numeroFactura > 0 Then

            Else
                MsgBox("No consiguio asignar nro de factura")
                Exit Sub
            End If

            Dim iceTotal As Double = 0
            ' NZ turns a null ICE total into 0 for this visit or grouped payment under the current
            ' configuration.
            iceTotal = ControlConsumoLib.VariableGeneral.NZ(ctlDC.ReturnICEVisitaYconfiguracion1(visitaID, ControlConsumoLib.VariableGeneral.gConfiguracionID, _AgruparPagoID, tipoFacturaID), 0)


            Dim montoToFact As Double = 0


            Try
                Dim objCodControl As New ControlConsumoLib.CodigoControl
                ' Totals of zero or below are encoded as 0. Other totals are rounded to whole
                ' units with halves going up, so 100.5 becomes 101 and 100.49 becomes 100.
                If _MontoTotal <= 0 Then
                    montoToFact = 0
                Else
                    montoToFact = Math.Round(_MontoTotal, MidpointRounding.AwayFromZero)
                End If
                ' The control code takes the authorization, invoice number, customer NIT, the date
                ' as eight digits (year, month, day), the rounded amount and the key, so all of
                ' them must be settled before this call.
                codigo1 = objCodControl.generar1(autorizacion.ToString, numeroFactura.ToString, completeNit, fechaHora.ToString("yyyyMMdd"), montoToFact.ToString, llave)
            Catch ex As Exception
                ' If the code cannot be generated, the counter is moved back one and written
                ' through ModificarNroFactura1, so the number is reused on the next attempt. The
                ' failure is shown and logged with the machine name.
                numeroFactura = numeroFactura - 1
                ctlCodFac.ModificarNroFactura1(numeroFactura)

                MsgBox("Error generando el codigo, hagala de nuevo. " + ex.Message _
                  & vbCr & "Aut: " & autorizacion & ", Nro Fact: " & numeroFactura & ", Nit: " & completeNit _
                  & ", Monto: " & montoToFact & ", Llave: " & llave & ", Config: " & ControlConsumoLib.VariableGeneral.gConfiguracionID)

                Dim logg_del = New ControlConsumoLib.clsLogg
                logg_del.Insertar("Factura", "Error generando el codigo, " & numeroFactura & " con monto " & montoToFact & " de la maquina " & My.Computer.Name, _meseroId)

                butImprimirFactura.Visible = True
                Me.Refresh()
                Exit Sub
            End Try

            Try
                Dim desctoUlizadoPapit As Double = 0

                If visitaID > 0 Then
                    ' Discount used = list value minus what was paid or owed, over non-deleted
                    ' lines. For example, price 10 × quantity 3 = 30, with payments of 25 and
                    ' nothing owed, gives 5.
                    desctoUlizadoPapit = ControlConsumoLib.VariableGeneral.NZ(
                        ControlConsumoLib.BD.ConsultaVer("sum(PrecioUnit *Cantidad)-(sum(pago)+sum(debe)) as descuento ",
                                    "DetalleCuenta",
                                    "VisitaID = " & visitaID & " and Borrada = " & ControlConsumoLib.VariableGeneral.armarBolean(False)).Rows(0)(0), 0)
                Else
                    ' For grouped payments the lines are reached through Pagos joined on
                    ' DetalleCuentaID and filtered by _AgruparPagoID.
                    desctoUlizadoPapit = ControlConsumoLib.VariableGeneral.NZ(
                        ControlConsumoLib.BD.ConsultaVer("sum(PrecioUnit *Cantidad)-(sum(pago)+sum(debe)) as descuento ",
                                    "DetalleCuenta inner join Pagos on Pagos.DetalleCuentaID=DetalleCuenta.ID",
                                    "AgruparPagoID = " & _AgruparPagoID & " and Borrada = " & ControlConsumoLib.VariableGeneral.armarBolean(False)).Rows(0)(0), 0)

                End If
                ' A positive voucher discount is added on top of the computed one.
                If desctoVoucher > 0 Then
                    desctoUlizadoPapit += desctoVoucher
                End If


                ' Saves the invoice with the rounded-down timestamp, the number, the control code,
                ' the full unrounded total, ICE, the discount, whether the secondary counter was
                ' used, and the contact fields.
                okay = ctlFac.InsertarFactura(completeNit, completeName, fechaHora, numeroFactura, codigo1, _MontoTotal, iceTotal, visitaID, ctlCodFac.GetCodigoID, "", _AgruparPagoID, desctoUlizadoPapit, secuenciaSectoresDosif, 0.0,
                            txtCorreo.Text, txtComplemento.Text, txtCel.Text, 0, 1, 0, 0, tipoFacturaID)


                ' A failed insert moves the counter back one, logs the attempt and lets the user
                ' retry.
                If okay = False Then
                    numeroFactura = numeroFactura - 1
                    ctlCodFac.ModificarNroFactura1(numeroFactura)

                    Dim logg_del = New ControlConsumoLib.clsLogg
                    logg_del.Insertar("Factura", "Por alguna razon no se guardo esta factura " & numeroFactura & " con monto " & _MontoTotal & " de la maquina " & My.Computer.Name, _meseroId)

                    MsgBox("Por alguna razon no se guardo esta factura, intente de nuevo.")

                    butImprimirFactura.Visible = True
                    Me.Refresh()
                    Exit Sub
                End If

            Catch ex As Exception
                ' If the insert throws, the counter is only moved back when the normal counter was
                ' used; a number taken from the secondary counter is kept.
                If Not secuenciaSectoresDosif = True Then
                    numeroFactura = numeroFactura - 1
                    ctlCodFac.ModificarNroFactura1(numeroFactura)
                End If

                MsgBox("Error generando el codigo, hagalo de nuevo. " + ex.Message _
                  & vbCr & "Aut: " & autorizacion & ", Nro Fact: " & numeroFactura & ", Nit: " & completeNit _
                  & ", Monto: " & montoToFact & ", Llave: " & llave & ", Config: " & ControlConsumoLib.VariableGeneral.gConfiguracionID)


                butImprimirFactura.Visible = True
                butClose.Visible = False
                Me.Refresh()
                Exit Sub
            End Try

            'imprimir la factura
            Try

                ' Large format prints through clsFacturaGrande, passing the digital flag. Every
                ' other mode prints through printFacturaNewFormat to a printer chosen below.
                If ConfigToptech.configuration.gFormatoFacturaGrande = True Then
                    Dim comp As New clsFacturaGrande
                    comp.imprimirFSV(visitaID, _AgruparPagoID, numeroFactura, miNIT, completeName, completeNit, autorizacion.ToString, _MontoTotal, codigo1, _fechaLimiteEmision, fechaHora, _observacion, ControlConsumoLib.VariableGeneral.gConfiguracionID, digital, 0, _nombreCliente, True)

                Else
                    Dim ctlImp As ControlConsumoLib.ctlImpresoras = New ControlConsumoLib.ctlImpresoras

                    Dim formato As String
                    ' These two styles may redirect the invoice to a printer configured per visit
                    ' or per category. An empty override falls back to the default invoice
                    ' printer.
                    If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.LasAtarazanas Then

                        Dim ctlSalon As ControlConsumoLib.ctlSalones = New ControlConsumoLib.ctlSalones
                        Dim outputImpre As String = ctlSalon.devolverImpresoraFacturaOverrideXvisitaID(visitaID)
                        If outputImpre.Length > 0 Then
                            formato = outputImpre
                        Else
                            formato = ctlImp.DevolverImprimirFacturaFisico
                        End If
                    ElseIf ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.TheBBQ Then
                        Dim ctlSalon As ControlConsumoLib.ctlSalones = New ControlConsumoLib.ctlSalones
                        Dim outputImpre As String = ctlSalon.devolverImpresoraFacturaOverrideXCategoria(visitaID)
                        If outputImpre.Length > 0 Then
                            formato = outputImpre
                        Else
                            formato = ctlImp.DevolverImprimirFacturaFisico
                        End If
                    Else
                        formato = ctlImp.DevolverImprimirFacturaFisico
                    End If

                    ' For this style the observation is cleared on the form field itself, so it
                    ' stays empty for later use of the form too.
                    If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.plaza_del_madero Then _observacion = ""
                    ' The returned text is empty on success and otherwise shown. The change amount
                    ' is read from txtCambio, and if it is not numeric, CDbl throws into the print
                    ' catch below.
                    Dim errMsg As String = ControlConsumoLib.ImprimiendoComandas.printFacturaNewFormat(numeroFactura, miNIT, completeName, completeNit, autorizacion, _NroOrden,
                                                                         visitaID, _AgruparPagoID, "Bs.", _MontoTotal, iceTotal, codigo1, _fechaLimiteEmision, fechaHora,
                                                                       False, formato, Nothing, facturandoAnticipadamente,
                                                                       CDbl(txtCambio.Text), False, _observacion, 0, _meseroId, "", False, 0, _Visitas, 1, 0)

                    If errMsg.Length > 0 Then
                        MsgBox(errMsg)
                    End If

                    ' The optional second copy repeats the print with the ninth argument set to
                    ' True and no visit list.
                    If ctlconf.DevolverDobleFactura = True Then
                        Dim errMsg2 As String = ControlConsumoLib.ImprimiendoComandas.printFacturaNewFormat(numeroFactura, miNIT, completeName, completeNit, autorizacion, _NroOrden,
                                                                         visitaID, _AgruparPagoID, "Bs.", _MontoTotal, iceTotal, codigo1, _fechaLimiteEmision, fechaHora,
                                                                       True, formato, Nothing, facturandoAnticipadamente,
                                                                       CDbl(txtCambio.Text), False, _observacion, 0, _meseroId, "", False, 0, "", 1, 0)
                    End If

                    ' The optional backup repeats the print with the twentieth argument set to
                    ' True.
                    If ctlconf.DevolverFacturaBackupArchivo = True Then
                        Dim errMsg2 As String = ControlConsumoLib.ImprimiendoComandas.printFacturaNewFormat(numeroFactura, miNIT, completeName, completeNit, autorizacion, _NroOrden,
                                                                         visitaID, _AgruparPagoID, "Bs.", _MontoTotal, iceTotal, codigo1, _fechaLimiteEmision, fechaHora,
                                                                       False, formato, Nothing, facturandoAnticipadamente,
                                                                       CDbl(txtCambio.Text), True, _observacion, 0, _meseroId, "", False, 0, "", 1, 0)
                    End If

                End If

                If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.laTorteniaMilExcelent Then

                End If

            Catch ex As Exception
                ' Print failures only show a message. The invoice is already saved, and the form
                ' still closes with OK.
                MsgBox("Error imprimiendo factura. " + ex.Message)

            End Try

        Catch ex As Exception
            ' Exceptions caught here are shown, and execution then continues to the closing steps
            ' below.
            MsgBox("Comp. " + ex.Message)
        End Try

        ' DialogResult.OK tells the caller that an invoice was issued, unlike the No returned by
        ' botonCerrar and by the key-failure exits.
        okayToClose_imprimio = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub


End Class
