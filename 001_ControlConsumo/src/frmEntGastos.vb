' Handles entering, editing or viewing one expense and, optionally, the invoice received for it.
' CargarDatos or CargarDatosID must run first: they fill the account, expense type, provider and
' staff combos, set the date pickers and put the current expense ID into ctlGas. Guardar validates
' the dates and invoice fields, saves the expense, then saves the invoice under the expense ID
' that ctlGas reports after the save. The window title sets the mode ("Insertar", "Modi", "Ver"),
' and invoice fields can be filled from a scanned QR, either a URL or pipe-separated text.
Imports ControlConsumo.PropiedadesGenerales
Imports ControlConsumoLib.VariableGeneral
Imports ConfigRennelor
Imports ConfigRennelor.configuration
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Threading.Tasks

Public Class frmEntGastos
    Inherits FrmAHeredarEnt2

    ''' <summary>
    ''' Holds the current expense ID: the loaders set it with SetGastoID, and Guardar reads
    ''' GetGastoID after saving to link the invoice and the printed receipt.
    ''' </summary>
    Private ReadOnly ctlGas As New ControlConsumoLib.ctlGastos
    Private ReadOnly ctlGas_Fact As New ControlConsumoLib.CtlGastos_Facturas
    Private ReadOnly ctlTip As New ControlConsumoLib.ctlTiposGastos
    Private ReadOnly ctlProv As New ControlConsumoLib.ctlProveedores
    ''' <summary>
    ''' Linked purchase ID, taken from the loaders and passed unchanged to GuardarGasto.
    ''' </summary>
    Dim compraID As Integer = 0
    ''' <summary>
    ''' When True, Guardar closes the dialog with OK after saving instead of clearing the form for
    ''' another entry.
    ''' </summary>
    Dim _desdeCompra As Boolean = False
    ''' <summary>
    ''' ID of the invoice row found by CargarDatosFactura; it stays 0 when there is none, and
    ''' Guardar hands it to ctlGas_Fact before saving the invoice.
    ''' </summary>
    Dim _GastoFacturaID As Integer = 0

    ''' <summary>
    ''' In an "Insertar" window, CargarDatos replaces the amount box with this value as its last
    ''' step, so callers must set it before calling CargarDatos.
    ''' </summary>
    Public _MontoTotal As Double = 0
    ''' <summary>
    ''' Set by CargarDatos and again whenever the provider combo changes; it is converted with CInt
    ''' before lookups.
    ''' </summary>
    Public _ProveedorID As Double = 0
    ''' <summary>
    ''' Written by Guardar with the typed amount; nothing in this form reads it back.
    ''' </summary>
    Public _EsPago As Double = 0
    ''' <summary>
    ''' True when no scheduled date is ticked, meaning the payment was made at once.
    ''' </summary>
    Public _PagoContado As Boolean

    ''' <summary>
    ''' Stops at the first failed check with a message box. The checks are: an account and an
    ''' expense type are chosen, the paid date is not in the future, and exactly one of the paid and
    ''' scheduled pickers is ticked. For example, both ticked is rejected, and neither ticked is
    ''' rejected.
    ''' </summary>
    Public Overrides Sub Guardar()
        Try

            is_Dirty = False

            ' A selected value of 0 counts as no account chosen.
            If cboCuentas.SelectedValue = 0 Then
                MsgBox("Seleccione una cuenta")
                Exit Sub
            End If
            If cboTipoGastoID.SelectedValue = 0 Then
                MsgBox("Seleccione un tipo de gasto")
                Exit Sub
            End If

            ' The future-date check only applies when the paid-date picker is ticked.
            If FechaSalidaDateTimePicker.Value > Now And FechaSalidaDateTimePicker.Checked = True Then
                MsgBox("No puede haber hecho un pago en el futuro, revise la fecha y hora del pago.")
                Exit Sub
            End If

            If FechaSalidaDateTimePicker.Checked = True And FechaProgramadaDateTimePicker.Checked = True Then
                MsgBox("No puede haber hecho el pago y tenerlo programado al mismo tiempo.")
                Exit Sub
            End If

            If FechaSalidaDateTimePicker.Checked = False And FechaProgramadaDateTimePicker.Checked = False Then
                MsgBox("Por lo menos debe programar el pago.")
                Exit Sub
            End If

            ' CDbl throws on a non-numeric amount; the outer Catch shows that message and nothing
            ' is saved.
            _EsPago = CDbl(MontoCuadroDeTexto.Text)

            If FechaProgramadaDateTimePicker.Checked = True Then
                _PagoContado = False
            Else
                _PagoContado = True
            End If

            ' Invoice checks run only when inserting, and not for two configured style values. NIT
            ' and invoice number must be non-blank and not "0". The duplicate lookup runs only
            ' when the authorization number has more than two characters, so an empty one, as left
            ' by the URL QR path, skips it.
            If Me.Text.Substring(0, 8) = "Insertar" And configuration.gStyleBoliches1 <> 191 And configuration.gStyleBoliches1 <> 302 Then
                If Me.RecibiFacturaCheckBox.Checked Then
                    If NitCuadroDeTexto.Text = "" Or NitCuadroDeTexto.Text = "0" Then
                        MsgBox("No puede dejar el nit en blanco")
                        Exit Sub
                    End If

                    If NroFacturaCuadroDeTexto.Text = "" Or NroFacturaCuadroDeTexto.Text = "0" Then
                        MsgBox("No puede dejar el Nro Factura en blanco")
                        Exit Sub
                    End If

                    If Me.txtNroAutorizacion.Text.ToString.Length > 2 Then
                        If ctlGas_Fact.ExisteFactura(Me.NitCuadroDeTexto.Text, CInt(NroFacturaCuadroDeTexto.Text), txtNroAutorizacion.Text) Then
                            MsgBox("Esta factura ya fue ingresada al sistema")
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' After this save, ctlGas.GetGastoID supplies the ID used for the invoice link and for
            ' the receipt.
            ctlGas.GuardarGasto(FechaSalidaDateTimePicker.Value, FechaProgramadaDateTimePicker.Value, FechaSalidaDateTimePicker.Checked, FechaProgramadaDateTimePicker.Checked, MontoCuadroDeTexto.Text, RecibiFacturaCheckBox.Checked, txtObservacion.Text, cboTipoGastoID.SelectedValue, compraID, cboPersonal.SelectedValue, cboTipoGastoID.Text, cboCuentas.SelectedValue, cboProveedorId.SelectedValue)

            If RecibiFacturaCheckBox.Checked = True Then
                ' Passes the existing invoice row ID, or 0 for a new invoice, before saving.
                ctlGas_Fact.SetGastos_FacturaID(_GastoFacturaID)
                ' The ICE, exempt and total boxes go through CDbl, so an empty box throws and is
                ' reported by the outer Catch.
                ctlGas_Fact.Guardar(NitCuadroDeTexto.Text, NombreCuadroDeTexto.Text, CInt(NroFacturaCuadroDeTexto.Text), txtNroAutorizacion.Text, CodigoCuadroDeTexto.Text.ToUpper, FechaFacturaDateTimePicker.Value, CDbl(txtImporte.Text), DescuentoCuadroDeTexto.Text, ctlGas.GetGastoID, CDbl(ICECuadroDeTexto.Text), CDbl(ExcentoCuadroDeTexto.Text), CDbl(txtMontoTotal.Text))
            End If

            'imprime recibo cuando es un pago y está al momento o programado
            If chbImprimir.Checked = True Then
                ' If the payment is paid now and this is an insert, style 283 prints a
                ' payment-order report and every other style prints a receipt stamped with the
                ' current time. Otherwise only style 282 prints, using the scheduled date.
                If FechaSalidaDateTimePicker.Checked = True And Me.Text.Substring(0, 8) = "Insertar" Then
                    If configuration.gStyleBoliches1 = 283 Then
                        Dim FrmOr As New FrmInforme
                        FrmOr.rptOrdenPago(ctlGas.GetGastoID, FechaSalidaDateTimePicker.Value, cboProveedorId.Text, cboCuentas.SelectedValue, MontoCuadroDeTexto.Text, txtObservacion.Text, cboTipoGastoID.Text)
                    Else
                        ControlConsumoLib.ImprimiendoComandas.printRecibo(cboPersonal.Text, CDbl(MontoCuadroDeTexto.Text), cboTipoGastoID.Text, txtObservacion.Text, Now, cboCuentas.Text, ctlGas.GetGastoID)

                    End If
                ElseIf configuration.gStyleBoliches1 = 282 Then
                    ControlConsumoLib.ImprimiendoComandas.printRecibo(cboPersonal.Text, CDbl(MontoCuadroDeTexto.Text), cboTipoGastoID.Text, txtObservacion.Text, FechaProgramadaDateTimePicker.Value, cboCuentas.Text, ctlGas.GetGastoID)
                End If
            End If

            ' Editing, coming from a purchase, or two configured style values close the window.
            ' Any other case reloads an empty form that keeps the chosen staff member.
            If Me.Text.Substring(0, 4) = "Modi" Or _desdeCompra Or configuration.gStyleBoliches1 = 389 Or configuration.gStyleBoliches1 = 268 Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                ' Reload values: expense ID 0, both dates Now with the paid date ticked, amount 0,
                ' account 0 and exchange rate 1. Because the dates are equal, CargarDatos takes
                ' its paid-date branch.
                CargarDatos(0, 0, Now, Now, True, False, 0, False, "", 0, 0, cboPersonal.SelectedValue, 0, False, 1, 0)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the form from the given values in a fixed order: provider lock, dates, text fields,
    ''' combo lists, selections, per-style locks, the turn check, and finally the insert amount.
    ''' Lists are filled before their selected values are set, so the selections can find their
    ''' entries.
    ''' </summary>
    Sub CargarDatos(ByVal Pos As Integer, ByVal GastoID As Integer, ByVal FechaSalida As DateTime, ByVal FechaProgramada As DateTime, ByVal FechaSalidaCh As Boolean, ByVal FechaProgramadaCh As Boolean, ByVal Monto As Double, ByVal RecibiFactura As Boolean, ByVal Observacion As String, ByVal TipoGastoID As String, ByVal compraID1 As Integer, ByVal personalID As Integer, ByVal cuentaID As String, ByVal desdeCompra As Boolean, ByVal tipocambio As Double, ByVal proveedorId As Integer)


        _ProveedorID = proveedorId
        _desdeCompra = desdeCompra
        ' Makes the following save and GetGastoID refer to this expense; 0 means a new one.
        ctlGas.SetGastoID(GastoID)

        ' A known provider locks the provider combo and both provider buttons.
        If proveedorId > 0 Then
            cboProveedorId.Enabled = False
            butProveedores.Enabled = False
            BtnBuscar.Enabled = False
        End If

        RellenarComboBox(cboProveedorId, ctlProv.devolverProveedoresPorNombreEmpresa, True)

        ' The scheduled date wins only when its date part is later than the paid date. For
        ' example, paid 10 May and scheduled 12 May ticks the scheduled picker, while equal days
        ' tick the paid picker.
        If FechaProgramada.Date > FechaSalida.Date Then
            FechaProgramadaDateTimePicker.Value = FechaProgramada
            FechaProgramadaDateTimePicker.Checked = True

            FechaSalidaDateTimePicker.Checked = False
        Else
            FechaSalidaDateTimePicker.Value = FechaSalida
            FechaSalidaDateTimePicker.Checked = True
            FechaProgramadaDateTimePicker.Checked = False

        End If


        MontoCuadroDeTexto.Text = Monto
        RecibiFacturaCheckBox.Checked = RecibiFactura

        'elcodigo para cargar la observacion
        compraID = compraID1

        txtTipoCambio.Text = tipocambio

        txtObservacion.Text = Observacion

        RellenarComboBox(cboCategoriaGasto, ctlTip.devolverSubTipos, True, "Todos")
        RellenarComboBox(cboTipoGastoID, ctlTip.devolverTiposGastosPorDescripcion, True)


        Dim ctlCuenta As New ControlConsumoLib.ctlCuentas
        Dim Turno As New ControlConsumoLib.clsTurnos

        ' An existing expense uses DevolverTodasCtas and loads its invoice. A new expense picks
        ' its account list from turn handling and the style value.
        If GastoID > 0 Then
            RellenarComboBox(cboCuentas, ctlCuenta.DevolverTodasCtas, True)
            CargarDatosFactura(GastoID)
        Else
            If configuration.gManejaTurnos = True Then
                ' With turns enabled, having no current turn or style 382 or 501 gives
                ' DevolverActivaMenosCajas, style 292 gives DevolverActivaSinDolares, and anything
                ' else gives DevolverActiva.
                If Turno.getInfoTurnoActual() = False Or configuration.gStyleBoliches1 = 382 Or configuration.gStyleBoliches1 = 501 Then

                    RellenarComboBox(cboCuentas, ctlCuenta.DevolverActivaMenosCajas, True)
                Else
                    If configuration.gStyleBoliches1 = 292 Then
                        RellenarComboBox(cboCuentas, ctlCuenta.DevolverActivaSinDolares, True)
                    Else
                        RellenarComboBox(cboCuentas, ctlCuenta.DevolverActiva, True)
                    End If

                End If
            Else
                RellenarComboBox(cboCuentas, ctlCuenta.DevolverActiva, True)
            End If
        End If

        ' Changing the account raises cboCuentas_SelectedValueChanged, which recomputes
        ' txtTipoCambio from the account's currency and can replace the tipocambio value written
        ' earlier.
        cboCuentas.SelectedValue = cuentaID
        ' Changing the provider raises cboProveedorId_SelectedIndexChanged, which loads the
        ' provider's NIT and name into the invoice fields.
        cboProveedorId.SelectedValue = proveedorId
        cboTipoGastoID.Text = TipoGastoID

        Dim mesero As New ControlConsumoLib.ctlMeseros
        RellenarComboBox(cboPersonal, mesero.devolverMeseros)
        cboPersonal.SelectedValue = personalID

        ' For every style except 107, the type "Compras" locks the type combo and hides the
        ' category filter.
        If configuration.gStyleBoliches1 <> 107 Then
            If TipoGastoID = "Compras" Then
                cboTipoGastoID.Enabled = False
                cboCategoriaGasto.Visible = False
                lblGasto.Visible = False
            End If
        End If

        ' Styles 389 and 268 lock or hide most editing controls and the scheduled picker.
        If configuration.gStyleBoliches1 = 389 Or configuration.gStyleBoliches1 = 268 Then
            butProveedores.Visible = False
            BtnBuscar.Enabled = False
            cboCategoriaGasto.Enabled = False
            butTiposGastos.Visible = False
            FechaSalidaDateTimePicker.Enabled = False
            FechaProgramadaDateTimePicker.Visible = False
            RecibiFacturaCheckBox.Enabled = False
        End If

        ' The inner test runs unless the payment is paid and GastoPerteneceAlTurno accepts its
        ' date. A paid expense in account 1 to 4 then becomes view-only when there is no current
        ' turn or its turn differs from the current one. View-only is done by renaming the title
        ' "Ver".
        If (FechaSalidaCh And ctlGas.GastoPerteneceAlTurno(FechaSalida)) = False Then
            Dim clsMovimiento As New ControlConsumoLib.ctlMovimientos
            If (Turno.getInfoTurnoActual = False Or Turno.TurnoID <> clsMovimiento.DevolverTurnoXGastoID(GastoID)) And FechaSalidaCh And (cuentaID = 1 Or cuentaID = 2 Or cuentaID = 3 Or cuentaID = 4) Then
                MsgBox("Este pago no se hizo en el turno actual, no podra editarlo")
                Me.Text = "Ver"
            End If
        End If

        ' The tests are nested, so a "Ver" title never reaches the eight-character Substring.
        If Me.Text.Substring(0, 3) <> "Ver" Then
            If Me.Text.Substring(0, 8) = "Insertar" Then
                ' Runs after the amount was set from Monto; the amount's TextChanged handler
                ' copies this value into txtImporte as well.
                MontoCuadroDeTexto.Text = _MontoTotal
            End If
        End If
        ' Loading values raised change events, so the change flag is cleared at the end.
        is_Dirty = False
    End Sub

    ''' <summary>
    ''' Loads an expense by its ID from ctlGas.LlenarClase instead of from arguments. When GastoID
    ''' is 0, only the dates are set from fecha: a future date ticks the scheduled picker and any
    ''' other date ticks the paid picker, e.g. tomorrow is scheduled and today is paid. Both pickers
    ''' receive fecha.
    ''' </summary>
    Sub CargarDatosID(ByVal GastoID As Integer, ByVal meseroID As Integer, ByVal fecha As Date)
        ctlGas.SetGastoID(GastoID)
        Dim clsGastos As ControlConsumoLib.clsGastos = ctlGas.LlenarClase
        Dim mesero As New ControlConsumoLib.ctlMeseros
        Dim CtlCuenta As New ControlConsumoLib.ctlCuentas

        RellenarComboBox(cboPersonal, mesero.devolverMeseros)
        RellenarComboBox(cboTipoGastoID, ctlTip.devolverTiposGastosPorDescripcion, True)
        RellenarComboBox(cboCuentas, CtlCuenta.DevolverTodasCtas, True)
        ' A non-zero meseroID wins; when it is 0, an existing expense falls back to its stored
        ' staff member.
        cboPersonal.SelectedValue = meseroID


        If GastoID > 0 Then
            If meseroID = 0 Then cboPersonal.SelectedValue = clsGastos._PersonalID
            cboCuentas.SelectedValue = clsGastos._CuentaID
            cboTipoGastoID.SelectedValue = clsGastos._TipoGastoID
            FechaSalidaDateTimePicker.Value = clsGastos._FechaSalida
            FechaProgramadaDateTimePicker.Value = clsGastos._FechaProgramada
            FechaSalidaDateTimePicker.Checked = clsGastos._FechaSalidaCh
            FechaProgramadaDateTimePicker.Checked = clsGastos._FechaProgramadaCh
            MontoCuadroDeTexto.Text = clsGastos._Monto
            RecibiFacturaCheckBox.Checked = clsGastos._RecibiFactura
            compraID = clsGastos._CompraID
            txtObservacion.Text = clsGastos._Observacion
            If clsGastos._ProveedorID > 0 Then
                cboProveedorId.Enabled = False
                butProveedores.Enabled = False
                BtnBuscar.Enabled = False
            End If
            ' Type ID 1 locks the type combo and hides the category filter.
            If clsGastos._TipoGastoID = 1 Then
                cboTipoGastoID.Enabled = False
                cboCategoriaGasto.Visible = False
                lblGasto.Visible = False
            End If

            ' This loader fills the provider list only for existing expenses.
            RellenarComboBox(cboProveedorId, ctlProv.devolverProveedoresPorNombreEmpresa, True)
            cboProveedorId.SelectedValue = clsGastos._ProveedorID
            CargarDatosFactura(GastoID)
        Else
            If fecha > Today Then
                FechaProgramadaDateTimePicker.Checked = True
            Else
                FechaSalidaDateTimePicker.Checked = True
            End If
            FechaSalidaDateTimePicker.Value = fecha
            FechaProgramadaDateTimePicker.Value = fecha
        End If
    End Sub


    ''' <summary>
    ''' Opens the new-type dialog, refills the type list and selects its last entry.
    ''' </summary>
    Private Sub butTiposGastos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTiposGastos.Click
        Dim FrmTipoGas As New frmEntTiposGastos
        FrmTipoGas.CargarDatos(0, 0, "", "", True, "")
        FrmTipoGas.Text = "Insertar Tipos de Gastos"
        FrmTipoGas.ShowDialog()
        RellenarComboBox(cboTipoGastoID, ctlTip.devolverTiposGastosPorDescripcion)
        cboTipoGastoID.SelectedIndex = cboTipoGastoID.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Hooks change tracking. Three style values turn printing off by default. The reprint button
    ''' is hidden when the title starts with "Ins" and enabled otherwise.
    ''' </summary>
    Private Sub frmEntGastos_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        AddDirtyEvent(Me)
        If configuration.gStyleBoliches1 = 194 Or configuration.gStyleBoliches1 = 18 Or configuration.gStyleBoliches1 = 290 Then
            Me.chbImprimir.Checked = False
        End If
        If Me.Text.Substring(0, 3) = "Ins" Then
            Me.ButImprimir.Visible = False
        Else
            Me.ButImprimir.Enabled = True
        End If
    End Sub

    Private Sub cboCuentas_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCuentas.SelectedValueChanged
        ' While a bound combo is being filled, SelectedValue can be a DataRowView; that case and
        ' Nothing are skipped.
        If TypeOf cboCuentas.SelectedValue Is System.Data.DataRowView Then Exit Sub
        If cboCuentas.SelectedValue Is Nothing Then Exit Sub
        Dim ctlMon As New ControlConsumoLib.ctlCuentas
        Dim ClsTipoCmb As New ControlConsumoLib.clsTipoCambio
        ' Currency 0 gives rate 1 and shows the "Bs" label. Any other currency takes the rate from
        ' clsTipoCambio and shows the dollar label, the rate and the converted total.
        txtTipoCambio.Text = If(ctlMon.devolverMonedaCuentaID(cboCuentas.SelectedValue) = 0, 1, ClsTipoCmb.returnTipoCambio())

        If ctlMon.devolverMonedaCuentaID(cboCuentas.SelectedValue) <> 0 Then
            lbBs.Visible = False
            LbDol.Visible = True
            txtTipoCambio.Visible = True
            Label3.Visible = True
            TotalCuadroTexto.Visible = True
        Else
            lbBs.Visible = True
            LbDol.Visible = False
            txtTipoCambio.Visible = False
            Label3.Visible = False
            TotalCuadroTexto.Visible = False
        End If


        ' Converted total is amount times rate, e.g. 100 × 7 = 700.
        If MontoCuadroDeTexto.Text <> "" And txtTipoCambio.Text <> "" Then TotalCuadroTexto.Text = Convert.ToDouble(MontoCuadroDeTexto.Text) * Convert.ToDouble(txtTipoCambio.Text)

    End Sub

    ''' <summary>
    ''' Mirrors the amount into the invoice amount, which also triggers the invoice-total handler,
    ''' and updates the converted total.
    ''' </summary>
    Private Sub MontoCuadroDeTexto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MontoCuadroDeTexto.TextChanged
        txtImporte.Text = MontoCuadroDeTexto.Text

        If MontoCuadroDeTexto.Text <> "" And txtTipoCambio.Text <> "" Then TotalCuadroTexto.Text = Convert.ToDouble(MontoCuadroDeTexto.Text) * Convert.ToDouble(txtTipoCambio.Text)
    End Sub

    ''' <summary>
    ''' Widens the window to 858 to show the invoice group, or narrows it to 450; the height stays
    ''' 470.
    ''' </summary>
    Private Sub RecibiFacturaCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecibiFacturaCheckBox.CheckedChanged
        If RecibiFacturaCheckBox.Checked Then
            Me.Width = 858
            Me.Height = 470
            txtImporte.Text = MontoCuadroDeTexto.Text
            GroupBox1.Visible = True

        Else
            GroupBox1.Visible = False
            Me.Width = 450
            Me.Height = 470
        End If
    End Sub

    ''' <summary>
    ''' Reads the first invoice row for the expense and keeps its ID so saving updates that row.
    ''' Nothing changes when there are no rows. Only MontoFacturado goes through NZ with default 0.
    ''' </summary>
    Private Sub CargarDatosFactura(ByVal idGasto As Integer)
        Dim dt As DataTable = ctlGas_Fact.DevolverFastos_Facturas(idGasto)
        If dt.Rows.Count > 0 Then
            _GastoFacturaID = dt.Rows(0).Item("Gastos_FacturaID")
            NitCuadroDeTexto.Text = dt.Rows(0).Item("Nit")
            NombreCuadroDeTexto.Text = dt.Rows(0).Item("Nombre")
            NroFacturaCuadroDeTexto.Text = dt.Rows(0).Item("NroFactura")
            txtNroAutorizacion.Text = dt.Rows(0).Item("NroAutorizacion")
            CodigoCuadroDeTexto.Text = dt.Rows(0).Item("Codigo")
            FechaFacturaDateTimePicker.Value = dt.Rows(0).Item("Fecha")
            txtImporte.Text = NZ(dt.Rows(0).Item("MontoFacturado"), 0)
            DescuentoCuadroDeTexto.Text = dt.Rows(0).Item("Descuento")
            ICECuadroDeTexto.Text = dt.Rows(0).Item("ICE")
            ExcentoCuadroDeTexto.Text = dt.Rows(0).Item("Excento")
            txtMontoTotal.Text = dt.Rows(0).Item("MontoTotal")
        End If
    End Sub

    Private Sub cboGasto_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategoriaGasto.SelectedValueChanged
        If TypeOf cboCategoriaGasto.SelectedValue Is System.Data.DataRowView Then Exit Sub
        If cboCategoriaGasto.SelectedValue Is Nothing Then Exit Sub
        Try
            If cboCategoriaGasto.Text <> "Todos" Then
                RellenarComboBox(cboTipoGastoID, ctlTip.devolverTiposGastosPorDescripcionFiltrado(cboCategoriaGasto.Text), True)
            Else
                RellenarComboBox(cboTipoGastoID, ctlTip.devolverTiposGastosPorDescripcion, True)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Total is invoice amount plus discount, e.g. 100 + 5 = 105. It is recomputed when any of the
    ''' four boxes change, but only when all four are non-empty. ICE and exempt must be filled yet
    ''' are not added. A parse error leaves the previous total.
    ''' </summary>
    Private Sub DescuentoCuadroDeTexto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles DescuentoCuadroDeTexto.TextChanged, txtImporte.TextChanged, ICECuadroDeTexto.TextChanged, ExcentoCuadroDeTexto.TextChanged
        Try
            If Me.DescuentoCuadroDeTexto.Text.Length > 0 And txtImporte.Text.Length > 0 And Me.ICECuadroDeTexto.Text.Length > 0 And ExcentoCuadroDeTexto.Text.Length > 0 Then
                txtMontoTotal.Text = Convert.ToDouble(txtImporte.Text) + Convert.ToDouble(DescuentoCuadroDeTexto.Text)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shape of the JSON returned for a QR URL; every value is a string, and JsonConvert matches
    ''' keys to property names.
    ''' </summary>
    Public Class clsResultadoJson
        Public Property nit_emisor As String
        Public Property punto_venta As String
        Public Property codigo_cliente As String
        Public Property cliente As String
        Public Property nit_ci_cex As String
        Public Property estado As String
        Public Property items As List(Of Item)
        Public Property numero_factura As String
        Public Property fecha_emision As String
        Public Property subtotal As String
        Public Property descuento As String
        Public Property monto_giftcard As String
        Public Property total As String
        Public Property leyenda As String
        Public Property cuf As String

    End Class
    ''' <summary>
    ''' Line items of that JSON; the form does not read them.
    ''' </summary>
    Public Class Item
        Public Property codigo As String
        Public Property nombre As String
        Public Property unidad_medida As String
        Public Property cantidad As String
        Public Property precio As String
        Public Property descuento As String
        Public Property total As String
    End Class
    ''' <summary>
    ''' Accepts two QR formats. Text containing "HTTP" in any case is sent to an external conversion
    ''' service, and its JSON answer fills the invoice. Any other text is split on "|" and read by
    ''' position.
    ''' </summary>
    Private Sub butCargarQR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCargarQR.Click
        Dim mensaje As String = InputBox("Lea el QR")
        Try
            If mensaje.ToUpper.Contains("HTTP") Then
                Dim Response As HttpResponseMessage
                Dim client = New HttpClient()
                client.DefaultRequestHeaders.Add("Referer", "https://sinticbolivia.net/conversor-de-factura-siat-a-json")
                Dim result_ As String = ""
                Dim values = New Dictionary(Of String, String) From {
        {"invoice_url", mensaje}
                          }
                Dim content = New FormUrlEncodedContent(values)
                Dim t1 As Task
                ' Runs the async POST and read on a pool thread while Wait blocks the form; any
                ' failure surfaces from Wait and is shown by the Catch.
                t1 = Task.Run(Async Function()
                                  Response = Await client.PostAsync("https://sinticbolivia.net/siat-pdf.php", content)
                                  result_ = Await Response.Content.ReadAsStringAsync
                              End Function)
                t1.Wait()

                Dim resp_ As String = result_
                Dim iniciomanualjson As String = resp_
                Dim inicio As String = "{""nit_emisor"
                Dim indice As Integer
                Dim resp__ As String
                ' The answer may carry other text before the JSON, so it is cut from the first
                ' {"nit_emisor onward before deserializing.
                indice = iniciomanualjson.IndexOf(inicio)
                If indice = -1 Then
                    MsgBox("No se encontro")
                    Exit Sub
                End If
                resp__ = iniciomanualjson.Substring(indice)
                Dim resultado As clsResultadoJson = JsonConvert.DeserializeObject(Of clsResultadoJson)(resp__)

                ' A different issuer NIT clears the name so it cannot belong to the previous
                ' provider.
                If NitCuadroDeTexto.Text <> resultado.nit_emisor Then
                    NitCuadroDeTexto.Text = resultado.nit_emisor
                    NombreCuadroDeTexto.Text = ""
                End If

                NroFacturaCuadroDeTexto.Text = resultado.numero_factura
                ' A blank authorization also means Guardar skips its duplicate lookup, which needs
                ' more than two characters.
                txtNroAutorizacion.Text = ""
                CodigoCuadroDeTexto.Text = resultado.cuf
                ' The date string is converted implicitly to DateTime; an unparseable value throws
                ' and is shown by the Catch.
                FechaFacturaDateTimePicker.Value = resultado.fecha_emision
                txtImporte.Text = resultado.total
                DescuentoCuadroDeTexto.Text = resultado.descuento
                ICECuadroDeTexto.Text = "0"
                ExcentoCuadroDeTexto.Text = "0"
                txtMontoTotal.Text = resultado.total

                Dim ctlCodigoFact As New ControlConsumoLib.ctlCodigosFacturas
                ' The buyer NIT is compared with DevolverUltimoNIT when gTipoFacturacion is 1,
                ' else with DevolverUltimoNITFactElect. A mismatch only warns, and the filled
                ' fields stay.
                If gTipoFacturacion = 1 Then
                    If resultado.nit_ci_cex <> ctlCodigoFact.DevolverUltimoNIT() Then

                        MsgBox("El nit asignado a esa factura es diferente del suyo " + resultado.nit_ci_cex)
                    End If
                Else
                    If resultado.nit_ci_cex <> ctlCodigoFact.DevolverUltimoNITFactElect() Then

                        MsgBox("El nit asignado a esa factura es diferente del suyo " + resultado.nit_ci_cex)
                    End If
                End If

            Else
                'caso contrario osea que no es representacion grafica
                Dim datos() As String = mensaje.ToString.Split("|")
                ' Fields by position: 0 NIT, 1 invoice number, 2 authorization, 3 date, 4 amount,
                ' 5 total, 6 code, 7 buyer NIT, 8 ICE, 9 exempt, 11 discount; field 10 is not
                ' read.
                If datos.Length > 5 Then
                    NitCuadroDeTexto.Text = datos(0)
                    NroFacturaCuadroDeTexto.Text = datos(1)
                    txtNroAutorizacion.Text = datos(2)
                    CodigoCuadroDeTexto.Text = datos(6)
                    FechaFacturaDateTimePicker.Value = datos(3)
                    txtImporte.Text = datos(4)
                    DescuentoCuadroDeTexto.Text = datos(11)
                    ICECuadroDeTexto.Text = datos(8)
                    ExcentoCuadroDeTexto.Text = datos(9)
                    txtMontoTotal.Text = datos(5)

                    Dim ctlCodigoFact As New ControlConsumoLib.ctlCodigosFacturas
                    If gTipoFacturacion = 1 Then
                        If datos(7) <> ctlCodigoFact.DevolverUltimoNIT() Then

                            MsgBox("El nit asignado a esa factura es diferente del suyo " + datos(7))
                        End If
                    Else
                        If datos(7) <> ctlCodigoFact.DevolverUltimoNITFactElect() Then

                            MsgBox("El nit asignado a esa factura es diferente del suyo " + datos(7))
                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' After the new-provider dialog closes, the list is refilled and the provider is selected by
    ''' typing the name the dialog returns.
    ''' </summary>
    Private Sub butProveedores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butProveedores.Click
        Dim FrmProv As New frmEntProveedores
        FrmProv.CargarDatos(0, 0, "", "", "", 0, 0, 0, "", "", "", 0, "", "", "")
        FrmProv.Text = "Insertar Proveedores"
        FrmProv.ShowDialog()
        RellenarComboBox(cboProveedorId, ctlProv.devolverProveedoresPorNombreEmpresa, True)
        cboProveedorId.Text = FrmProv._Nombre
    End Sub

    ''' <summary>
    ''' OK from the search selects the chosen provider by ID and shows its name; any other result
    ''' resets the selection to 0.
    ''' </summary>
    Private Sub BtnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscar.Click
        Dim FrmBusProv As New FormBuscarProveedores()
        FrmBusProv.ShowDialog()
        If FrmBusProv.DialogResult = Windows.Forms.DialogResult.OK Then
            RellenarComboBox(cboProveedorId, ctlProv.devolverProveedoresPorNombreEmpresa, True)
            cboProveedorId.SelectedValue = FrmBusProv._ProveedorID
            cboProveedorId.Text = FrmBusProv.resultadoNombreEmpresa
        Else
            cboProveedorId.SelectedValue = 0
        End If

    End Sub

    Private Sub cboProveedorId_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProveedorId.SelectedIndexChanged
        ' Both values start as "0", and whatever devolverProveedoresPorID leaves in them is shown.
        ' A "0" NIT blocks an insert with an invoice in Guardar.
        Dim nit As String = "0"
        Dim nombre As String = "0"

        _ProveedorID = cboProveedorId.SelectedValue

        ctlProv.devolverProveedoresPorID(CInt(_ProveedorID), nit, nombre)
        NitCuadroDeTexto.Text = nit
        NombreCuadroDeTexto.Text = nombre
    End Sub

    ''' <summary>
    ''' Reprints the receipt from the current form values, stamped with the current time.
    ''' </summary>
    Private Sub ButImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButImprimir.Click
        ControlConsumoLib.ImprimiendoComandas.printRecibo(cboPersonal.Text, CDbl(MontoCuadroDeTexto.Text), cboTipoGastoID.Text, txtObservacion.Text, Now, cboCuentas.Text, ctlGas.GetGastoID)
    End Sub
End Class
