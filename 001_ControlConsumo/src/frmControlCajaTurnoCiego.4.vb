' Runs the cash count at shift close, where the cashier enters how many notes and coins they hold
' without seeing the expected amounts. Leaving a denomination box updates a running total. The
' close button first may warn once or open an inventory dialog. It then compares the counted
' boliviano, dollar, card and other-cash figures with the expected values, writes the shortfalls
' and surpluses into the observations box, saves the count, sends data when no shift is open and
' closes the form. Other buttons open expense, invoice-void and numeric-keypad dialogs.
Imports ControlConsumoLib

Partial Public Class frmControlCajaTurnoCiego
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps run in a fixed order: the optional warning, the optional inventory, the totals, the
    ''' observations, saving the count, sending, then closing. Non-numeric text in any denomination
    ''' box raises an exception in the CInt conversions below, and that stops the handler before
    ''' anything is saved.
    ''' </summary>
    Private Sub butClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butClose.Click

        If ConfigRennelor.configuration.gStyleBoliches1 = 382 Then

        Else
            ' contadorOtrasCajas lets the warning stop the close only once. Take a click where
            ' other cash is expected but none is counted. The first click shows the message and
            ' exits, and the second click goes on.
            If txtOtrasCajasBs.Text > 0 And txtOtrasCajasArqueo.Text = 0 Then

                contadorOtrasCajas += 1
                If contadorOtrasCajas <= 1 Then
                    MsgBox("Se recomienda llenar el monto de OTRAS CAJAS")
                    txtOtrasCajasArqueo.Focus()
                    Exit Sub
                End If
            End If
        End If


        ' ShowDialog blocks, so the final inventory is entered before the count is totalled.
        If (ConfigRennelor.configuration.gStyleBoliches1 = 156 Or ConfigRennelor.configuration.gStyleBoliches1 = 492) And ConfigRennelor.configuration.gModo_Remoto = False Then
            Dim frmEntAjustes1 As New frmEntAjustes

            frmEntAjustes1.Text = "Insertar Inventario final"

            frmEntAjustes1._MeseroID = _MeseroIDini
            frmEntAjustes1._TipoUsuarioID = _TipoUsuarioID
            frmEntAjustes1.CargarDatos(0, True)
            frmEntAjustes1.ShowDialog()

        End If

        ' Each box holds a count of pieces, and the count is multiplied by the face value. For
        ' example, 3 notes of 100 and 4 coins of 0.5 give 302. Keep this formula the same as the
        ' one in the Leave handler.
        Dim montoFinal = (CInt(B200CuadroDeTexto.Text) * 200) + (CInt(B100CuadroDeTexto.Text) * 100) + (CInt(B50CuadroDeTexto.Text) * 50) + (CInt(B20CuadroDeTexto.Text) * 20) + (CInt(B10CuadroDeTexto.Text) * 10) + (CInt(B5CuadroDeTexto.Text) * 5) + (CInt(B2CuadroDeTexto.Text) * 2) + (CInt(B1CuadroDeTexto.Text) * 1) + CInt(C50CuadroDeTexto.Text) * 0.5 + CInt(C20CuadroDeTexto.Text) * 0.2 + CInt(C10CuadroDeTexto.Text) * 0.1

        _montoFinalBsCajero = montoFinal

        Dim montoFinalDolares = (CInt(D100CuadroDeTexto.Text) * 100) + (CInt(D50CuadroDeTexto.Text) * 50) + (CInt(D20CuadroDeTexto.Text) * 20) + (CInt(D10CuadroDeTexto.Text) * 10) + (CInt(D5CuadroDeTexto.Text) * 5) + (CInt(D1CuadroDeTexto.Text) * 1)

        _montoFinalDolaresCajero = montoFinalDolares

        ' A negative value is a shortfall and a positive one a surplus. Counting 950 against an
        ' expected 1000 gives -50, which is written as "FALTAN EFECTIVO BS 50".
        Dim DiferencianEF As Double = _montoFinalBsCajero - _HayestePCbs

        ' The prefix and the cashier's own notes come first, and each difference line is appended
        ' after them.
        txtObservaciones.Text = "Obs Turno:" & txtObservaciones.Text & vbCr
        If _HayestePCbs <> _montoFinalBsCajero Then
            If _montoFinalBsCajero - _HayestePCbs < 0 Then
                txtObservaciones.Text = txtObservaciones.Text & vbCr & " * FALTAN EFECTIVO BS " & Str(Math.Round(DiferencianEF * -1, 2)) & vbCr
            Else
                txtObservaciones.Text = txtObservaciones.Text & vbCr & " * SOBRAN EFECTIVO BS " & Str(Math.Round(DiferencianEF, 2)) & vbCr
            End If
        End If

        Dim DiferencianEFDolares As Double = _montoFinalDolaresCajero - _HayesteDolares

        If _HayesteDolares <> _montoFinalDolaresCajero Then
            If _montoFinalDolaresCajero - _HayesteDolares < 0 Then
                txtObservaciones.Text = txtObservaciones.Text & vbCr & " * FALTAN $US " & Str(Math.Round(DiferencianEFDolares * -1, 2)) & vbCr
            Else
                txtObservaciones.Text = txtObservaciones.Text & vbCr & " * SOBRAN $US " & Str(Math.Round(DiferencianEFDolares, 2)) & vbCr
            End If

        End If
        ' Card difference is vouchers minus card charges minus card tips. Math.Round uses banker's
        ' rounding, so a difference of 0.5 or less in size rounds to zero and is not reported,
        ' while 2.3 is reported.
        Dim VouchereCobro As Double = CDbl(txtvoucher.Text) - CDbl(txtCobroTarjetas.Text) - CDbl(txtPropinasTarjeta.Text)
        If Math.Round(VouchereCobro) <> 0 Then
            If VouchereCobro < 0 Then
                txtObservaciones.Text = txtObservaciones.Text & vbCr & " * FALTAN TARJETA BS" & Str(Math.Round(VouchereCobro * -1, 2)) & vbCr
            Else
                txtObservaciones.Text = txtObservaciones.Text & vbCr & " * SOBRAN TARJETA BS" & Str(Math.Round(VouchereCobro, 2)) & vbCr
            End If
        End If

        ' The detail in cuentaSTRotrasCajas is appended only when the other-cash difference is
        ' reported.
        Dim DiferenciaOtrasCajas As Double = CDbl(txtOtrasCajasArqueo.Text) - CDbl(txtOtrasCajasBs.Text)
        If Math.Round(DiferenciaOtrasCajas) <> 0 Then
            If DiferenciaOtrasCajas < 0 Then
                txtObservaciones.Text = txtObservaciones.Text & vbCr & " * FALTAN OTRAS CAJAS BS" & Str(Math.Round(DiferenciaOtrasCajas * -1, 2)) & vbCr _
                  & "   -Otras Cajas:" & cuentaSTRotrasCajas & vbCr
            Else
                txtObservaciones.Text = txtObservaciones.Text & vbCr & " * SOBRAN OTRAS CAJAS BS" & Str(Math.Round(DiferenciaOtrasCajas, 2)) & vbCr _
                   & "   -Otras Cajas:" & cuentaSTRotrasCajas & vbCr
            End If
        End If


        Dim objClsTipoCambio As New clsTipoCambio

        ' The dollar difference is converted at the current exchange rate, and all four
        ' differences are summed and rounded to one decimal. With a rate of 7, a cash difference
        ' of -10 and a dollar difference of +2 give 4.0, so the total line reads SOBRAN 4.
        Dim DiferenciaTotal = Math.Round(DiferencianEF + (DiferencianEFDolares * objClsTipoCambio.returnTipoCambio) + VouchereCobro + DiferenciaOtrasCajas, 1)

        If DiferenciaTotal <> 0 Then
            txtObservaciones.Text = txtObservaciones.Text & "_______________________________" & vbCr
            If DiferenciaTotal < 0 Then
                txtObservaciones.Text = txtObservaciones.Text & vbCr & " ** EN TOTAL FALTAN " & Str(Math.Abs(DiferenciaTotal))
            Else
                txtObservaciones.Text = txtObservaciones.Text & vbCr & " ** EN TOTAL SOBRAN " & Str(DiferenciaTotal)
            End If
        Else
            ' The exact-close line also appears when separate differences cancel out, such as a 20
            ' cash shortfall with a 20 card surplus. The lines for the individual differences stay
            ' above it.
            txtObservaciones.Text = txtObservaciones.Text & vbCr & " ** CIERRE EXACTO - EFECT. Y TARJETA "

        End If


        Dim ObjctlArqueo As New ctlArqueo

        With ObjctlArqueo

            ' Arguments are positional and must match the order of Insertar's parameters. The 5
            ' and 1 dollar counts come after the current time and the fixed 0, not next to the
            ' other dollar boxes.
            Call .Insertar(B200CuadroDeTexto.Text, B100CuadroDeTexto.Text, B50CuadroDeTexto.Text, B20CuadroDeTexto.Text, B10CuadroDeTexto.Text, B5CuadroDeTexto.Text, B2CuadroDeTexto.Text, B1CuadroDeTexto.Text, C50CuadroDeTexto.Text, C20CuadroDeTexto.Text, C10CuadroDeTexto.Text, D100CuadroDeTexto.Text, D50CuadroDeTexto.Text, D20CuadroDeTexto.Text, D10CuadroDeTexto.Text, txtvoucher.Text, _MeseroIDini, Now, 0, D5CuadroDeTexto.Text, D1CuadroDeTexto.Text, txtOtrasCajasArqueo.Text)

            ' The ID is read right after the insert, so it refers to this count.
            _arqueoID = .getArqueoID()

        End With


        Dim ObjClsTurnos1 As New clsTurnos

        If ObjClsTurnos1.HayTurnosAbiertos Then

        Else
            ' Sending runs only when no shift remains open. It covers the span from seven days
            ' before the start date picker to now.
            Call checkContigenciaYenviar2(_MeseroIDini, dtpDesdeDate.Value.AddDays(-7), Now, "")
        End If


        ' A completed close reports Cancel, while the cancel-close button reports Abort. Callers
        ' tell the two outcomes apart by this result.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub
    ''' <summary>
    ''' Opens expense entry for the current cashier, then calls loadInfo once the dialog closes so
    ''' the form shows what was added.
    ''' </summary>
    Private Sub butMetergastos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butMetergastos.Click
        Dim frmEntFact As New frmEntGastos

        frmEntFact.Text = "Insertar Gastos"

        frmEntFact.CargarDatos(0, 0, Now(), Now(), True, False, 0, False, "", 0, 0, _MeseroIDini, 0, False, 1, 0)
        frmEntFact.ShowDialog()

        Call loadInfo()
    End Sub
    ''' <summary>
    ''' The password dialog asks for the key only. The void dialog opens only for user type 1 and
    ''' receives the ID of whoever typed the key, not the shift's cashier. loadInfo runs whether or
    ''' not the void dialog opened.
    ''' </summary>
    Private Sub butAnularFactura_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butAnularFactura.Click
        Dim frmInputBoxPasswordclave As New frmInputBoxPassword
        frmInputBoxPasswordclave._soloClave = True
        frmInputBoxPasswordclave.ShowDialog()

        If frmInputBoxPasswordclave._TipoUsuarioID = 1 Then

            Dim frmAnularFactura1 As New frmAnularFactura


            frmAnularFactura1._personalID = frmInputBoxPasswordclave._MeseroID

            frmAnularFactura1.ShowDialog()
        End If
        Call loadInfo()
    End Sub

    Private Sub butCancelarCierre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCancelarCierre.Click
        ' Setting DialogResult on a modal form closes it, so no explicit Close is needed here.
        DialogResult = System.Windows.Forms.DialogResult.Abort
    End Sub
    ''' <summary>
    ''' Both keypad buttons follow the read-only state of the boliviano total. Button1 fills the
    ''' dollar total but is still tied to this box.
    ''' </summary>
    Private Sub txtTotalBs_ReadOnlyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalBs.ReadOnlyChanged
        If txtTotalBs.ReadOnly Then
            btnNitinput.Enabled = False
            Button1.Enabled = False
        Else
            btnNitinput.Enabled = True
            Button1.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Shows the numeric keypad without its two option buttons and with an empty code. Whatever it
    ''' returns in _Observaciones replaces the boliviano total.
    ''' </summary>
    Private Sub btnNitinput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNitinput.Click


        Dim frmTecladoNumerico11 As New frmTecladoNumerico1

        frmTecladoNumerico11.rbBs.Visible = False
        frmTecladoNumerico11.RadioButton1.Visible = False
        frmTecladoNumerico11.txtCodigo.Text = ""

        frmTecladoNumerico11.ShowDialog()
        txtTotalBs.Text = frmTecladoNumerico11._Observaciones
        txtTotalBs.Focus()

    End Sub
    ''' <summary>
    ''' Same keypad flow as the boliviano button, but the result goes to the dollar total.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frmTecladoNumerico11 As New frmTecladoNumerico1

        frmTecladoNumerico11.rbBs.Visible = False
        frmTecladoNumerico11.RadioButton1.Visible = False
        frmTecladoNumerico11.txtCodigo.Text = ""

        frmTecladoNumerico11.ShowDialog()
        txtTotalDolares.Text = frmTecladoNumerico11._Observaciones
        txtTotalDolares.Focus()

    End Sub


    Private Sub C10CuadroDeTexto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles C10CuadroDeTexto.Leave, C20CuadroDeTexto.Leave, C50CuadroDeTexto.Leave, B1CuadroDeTexto.Leave, B2CuadroDeTexto.Leave, B5CuadroDeTexto.Leave, B10CuadroDeTexto.Leave, B20CuadroDeTexto.Leave, B50CuadroDeTexto.Leave, B100CuadroDeTexto.Leave, B200CuadroDeTexto.Leave


        ' Conversion errors are swallowed. While any box holds non-numeric text, the displayed
        ' total keeps its previous value.
        Try
            Dim montoFinal = (CInt(B200CuadroDeTexto.Text) * 200) + (CInt(B100CuadroDeTexto.Text) * 100) + (CInt(B50CuadroDeTexto.Text) * 50) + (CInt(B20CuadroDeTexto.Text) * 20) + (CInt(B10CuadroDeTexto.Text) * 10) + (CInt(B5CuadroDeTexto.Text) * 5) + (CInt(B2CuadroDeTexto.Text) * 2) + (CInt(B1CuadroDeTexto.Text) * 1) + CInt(C50CuadroDeTexto.Text) * 0.5 + CInt(C20CuadroDeTexto.Text) * 0.2 + CInt(C10CuadroDeTexto.Text) * 0.1
            txtTotal.Text = Math.Round(montoFinal, 2)
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Leaving the voucher box also triggers this recalculation, although vouchers are not part of
    ''' the dollar sum.
    ''' </summary>
    Private Sub D1CuadroDeTexto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles D1CuadroDeTexto.Leave, D5CuadroDeTexto.Leave, txtvoucher.Leave, D10CuadroDeTexto.Leave, D20CuadroDeTexto.Leave, D50CuadroDeTexto.Leave, D100CuadroDeTexto.Leave

        Try
            Dim montoFinal As Single = (CInt(D100CuadroDeTexto.Text) * 100) + (CInt(D50CuadroDeTexto.Text) * 50) + (CInt(D20CuadroDeTexto.Text) * 20) + (CInt(D10CuadroDeTexto.Text) * 10) + (CInt(D5CuadroDeTexto.Text) * 5) + (CInt(D1CuadroDeTexto.Text) * 1)
            txtTotalUs.Text = Math.Round(montoFinal, 2)

        Catch ex As Exception

        End Try

    End Sub

End Class
