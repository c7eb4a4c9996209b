' A form for entering, viewing and modifying money movements on accounts, either as a single
' adjustment or as a transfer between two accounts that may hold different currencies. The mode
' comes from the start of the form's caption ("Insertar", "Insertar cambio", "Modificar", "Ver"),
' and CargarDatos must run before the form is shown so the account combos and fields are filled.
' The combo handlers set which currency labels are visible, and Guardar and the detail-insert
' handler later read those labels to pick how a transfer is written. A transfer becomes two
' movements: the negated amount on the origin account and the converted amount on the destination.
' The detail rows for the movement are listed in dgvMovimientos_Turnos and added through a child
' dialog.
Imports ControlConsumoLib

Public Class frmEntMovimientos
    Private ReadOnly ctlMov As New ControlConsumoLib.ctlMovimientos
    Private ReadOnly ctlTc As New ControlConsumoLib.clsTipoCambio
    Private ReadOnly ctlMovTurnos As New ControlConsumoLib.ctlMovimientos_Turnos
    Private ReadOnly ctlCta As New ControlConsumoLib.ctlCuentas

    ''' <summary>
    ''' moneda and moneda2 hold the currency codes of the origin and destination accounts as
    ''' returned by devolverMonedaCuentaID, where 0 is shown with the bolivianos labels and any
    ''' other value with the dollar labels; Cta1 and Cta2 keep the last numeric selection of each
    ''' combo.
    ''' </summary>
    Private moneda, moneda2, Cta1, Cta2 As Integer
    Private tipoCambio, tipoCambio2 As Double

    ''' <summary>
    ''' is_Dirty is cleared before any validation, so a save that stops on one of the messages below
    ''' still leaves the flag false.
    ''' </summary>
    Public Overrides Sub Guardar()
        is_Dirty = False
        ' The rate follows the origin account's currency label: 1 for bolivianos, otherwise the
        ' current rate from clsTipoCambio; an adjustment is stored with this value.
        If lbBsMonto.Visible Then
            tipoCambio = 1
        Else
            tipoCambio = ctlTc.returnTipoCambio()
        End If


        If lbBoliImporte.Visible Then
            tipoCambio2 = 1
        Else
            tipoCambio2 = ctlTc.returnTipoCambio()
        End If


        If cboCtasIni.Text = "" Then
            MsgBox("La cuenta inicial no puede estar vacia")
            Exit Sub
        End If


        If RdbMovimiento.Checked Then
            If cboCtasFin.Text = "" Then
                MsgBox("La cuenta final no puede estar vacia")
                Exit Sub
            End If

            If cboCtasIni.SelectedValue = cboCtasFin.SelectedValue Then
                MsgBox("La cuenta inicial no puede ser la misma que la cuenta final en un traspaso.")
                Exit Sub
            End If
        End If

        Try
            ' CDbl throws on empty or non-numeric text; the Catch below shows the message and the
            ' form stays open.
            Dim monto As Double = CDbl(MontoCuadroDeTexto.Text)
            ' Only adjustments can be modified; for a transfer a message is shown and the form
            ' stays open. A "Modificar" caption never starts with "Insertar", so at most one of
            ' these two blocks runs.
            If (Me.Text.Substring(0, 9) = "Modificar") Then
                If RdbAjuste.Checked Then
                    ctlMov.ModificarMovimiento(FechaDateTimePicker.Value, monto, txtDescripcion.Text, txtObservacion.Text, CInt(cboCtasIni.SelectedValue), tipoCambio)
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                Else
                    MsgBox("No puede modificar un movimiento")
                End If

            End If
            If (Me.Text.Substring(0, 8) = "Insertar") Then
                If RdbMovimiento.Checked Then

                    ' The branch is chosen from the visible labels: lbBsMonto/LbDolMonto mark the
                    ' origin currency and lbBoliImporte/LbDolaresImporte the destination. Bs to Bs
                    ' with monto 100 writes -100 on the origin and +100 on the destination, both
                    ' at rate 1.
                    If lbBsMonto.Visible And lbBoliImporte.Visible Then ' para traspasar Bs a Bs

                        ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, monto * -1, txtDescripcion.Text, txtObservacion.Text, 1, CInt(cboCtasIni.SelectedValue), 0, 0)
                        ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, monto, txtDescripcion.Text, txtObservacion.Text, 1, CInt(cboCtasFin.SelectedValue), 0, 0)


                    Else ' para traspasar de Usd a Usd

                        If LbDolMonto.Visible And LbDolaresImporte.Visible Then

                            ' Both sides are in dollars, so the same amount moves and both rows
                            ' carry the current rate.
                            ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, monto * -1, txtDescripcion.Text, txtObservacion.Text, ctlTc.returnTipoCambio, CInt(cboCtasIni.SelectedValue), 0, 0)
                            ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, monto, txtDescripcion.Text, txtObservacion.Text, ctlTc.returnTipoCambio, CInt(cboCtasFin.SelectedValue), 0, 0)

                        Else ' para traspasar de Bs a Us

                            If lbBsMonto.Visible And LbDolaresImporte.Visible Then

                                ' The destination gets TxtImporte rather than monto; with monto
                                ' 700 and a rate of 7, the MontoCuadroDeTexto handler has set
                                ' TxtImporte to 100, so -700 is written at rate 1 and +100 at rate
                                ' 7.
                                ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, monto * -1, txtDescripcion.Text, txtObservacion.Text, 1, CInt(cboCtasIni.SelectedValue), 0, 0)
                                ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, CDbl(TxtImporte.Text), txtDescripcion.Text, txtObservacion.Text, ctlTc.returnTipoCambio, CInt(cboCtasFin.SelectedValue), 0, 0)

                            Else ' para traspasar de Us a Bs

                                If LbDolMonto.Visible And lbBoliImporte.Visible Then

                                    ' Here TxtImporte holds monto times the rate, so 100 dollars
                                    ' at 7 writes -100 at rate 7 on the origin and +700 at rate 1
                                    ' on the destination.
                                    ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, monto * -1, txtDescripcion.Text, txtObservacion.Text, ctlTc.returnTipoCambio, CInt(cboCtasIni.SelectedValue), 0, 0)
                                    ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, CDbl(TxtImporte.Text), txtDescripcion.Text, txtObservacion.Text, 1, CInt(cboCtasFin.SelectedValue), 0, 0)

                                End If

                            End If
                        End If
                    End If

                Else
                    ' An adjustment is a single row on the origin account with the amount as
                    ' typed, so its sign decides whether the balance goes up or down.
                    ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, monto, txtDescripcion.Text, txtObservacion.Text, tipoCambio, CInt(cboCtasIni.SelectedValue), 0, 0)
                End If


                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the amount that ctlMovimientos reports for the account currently selected in
    ''' cboCtasIni; SelectedValue is converted to Integer implicitly.
    ''' </summary>
    Public Function VerificarMonto() As Double
        Dim CuentaID As Integer = cboCtasIni.SelectedValue
        Dim monto As Double = ctlMov.DevolverMontoXCuentaID(CuentaID)
        Return monto
    End Function

    ''' <summary>
    ''' Insert mode shows GroupBox1 so the user can choose between adjustment and transfer; other
    ''' modes hide it and show the detail tab disabled. An adjustment outside "Ver" mode hides the
    ''' tab altogether.
    ''' </summary>
    Private Sub frmEntMovimientos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ModificarBindingNavigator()
        Me.BackColor = ControlConsumo.PropiedadesGenerales.ColorFondo
        dgvMovimientos_Turnos.BackgroundColor = ControlConsumo.PropiedadesGenerales.ColorFondo
        If Me.Text.Substring(0, 8) = "Insertar" Then
            GroupBox1.Visible = True
        Else
            GroupBox1.Visible = False
            TabControl1.Visible = True
            TabControl1.Enabled = False
        End If
        If RdbAjuste.Checked And Me.Text.Substring(0, 3) <> "Ver" Then
            TabControl1.Visible = False
        End If

        AddDirtyEvent(Me)

        ' Substring(0, 15) needs a caption of at least 15 characters, otherwise it throws while
        ' the form loads.
        If Me.Text.Substring(0, 15) = "Insertar cambio" Then
            Me.butSalir.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' MovimientoID 0 means a new movement, so only active accounts are offered; an existing
    ''' movement loads all accounts so its account can be shown even if it is no longer active.
    ''' </summary>
    Sub CargarDatos(ByVal MovimientoID As Integer, ByVal Fecha As DateTime, ByVal Monto As Double, ByVal Descripcion As String, ByVal Observacion As String, ByVal TurnoID1 As Integer, ByVal GastoID As Boolean, ByVal tipoCambio1 As Double, ByVal cuentaID As Integer)
        ctlMov.SetMovimientoID(MovimientoID)
        FechaDateTimePicker.Value = Fecha
        MontoCuadroDeTexto.Text = Monto
        txtDescripcion.Text = Descripcion
        txtObservacion.Text = Observacion
        If MovimientoID = 0 Then

            PropiedadesGenerales.RellenarComboBox(cboCtasIni, ctlCta.DevolverActiva(), False, "")
            PropiedadesGenerales.RellenarComboBox(cboCtasFin, ctlCta.DevolverActiva(), False, "")

            If Me.Text.Substring(0, 15) = "Insertar cambio" Then
                chbCambioDolares.Checked = True
                ' Presets the converted amount as Monto divided by tipoCambio1, e.g. 700 / 7 =
                ' "100"; a zero rate gives Infinity, because Double division does not throw.
                TxtImporte.Text = CType(Monto / tipoCambio1, String)
                RdbMovimiento.Checked = True

                ' Setting SelectedValue raises the combos' SelectedValueChanged handlers, which
                ' switch the currency labels to match the Bs-to-dollars transfer.
                cboCtasIni.SelectedValue = ctlCuentas.CuentaID.Bolivianos
                cboCtasFin.SelectedValue = ctlCuentas.CuentaID.Dolares

            End If

        Else
            PropiedadesGenerales.RellenarComboBox(cboCtasIni, ctlCta.DevolverTodasCtas(), False, "")
            PropiedadesGenerales.RellenarComboBox(cboCtasFin, ctlCta.DevolverTodasCtas(), False, "")
        End If

        If Me.Text.Substring(0, 8) = "Insertar" Then
            GroupBox1.Visible = True
        Else
            GroupBox1.Visible = True
            If MovimientoID <> 0 Then

                ' Both combos point to the movement's own account. The labels set by the combo
                ' handler are then overridden from the stored rate, where a rate of 1 means
                ' bolivianos.
                cboCtasFin.SelectedValue = cuentaID
                cboCtasIni.SelectedValue = cuentaID
                If tipoCambio1 = 1 Then
                    lbBsMonto.Visible = True
                    LbDolMonto.Visible = False
                Else
                    lbBsMonto.Visible = False
                    LbDolMonto.Visible = True
                End If
            End If

            If GastoID Then

            Else
                If TurnoID1 > 0 Then
                End If
            End If
        End If

        ' Column 0 holds the detail row's ID; it is hidden but the delete handler reads it from
        ' Cells(0).
        dgvMovimientos_Turnos.DataSource = ctlMovTurnos.DevolverMovimientosTurnosPorMovimientoID(ctlMov.GetMovimientoID)
        dgvMovimientos_Turnos.Columns(0).Visible = False

        cargarGrillaPredefinida(dgvGeneral, dgvMovimientos_Turnos)
    End Sub

    Private Sub CtasComboSYBEMEX1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCtasIni.SelectedValueChanged

        ' While the combo is being data-bound, SelectedValue can briefly be a DataRowView instead
        ' of the account ID, and converting it would fail, so those events are ignored.
        If TypeOf cboCtasIni.SelectedValue Is DataRowView Then
            Exit Sub
        End If

        If cboCtasIni.SelectedValue Is Nothing Then
            Exit Sub
        End If

        Cta1 = cboCtasIni.SelectedValue
        moneda = ctlCta.devolverMonedaCuentaID(Cta1)

        If moneda = 0 Then
            lbBsMonto.Visible = True
            LbDolMonto.Visible = False

        Else
            lbBsMonto.Visible = False
            LbDolMonto.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Selecting a transfer enables the destination and resets its label to bolivianos; the label
    ''' is only corrected to dollars when cboCtasFin's selected value changes.
    ''' </summary>
    Private Sub RdbMovimiento_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdbMovimiento.CheckedChanged

        If RdbMovimiento.Checked Then


            cboCtasFin.Enabled = True
            LbImporte.Visible = True
            TxtImporte.Visible = True
            LbDolaresImporte.Visible = False
            lbBoliImporte.Visible = True

        Else

            cboCtasFin.Enabled = False
            LbImporte.Visible = False
            TxtImporte.Visible = False
            LbDolaresImporte.Visible = False
            lbBoliImporte.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Mirrors RdbMovimiento_CheckedChanged and also hides the detail tab, because an adjustment
    ''' has no destination account.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdbAjuste.CheckedChanged
        If RdbAjuste.Checked Then
            cboCtasFin.Enabled = False
            LbImporte.Visible = False
            TxtImporte.Visible = False
            LbDolaresImporte.Visible = False
            lbBoliImporte.Visible = False
            TabControl1.Visible = False
        Else
            cboCtasFin.Enabled = True
            LbImporte.Visible = True
            TxtImporte.Visible = True
            LbDolaresImporte.Visible = False
            lbBoliImporte.Visible = True
            TabControl1.Visible = True

        End If
    End Sub

    Private Sub CtaHComboSYBEMEX_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCtasFin.SelectedValueChanged
        If TypeOf cboCtasFin.SelectedValue Is DataRowView Then
            Exit Sub
        End If


        If cboCtasFin.SelectedValue Is Nothing Then
            Exit Sub
        End If


        Cta2 = cboCtasFin.SelectedValue
        moneda2 = ctlCta.devolverMonedaCuentaID(cboCtasFin.SelectedValue)

        If moneda2 = 0 Then
            lbBoliImporte.Visible = True
            LbDolaresImporte.Visible = False

        Else
            lbBoliImporte.Visible = False
            LbDolaresImporte.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Converts the typed amount into the destination currency: equal currencies copy it, Bs to
    ''' dollars divides by the current rate, dollars to Bs multiplies. An empty box or a lone "-"
    ''' sets "0" so a half-typed negative number is not parsed. Parse errors are swallowed and
    ''' TxtImporte keeps its previous value. It is recomputed only when the amount changes, not when
    ''' the accounts change.
    ''' </summary>
    Private Sub MontoCuadroDeTexto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MontoCuadroDeTexto.TextChanged
        Try
            If MontoCuadroDeTexto.Text <> "" And MontoCuadroDeTexto.Text <> "-" Then
                If lbBsMonto.Visible Then

                    If lbBoliImporte.Visible Then
                        TxtImporte.Text = Double.Parse(MontoCuadroDeTexto.Text)
                    Else
                        TxtImporte.Text = Double.Parse(MontoCuadroDeTexto.Text) / ctlTc.returnTipoCambio()
                    End If

                Else
                    If lbBoliImporte.Visible Then
                        TxtImporte.Text = Double.Parse(MontoCuadroDeTexto.Text) * ctlTc.returnTipoCambio()
                    Else
                        TxtImporte.Text = Double.Parse(MontoCuadroDeTexto.Text)
                    End If

                End If
            Else
                TxtImporte.Text = "0"
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Checking forces a transfer from the Bs account to the dollar account with a fixed, read-only
    ''' description. Assigning Checked = True again does not raise the event a second time because
    ''' the value does not change. Unchecking only clears the description and leaves the accounts as
    ''' they are.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbCambioDolares.CheckedChanged

        If chbCambioDolares.Checked Then
            txtDescripcion.Text = "Cambio de dolares"
            txtDescripcion.ReadOnly = True
            chbCambioDolares.Checked = True
            RdbMovimiento.Checked = True
            cboCtasIni.SelectedValue = ctlCuentas.CuentaID.Bolivianos
            cboCtasFin.SelectedValue = ctlCuentas.CuentaID.Dolares
        Else
            txtDescripcion.Text = ""
            txtDescripcion.ReadOnly = False
        End If

    End Sub

    ''' <summary>
    ''' In insert mode the movement is validated and written first, using the same branches as
    ''' Guardar, so the detail dialog has a movement to attach to. These steps are not inside a Try,
    ''' so a non-numeric amount throws out of this handler.
    ''' </summary>
    Private Sub tsbDetalleCompraInsertar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDetalleCompraInsertar.Click
        If Me.Text.Substring(0, 8) = "Insertar" Then

            If cboCtasIni.Text = "" Then
                MsgBox("La cuenta inicial no puede estar vacia")
                Exit Sub
            End If


            If RdbMovimiento.Checked Then
                If cboCtasFin.Text = "" Then
                    MsgBox("La cuenta final no puede estar vacia")
                    Exit Sub
                End If

                If cboCtasIni.SelectedValue = cboCtasFin.SelectedValue Then
                    MsgBox("La cuenta inicial no puede ser la misma que la cuenta final en un traspaso.")
                    Exit Sub
                End If
            End If


            ' Renaming the caption switches the form to modify mode, so a later click skips this
            ' insert block and Guardar takes its modify path.
            Me.Text = "Modificar Movimiento"




            Dim monto As Double = CDbl(MontoCuadroDeTexto.Text)
            If RdbMovimiento.Checked Then
                If lbBsMonto.Visible And lbBoliImporte.Visible Then ' para traspasar Bs a Bs
                    ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, monto * -1, txtDescripcion.Text, txtObservacion.Text, 1, CInt(cboCtasIni.SelectedValue), 0, 0)
                    ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, monto, txtDescripcion.Text, txtObservacion.Text, 1, CInt(cboCtasFin.SelectedValue), 0, 0)
                Else ' para traspasar de Usd a Usd
                    If LbDolMonto.Visible And LbDolaresImporte.Visible Then
                        ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, monto * -1, txtDescripcion.Text, txtObservacion.Text, ctlTc.returnTipoCambio, CInt(cboCtasIni.SelectedValue), 0, 0)
                        ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, monto, txtDescripcion.Text, txtObservacion.Text, ctlTc.returnTipoCambio, CInt(cboCtasFin.SelectedValue), 0, 0)
                    Else ' para traspasar de Bs a Us
                        If lbBsMonto.Visible And LbDolaresImporte.Visible Then
                            ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, monto * -1, txtDescripcion.Text, txtObservacion.Text, 1, CInt(cboCtasIni.SelectedValue), 0, 0)
                            ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, CDbl(TxtImporte.Text), txtDescripcion.Text, txtObservacion.Text, ctlTc.returnTipoCambio, CInt(cboCtasFin.SelectedValue), 0, 0)
                        Else ' para traspasar de Us a Bs
                            If LbDolMonto.Visible And lbBoliImporte.Visible Then
                                ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, monto * -1, txtDescripcion.Text, txtObservacion.Text, ctlTc.returnTipoCambio, CInt(cboCtasIni.SelectedValue), 0, 0)
                                ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, CDbl(TxtImporte.Text), txtDescripcion.Text, txtObservacion.Text, 1, CInt(cboCtasFin.SelectedValue), 0, 0)
                            End If
                        End If
                    End If
                End If
            Else
                ctlMov.InsertarMovimiento(FechaDateTimePicker.Value, monto, txtDescripcion.Text, txtObservacion.Text, tipoCambio, CInt(cboCtasIni.SelectedValue), 0, 0)
            End If

        End If
        ' Guardar is hidden so the movement just written cannot be inserted a second time; the
        ' grid is then reloaded with the rows added in the dialog.
        butGuardar.Visible = False
        Dim frm As New frmMovimientos_Turnos
        frm.cargarDatos(ctlMov.GetMovimientoID)
        frm.ShowDialog()

        dgvMovimientos_Turnos.DataSource = ctlMovTurnos.DevolverMovimientosTurnosPorMovimientoID(ctlMov.GetMovimientoID)
        is_Dirty = False
    End Sub

    ''' <summary>
    ''' Deletes the detail row selected in the grid, using the ID from its hidden column 0, after a
    ''' Yes/No confirmation. The grid is then reloaded, and the selection moves to the row above in
    ''' the same column; when the first row was deleted, the grid's default selection is left as it
    ''' is.
    ''' </summary>
    Private Sub tsbDetalleCompraEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDetalleCompraEliminar.Click
        If Me.dgvMovimientos_Turnos.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        Dim Fila As Integer = Me.dgvMovimientos_Turnos.CurrentRow.Index
        Dim Columna As Integer = Me.dgvMovimientos_Turnos.CurrentCell.ColumnIndex
        If Fila >= 0 Then
            Dim res As MsgBoxResult = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If res = MsgBoxResult.Yes Then
                ctlMovTurnos.SetMovimientos_TurnoID(Me.dgvMovimientos_Turnos.Rows(Fila).Cells(0).Value)
                ctlMovTurnos.EliminarMovimientos_Turno()

                dgvMovimientos_Turnos.DataSource = ctlMovTurnos.DevolverMovimientosTurnosPorMovimientoID(ctlMov.GetMovimientoID)
                If Fila > 0 Then

                    Me.dgvMovimientos_Turnos.CurrentCell = Me.dgvMovimientos_Turnos.Rows(Fila - 1).Cells(Columna)
                Else

                End If
            End If
        Else
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
    End Sub
End Class
