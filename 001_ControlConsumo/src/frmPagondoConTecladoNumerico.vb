' Collects a payment amount on a touch keypad, with an optional second amount for splitting the
' bill across two accounts, and hands the result back through public fields once the form closes.
' The caller calls _ini with the amount due, shows the form, and then reads _Monto, _Monto2, the
' method flags, _ConOtrosCuentaID, _NroTarjeta1 and _Cancelada. Keypad buttons, quick-add buttons
' and keyboard input all edit txtCodigo or txtCodigo2. Payment-method checkboxes exclude one
' another through their CheckedChanged handlers. pagando validates the input, converts dollars
' using the exchange rate loaded at startup, records any currency exchange, and closes the form.
Imports System.ComponentModel
Imports ConfigRennelor
Imports ControlConsumoLib

Public Class frmPagondoConTecladoNumerico

    ''' <summary>
    ''' The caller reads these fields after the form closes. _Monto and _Monto2 are in local
    ''' currency even when dollars were entered, and _Cancelada is True only when the user closed or
    ''' pressed Escape.
    ''' </summary>
    Public _Monto As Double = 0
    Public _Contarjeta As Boolean = False
    Public _ConQR As Boolean = False
    Public _ConTigoMoney As Boolean = False
    Public _ConOtros As Boolean = False
    ''' <summary>
    ''' Set from cboCuentas1 when "Otros" is used, or from _EspecialID when the special account is
    ''' checked. It stays 1 if neither handler runs.
    ''' </summary>
    Public _ConOtrosCuentaID As Integer = 1
    ''' <summary>
    ''' Account ID of the first row returned by DevolverCuentaEspecial, filled in Load. It stays 0
    ''' when that table is empty.
    ''' </summary>
    Dim _EspecialID As Integer = 0
    Public _NroTelf As String = "0"
    Public _Monto2 As Double = 0
    Public _Contarjeta2 As Boolean = False
    Public _Cancelada As Boolean = False
    Public _ParaLlevarID As Integer = 0
    Public VisitaID As Integer = 0
    Public _NroTarjeta1 As String
    Public _NroTarjeta2 As String

    ''' <summary>
    ''' Call this before showing the form. The two-account sum check in pagando compares against
    ''' txtMontoPorPagar, and the box is only made visible when the amount is positive.
    ''' </summary>
    Public Sub _ini(monto As Double)
        txtMontoPorPagar.Text = monto
        If monto > 0 Then
            txtMontoPorPagar.Visible = True
        End If
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only these keys are claimed and marked handled; KeyPreview, set in Load, lets the form
        ' see them before the focused control does. F1 and F3 are claimed here but FuncKeysModule
        ' acts only on F4, F5 and Escape.
        If e.KeyValue = Keys.F1 Or e.KeyValue = Keys.F3 Or e.KeyValue = Keys.F4 Or e.KeyValue = Keys.F5 Or e.KeyValue = Keys.F6 Or e.KeyValue = Keys.F7 Or e.KeyValue = Keys.F8 Or e.KeyValue = Keys.F9 Or e.KeyValue = Keys.F10 Or e.KeyValue = Keys.F11 Or e.KeyValue = Keys.F12 Or e.KeyValue = Keys.Escape Then
            FuncKeysModule(e.KeyValue)
            e.Handled = True
        End If
    End Sub
    Public Sub FuncKeysModule(ByVal value As Keys)
        Select Case value
            Case Keys.F4
                ' Toggling Checked fires chbConTarjeta_CheckedChanged, which updates _Contarjeta,
                ' the card-digit boxes and the other method checkboxes.
                If chbConTarjeta.Checked Then
                    chbConTarjeta.Checked = False
                Else
                    chbConTarjeta.Checked = True
                End If
            Case Keys.F5
                pagando()
            Case Keys.Escape
                ' Escape cancels the same way as the close button: the amount is zeroed and
                ' _Cancelada is raised for the caller to check.
                _Monto = "0"
                _Cancelada = True
                Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' Digit buttons only append characters. Nothing is validated until pagando runs IsNumeric.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        txtCodigo.Text += "1"
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        txtCodigo.Text += "2"
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        txtCodigo.Text += "3"
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        txtCodigo.Text += "4"
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        txtCodigo.Text += "5"
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        txtCodigo.Text += "6"
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        txtCodigo.Text += "7"
    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        txtCodigo.Text += "8"
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        txtCodigo.Text += "9"
    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        txtCodigo.Text += "0"
    End Sub

    Private Sub Button42_Click(sender As System.Object, e As System.EventArgs) Handles Button42.Click
        txtCodigo.Text = ""
        txtCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Cancel path shared with Escape in FuncKeysModule.
    ''' </summary>
    Private Sub Button45_Click(sender As System.Object, e As System.EventArgs) Handles butClose.Click
        _Monto = "0"
        _Cancelada = True
        Me.Close()
    End Sub

    Private Sub butOK_Click(sender As System.Object, e As System.EventArgs) Handles butOK.Click, butOk2.Click
        pagando()
    End Sub

    Public Sub pagando()
        ' With "Otros" checked, a payment is refused until the combo holds a real account, meaning
        ' a SelectedValue other than 0.
        If chbOtros.Checked = True And cboCuentas1.SelectedValue = 0 Then
            MsgBox("No existe cuenta seleccionada en otros", MsgBoxStyle.Information, "Cuenta")
            Exit Sub
        End If

        Dim _ctlImpresoras As New ctlImpresoras
        ' Card digits are enforced only in this billing mode, and only when ctlImpresoras reports
        ' a non-empty physical invoice printer setting. In that case both the card checkbox and an
        ' "Otros" account that esTarjetaMetodoPagoSIN flags as a card require digits.
        If gTipoFacturacion = 2 And _ctlImpresoras.DevolverImprimirFacturaFisico.Length > 0 Then
            Dim objCuenta As New ctlCuentas
            If chbConTarjeta.Checked = True Or objCuenta.esTarjetaMetodoPagoSIN(cboCuentas1.SelectedValue) Then
                txtTarjeta1.Text = txtTarjeta1.Text.ToString.Trim
                txtTarjeta2.Text = txtTarjeta2.Text.ToString.Trim
                If txtTarjeta1.Text.Length <> 4 Then
                    MsgBox("Es obligatorio especificar los primeros 4 digitos de la tarjeta")
                    txtTarjeta1.Focus()
                    Exit Sub
                End If
                If txtTarjeta2.Text.Length <> 4 Then
                    MsgBox("Es obligatorio especificar los ultimos 4 digitos de la tarjeta")
                    txtTarjeta2.Focus()
                    Exit Sub
                End If
                ' Only the first group is tested for all zeros. For example, "0000" is rejected
                ' here, while "0000" in the second group passes.
                If txtTarjeta1.Text.ToString.Replace("0", "") = "" Then
                    MsgBox("Es obligatorio especificar los primeros 4 digitos de la tarjeta, no puede poner todo 0")
                    txtTarjeta1.Focus()
                    Exit Sub
                End If
                ' Builds a 16-character masked number from the two 4-digit groups with eight zeros
                ' between them. For example, "4512" and "7788" give "4512000000007788".
                _NroTarjeta1 = txtTarjeta1.Text & "00000000" & txtTarjeta2.Text
            End If
        Else
            If chbConTarjeta.Checked Then
                ' Outside that billing mode, the masked number is still built for card payments,
                ' but without the length checks.
                _NroTarjeta1 = txtTarjeta1.Text & "00000000" & txtTarjeta2.Text
            End If
        End If

        ' An empty first amount is treated as 0 so that IsNumeric and the later conversions
        ' succeed.
        If txtCodigo.Text.Length = 0 Then
            txtCodigo.Text = "0"
        End If
        If IsNumeric(txtCodigo.Text) Then
        Else
            MsgBox("Numero Invalido")
            Exit Sub
        End If
        If IsNumeric(txtCodigo2.Text) Then
        Else
            MsgBox("Numero 2 Invalido")
            Exit Sub
        End If

        ' In split mode, both amounts are converted to local currency before comparing. For
        ' example, with 100 due and a rate of 7, entering 10 dollars plus 30 local gives 70 + 30 =
        ' 100, which passes. Any difference stops the payment.
        If pagandoCon2Cuentas = True Then
            Dim montoporpagar As Double = txtMontoPorPagar.Text
            Dim monto1 As Double = txtCodigo.Text
            Dim monto2 As Double = txtCodigo2.Text

            If rbDolares.Checked Then
                monto1 = Convert.ToDouble(txtCodigo.Text) * Convert.ToDouble(txtTipoCambio.Text)
            End If
            If rbDolares2.Checked Then
                monto2 = Convert.ToDouble(txtCodigo2.Text) * Convert.ToDouble(txtTipoCambio.Text)
            End If

            If montoporpagar <> (monto1 + monto2) Then
                MsgBox("Hay diferencia entre el monto para pagar y los montos seleccionados")
                Exit Sub
            End If
        End If
        ' Dollars in the first amount are recorded as two movements: the converted local amount
        ' negated, and the dollar amount tagged with the current rate from clsTipoCambio. _Monto
        ' then holds the local equivalent.
        If rbDolares.Checked Then
            Dim objMovimiento As New ctlMovimientos
            Dim objTipoCambio As New clsTipoCambio
            objMovimiento.InsertarMovimiento(Now, Convert.ToDouble(txtCodigo.Text) * Convert.ToDouble(txtTipoCambio.Text) * -1, "Cambio de dolares", "", 1, 1, 0, 0)
            objMovimiento.InsertarMovimiento(Now, txtCodigo.Text, "Cambio de dolares", "", objTipoCambio.returnTipoCambio, 2, 0, 0)
            _Monto = Convert.ToDouble(txtCodigo.Text) * Convert.ToDouble(txtTipoCambio.Text)
        Else
            _Monto = txtCodigo.Text
        End If

        If rbDolares2.Checked Then
            If txtCodigo2.Text.Length = 0 Then
                txtCodigo2.Text = "0"
            End If

            ' For a dollar second amount, the movement is entered through a modal
            ' frmEntMovimientos prefilled with the converted amount. _Monto2 is set after the
            ' dialog closes, whatever its result.
            Dim fMovimiento As New frmEntMovimientos()
            fMovimiento.Text = "Insertar cambio de dolares"
            fMovimiento.txtDescripcion.ReadOnly = True
            fMovimiento.CargarDatos(0, Now, Convert.ToDouble(txtCodigo2.Text) * Convert.ToDouble(txtTipoCambio.Text), "Cambio de dolares", "", 0, False, txtTipoCambio.Text, 1)
            fMovimiento.ShowDialog()
            _Monto2 = Convert.ToDouble(txtCodigo2.Text) * Convert.ToDouble(txtTipoCambio.Text)
        Else
            _Monto2 = txtCodigo2.Text
        End If

        ' Closing leaves _Cancelada False, which tells the caller the public fields hold a
        ' completed payment.
        Me.Close()
    End Sub

    ''' <summary>
    ''' This one handler serves both amount boxes. Its checks for commas, the minus sign and the
    ''' Enter default all read and write txtCodigo.
    ''' </summary>
    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress, txtCodigo2.KeyPress
        Dim lngaux As Integer = Asc(e.KeyChar)
        ' *** Si presiona punto lo pasa a coma
        If lngaux = 46 Then
            ' The decimal separator here is a comma. The sent comma arrives back in this handler
            ' as character 44 and goes through the comma check.
            SendKeys.Send(",")
            e.Handled = True
        ElseIf lngaux = 44 And InStr(txtCodigo.Text, ",") = 1 Then
            e.Handled = True
        ElseIf lngaux = 45 And Len(txtCodigo.Text) > 0 Then
            e.Handled = True
            ' *** Si preciona ENTER
        ElseIf e.KeyChar = ChrW(Keys.Enter) Then

            If txtCodigo.Text.Length = 0 Then
                txtCodigo.Text = "0"
            End If
            If IsNumeric(txtCodigo.Text) Then

            Else
                MsgBox("Numero Invalido")
                Exit Sub
            End If
            ' Enter runs the same payment path as F5 and the OK buttons.
            pagando()
        End If
    End Sub
    ''' <summary>
    ''' Only digits and backspace reach the box. Enter moves to the next tab stop, wrapping around
    ''' and including nested controls.
    ''' </summary>
    Private Sub txtTarjeta1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTarjeta1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Me.SelectNextControl(Me.txtTarjeta1, True, True, False, True)
            e.Handled = True
        ElseIf e.KeyChar = ChrW(Keys.Back) Then

        ElseIf Char.IsNumber(e.KeyChar) Then

        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtTarjeta2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTarjeta2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Me.SelectNextControl(Me.txtTarjeta2, True, True, False, True)
            e.Handled = True
        ElseIf e.KeyChar = ChrW(Keys.Back) Then

        ElseIf Char.IsNumber(e.KeyChar) Then

        Else
            e.Handled = True
        End If
    End Sub
    Private Sub frmObservaciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setIcon(Me.Icon)
        Me.BackColor = ColorFondo

        Dim objTipoCambio As New clsTipoCambio
        ' This rate feeds every dollar conversion in pagando and the split-mode sum check.
        txtTipoCambio.Text = objTipoCambio.returnTipoCambio

        ' gCobrosQR1 is looked up by the account name "Cuenta QR" only when QRam.jpg sits in the
        ' application folder. Otherwise it keeps whatever value it already had.
        If System.IO.File.Exists(System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "QRam.jpg")) Then
            Dim objCuentas As New ctlCuentas
            gCobrosQR1 = objCuentas.devolverCuentaIdPorNombre("Cuenta QR")
        End If
        ' When there is no QR account, the QR checkbox is hidden and the special-account checkbox
        ' moves into its place.
        If gCobrosQR1 = 0 Then
            Me.chbConQR.Visible = False
            Me.chbEspecial.Left = Me.chbConQR.Left
        Else

        End If
        If gStyleBoliches1 = 172 Or gStyleBoliches1 = 378 Then
            chbConTarjeta.Text = "Con Linkser"
        End If

        Dim objCuenta As New ctlCuentas
        Dim DetalleEspecial As New DataTable
        DetalleEspecial = objCuenta.DevolverCuentaEspecial
        ' The special account option appears only when DevolverCuentaEspecial returns rows. Its ID
        ' and label come from the first row.
        If DetalleEspecial.Rows.Count > 0 Then
            chbEspecial.Visible = True
            _EspecialID = DetalleEspecial.Rows(0)("CuentaID")
            chbEspecial.Text = DetalleEspecial.Rows(0)("Nombre")
        End If

        ' Depending on the gStyleBoliches1 setting, the dollar option is hidden, or both dollars
        ' and card are disabled.
        If gStyleBoliches1 = 156 Or gStyleBoliches1 = 492 Or gStyleBoliches1 = 500 Or gStyleBoliches1 = 519 Or gStyleBoliches1 = 538 Then
            rbDolares.Visible = False
        End If
        If gStyleBoliches1 = 268 Or gStyleBoliches1 = 389 Or gStyleBoliches1 = 419 Then
            rbDolares.Enabled = False
            chbConTarjeta.Enabled = False
        End If

        Me.KeyPreview = True

    End Sub

    ''' <summary>
    ''' Quick-add buttons rely on VB converting the text to a number before adding. For example,
    ''' "15" + 5 gives 20, not "155". The empty-to-"0" step is there because "" cannot be converted.
    ''' </summary>
    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click
        If txtCodigo.Text.Length = 0 Then
            txtCodigo.Text = "0"
        End If
        txtCodigo.Text = txtCodigo.Text + 1
    End Sub

    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click
        If txtCodigo.Text.Length = 0 Then
            txtCodigo.Text = "0"
        End If
        txtCodigo.Text = txtCodigo.Text + 2
    End Sub

    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles Button13.Click
        If txtCodigo.Text.Length = 0 Then
            txtCodigo.Text = "0"
        End If
        txtCodigo.Text = txtCodigo.Text + 5
    End Sub

    Private Sub Button14_Click(sender As System.Object, e As System.EventArgs) Handles Button14.Click
        If txtCodigo.Text.Length = 0 Then
            txtCodigo.Text = "0"
        End If
        txtCodigo.Text = txtCodigo.Text + 10
    End Sub

    Private Sub Button15_Click(sender As System.Object, e As System.EventArgs) Handles Button15.Click
        If txtCodigo.Text.Length = 0 Then
            txtCodigo.Text = "0"
        End If
        txtCodigo.Text = txtCodigo.Text + 20
    End Sub

    Private Sub Button16_Click(sender As System.Object, e As System.EventArgs) Handles Button16.Click
        If txtCodigo.Text.Length = 0 Then
            txtCodigo.Text = "0"
        End If
        txtCodigo.Text = txtCodigo.Text + 50
    End Sub

    Private Sub Button17_Click(sender As System.Object, e As System.EventArgs) Handles Button17.Click
        If txtCodigo.Text.Length = 0 Then
            txtCodigo.Text = "0"
        End If
        txtCodigo.Text = txtCodigo.Text + 100
    End Sub

    Private Sub Button18_Click(sender As System.Object, e As System.EventArgs) Handles Button18.Click
        If txtCodigo.Text.Length = 0 Then
            txtCodigo.Text = "0"
        End If
        txtCodigo.Text = txtCodigo.Text + 200
    End Sub

    Private Sub chbConTarjeta_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbConTarjeta.CheckedChanged
        _Contarjeta = chbConTarjeta.Checked
        ' Card excludes the other methods. Unchecking each of them fires its own handler, which
        ' clears that method's flag.
        If chbConTarjeta.Checked Then
            chbEspecial.Checked = False
            chbOtros.Checked = False
            chbConQR.Checked = False
            txtTarjeta1.Visible = True
            txtTarjeta2.Visible = True
            txtTarjeta1.Focus()
        Else
            ' The typed card digits are discarded when card is turned off, so stale digits cannot
            ' reach _NroTarjeta1.
            txtTarjeta1.Text = ""
            txtTarjeta2.Text = ""
            txtTarjeta1.Visible = False
            txtTarjeta2.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' The second keypad mirrors the first but edits txtCodigo2.
    ''' </summary>
    Private Sub Button39_Click(sender As System.Object, e As System.EventArgs) Handles Button39.Click
        txtCodigo2.Text += "1"
    End Sub

    Private Sub Button35_Click(sender As System.Object, e As System.EventArgs) Handles Button35.Click
        txtCodigo2.Text += "8"
    End Sub

    Private Sub Button29_Click(sender As System.Object, e As System.EventArgs) Handles Button29.Click
        ' Clears the second amount but returns focus to the first box.
        txtCodigo2.Text = ""
        txtCodigo.Focus()
    End Sub

    Private Sub Button30_Click(sender As System.Object, e As System.EventArgs) Handles Button30.Click
        txtCodigo2.Text += "0"
    End Sub

    Private Sub Button38_Click(sender As System.Object, e As System.EventArgs) Handles Button38.Click
        txtCodigo2.Text += "2"
    End Sub

    Private Sub Button37_Click(sender As System.Object, e As System.EventArgs) Handles Button37.Click
        txtCodigo2.Text += "3"
    End Sub

    Private Sub Button36_Click(sender As System.Object, e As System.EventArgs) Handles Button36.Click
        txtCodigo2.Text += "4"
    End Sub

    Private Sub Button32_Click(sender As System.Object, e As System.EventArgs) Handles Button32.Click
        txtCodigo2.Text += "5"
    End Sub

    Private Sub Button33_Click(sender As System.Object, e As System.EventArgs) Handles Button33.Click
        txtCodigo2.Text += "6"
    End Sub

    Private Sub Button34_Click(sender As System.Object, e As System.EventArgs) Handles Button34.Click
        txtCodigo2.Text += "7"
    End Sub

    Private Sub Button31_Click(sender As System.Object, e As System.EventArgs) Handles Button31.Click
        txtCodigo2.Text += "9"
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbConTarjeta2.CheckedChanged
        ' Toggling the second card checkbox in either direction also selects the dollar option for
        ' the second amount.
        _Contarjeta2 = chbConTarjeta2.Checked
        rbDolares2.Checked = True
    End Sub

    ''' <summary>
    ''' When True, pagando requires both amounts to add up to txtMontoPorPagar.
    ''' </summary>
    Dim pagandoCon2Cuentas As Boolean = False

    Private Sub Button19_Click(sender As System.Object, e As System.EventArgs) Handles butPagar2Cuentas.Click
        ' The button caption doubles as the state. ">>" widens the form and shows the
        ' second-amount group, and "<<" collapses it and turns split mode off.
        If butPagar2Cuentas.Text = ">>" Then
            Me.Width = 775
            GroupBox2.Visible = True
            pagandoCon2Cuentas = True
            butPagar2Cuentas.Text = "<<"
        Else
            Me.Width = 430
            GroupBox2.Visible = False
            pagandoCon2Cuentas = False
            butPagar2Cuentas.Text = ">>"
        End If
    End Sub

    Private Sub Button20_Click(sender As System.Object, e As System.EventArgs)
        If txtCodigo.Text.Length > 0 Then
            txtCodigo.Text = txtCodigo.Text * -1
        End If
    End Sub

    Private Sub ChbOtros_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbOtros.CheckedChanged
        cboCuentas1.Visible = chbOtros.Checked

        ' The account list is reloaded through RellenarComboBox each time "Otros" is checked.
        ' Filling it raises SelectedValueChanged, which sets _ConOtrosCuentaID.
        If chbOtros.Checked Then
            _ConOtros = True
            Dim objCuentas As New ctlCuentas
            RellenarComboBox(cboCuentas1, objCuentas.DevolverActivaMenosCajas, False, "")
            chbConTarjeta.Checked = False
            chbEspecial.Checked = False
            chbConQR.Checked = False
        Else
            _ConOtros = False
        End If
    End Sub

    Private Sub chbConQR_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbConQR.CheckedChanged
        _ConQR = chbConQR.Checked
        If chbConQR.Checked Then
            chbEspecial.Checked = False
            chbOtros.Checked = False
            chbConTarjeta.Checked = False
        End If
    End Sub

    Private Sub cboCuentas_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cboCuentas1.SelectedValueChanged

        Try

            ' Records the chosen account and shows the card-digit boxes only when ctlCuentas marks
            ' that account as a card payment method. Any exception from reading SelectedValue or
            ' from the lookup is ignored.
            _ConOtrosCuentaID = cboCuentas1.SelectedValue
            Dim objCuenta As New ctlCuentas
            If objCuenta.esTarjetaMetodoPagoSIN(cboCuentas1.SelectedValue) Then
                txtTarjeta1.Visible = True
                txtTarjeta2.Visible = True
                txtTarjeta1.Focus()
            Else
                txtTarjeta1.Visible = False
                txtTarjeta2.Visible = False
            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Inserts the comma decimal separator into the first amount.
    ''' </summary>
    Private Sub butComa_Click(sender As System.Object, e As System.EventArgs) Handles butComa.Click
        txtCodigo.Text += ","
    End Sub

    Private Sub chbEspecial_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbEspecial.CheckedChanged
        If chbEspecial.Checked Then
            ' The special account is passed to the caller as an "Otros" account, with its ID in
            ' _ConOtrosCuentaID.
            _ConOtrosCuentaID = _EspecialID
            chbOtros.Checked = False
            chbConTarjeta.Checked = False
            chbConQR.Checked = False
            ' This must come after unchecking chbOtros, because that handler sets _ConOtros to
            ' False.
            _ConOtros = True
        Else
            _ConOtros = False
        End If
    End Sub
End Class
