' Gives this client entry form touch-screen input: when My.Settings.SettingEsTouch is True,
' clicking a field opens a modal on-screen keyboard and copies that form's _Observaciones back
' into the clicked control. Free-text fields and combos use frmObservacionesPedido, while the
' phone and hour fields use the numeric keypad frmTecladoNumerico1. Day, month and year are
' range-checked both when entered by keypad and on Leave, then CargarFecha joins them into
' NacimientoDateTimePicker, whose bound ValueChanged handler recalculates the age field. Button2
' and Button3 route to Guardar and to the Salir override, which confirms before closing with
' DialogResult.No.
Partial Public Class frmEntParaClientes_NT
    Inherits ControlConsumo.FrmAHeredarEnt2

#Region "activar teclado windows xp"
    ''' <summary>
    ''' Each text-field handler in this region follows one pattern: it does nothing unless the touch
    ''' setting is on; otherwise it clears txtCodigo on a new keyboard form and blocks in ShowDialog
    ''' until that form closes. Whatever _Observaciones holds afterwards replaces the field's whole
    ''' text, and the field's old content is not passed to the keyboard. A new keyboard instance is
    ''' created on every click, so nothing typed carries over from one click to the next.
    ''' </summary>
    Private Sub ComplicacionesCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComplicacionesCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            ComplicacionesCuadroDeTexto.Text = f._Observaciones
            ' Focus moves back to the field after the modal keyboard closes, so the caret stays on
            ' the field that was just filled.
            ComplicacionesCuadroDeTexto.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same keyboard round trip as the handler above, writing into MotivoCuadroDeTexto.
    ''' </summary>
    Private Sub MotivoCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MotivoCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            MotivoCuadroDeTexto.Text = f._Observaciones
            MotivoCuadroDeTexto.Focus()
        End If
    End Sub

    Private Sub PersonalesCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PersonalesCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            PersonalesCuadroDeTexto.Text = f._Observaciones
            PersonalesCuadroDeTexto.Focus()
        End If
    End Sub

    Private Sub FamiliaresCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FamiliaresCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            FamiliaresCuadroDeTexto.Text = f._Observaciones
            FamiliaresCuadroDeTexto.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern. Each handler names its own control twice, for the assignment and for the Focus
    ''' call, so a copied handler must change both names.
    ''' </summary>
    Private Sub AcidezCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AcidezCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            AcidezCuadroDeTexto.Text = f._Observaciones
            AcidezCuadroDeTexto.Focus()
        End If
    End Sub

    Private Sub IntestinoCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles IntestinoCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            IntestinoCuadroDeTexto.Text = f._Observaciones
            IntestinoCuadroDeTexto.Focus()
        End If
    End Sub

    Private Sub MedicacionCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MedicacionCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            MedicacionCuadroDeTexto.Text = f._Observaciones
            MedicacionCuadroDeTexto.Focus()
        End If
    End Sub

    Private Sub DesayunoCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DesayunoCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            DesayunoCuadroDeTexto.Text = f._Observaciones
            DesayunoCuadroDeTexto.Focus()
        End If
    End Sub

    Private Sub MediaMananaCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MediaMananaCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            MediaMananaCuadroDeTexto.Text = f._Observaciones
            MediaMananaCuadroDeTexto.Focus()
        End If
    End Sub

    Private Sub AlmuerzoCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AlmuerzoCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            AlmuerzoCuadroDeTexto.Text = f._Observaciones
            AlmuerzoCuadroDeTexto.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same round trip, writing into MeriendaCuadroDeTexto. Each meal field has its own separate
    ''' handler rather than a shared one.
    ''' </summary>
    Private Sub MeriendaCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MeriendaCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            MeriendaCuadroDeTexto.Text = f._Observaciones
            MeriendaCuadroDeTexto.Focus()
        End If
    End Sub

    Private Sub CenaCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CenaCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            CenaCuadroDeTexto.Text = f._Observaciones
            CenaCuadroDeTexto.Focus()
        End If
    End Sub

    Private Sub ColacionesCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColacionesCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            ColacionesCuadroDeTexto.Text = f._Observaciones
            ColacionesCuadroDeTexto.Focus()
        End If
    End Sub

    Private Sub FavoritosCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FavoritosCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            FavoritosCuadroDeTexto.Text = f._Observaciones
            FavoritosCuadroDeTexto.Focus()
        End If
    End Sub


    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is attached with AddHandler or
    ''' called directly. The combo's keyboard input is handled through the Handles clause of
    ''' cboAnsiedad_Click further down.
    ''' </summary>
    Private Sub cboAnsiedad_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            cboAnsiedad.Text = f._Observaciones
            cboAnsiedad.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same round trip as the meal fields, filling BebidasCuadroDeTexto.
    ''' </summary>
    Private Sub BebidasCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BebidasCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            BebidasCuadroDeTexto.Text = f._Observaciones
            BebidasCuadroDeTexto.Focus()
        End If
    End Sub

    Private Sub ObservacionAdicionalCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ObservacionAdicionalCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            ObservacionAdicionalCuadroDeTexto.Text = f._Observaciones
            ObservacionAdicionalCuadroDeTexto.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause, like cboAnsiedad_MouseClick. cboTEjercicio_Click is the method bound
    ''' to this combo.
    ''' </summary>
    Private Sub cboTEjercicio_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            cboTEjercicio.Text = f._Observaciones
            cboTEjercicio.Focus()
        End If
    End Sub

    Private Sub cboFrecuencia_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            cboFrecuencia.Text = f._Observaciones
            cboFrecuencia.Focus()
        End If
    End Sub

    Private Sub TEjercicioCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TEjercicioCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            TEjercicioCuadroDeTexto.Text = f._Observaciones
            TEjercicioCuadroDeTexto.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same round trip for RefrescoscCuadroDeTexto; the control name is used here exactly as the
    ''' designer declares it.
    ''' </summary>
    Private Sub RefrescoscCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RefrescoscCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            RefrescoscCuadroDeTexto.Text = f._Observaciones
            RefrescoscCuadroDeTexto.Focus()
        End If
    End Sub

    Private Sub PostreAlmuerzoCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PostreAlmuerzoCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            PostreAlmuerzoCuadroDeTexto.Text = f._Observaciones
            PostreAlmuerzoCuadroDeTexto.Focus()
        End If
    End Sub

    Private Sub RefrescoCenaCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RefrescoCenaCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            RefrescoCenaCuadroDeTexto.Text = f._Observaciones
            RefrescoCenaCuadroDeTexto.Focus()
        End If
    End Sub

    Private Sub PostreCenaCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PostreCenaCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.txtCodigo.Text = ""
            f.ShowDialog()
            PostreCenaCuadroDeTexto.Text = f._Observaciones
            PostreCenaCuadroDeTexto.Focus()
        End If
    End Sub


    ''' <summary>
    ''' The phone field uses the numeric keypad instead of the text keyboard. GroupBox1 on the
    ''' keypad is hidden and txtCodigo cleared before the dialog opens, and the keypad's
    ''' _Observaciones then replaces the field's text.
    ''' </summary>
    Private Sub CelCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CelCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmTecladoNumerico1 = New frmTecladoNumerico1
            f.GroupBox1.Visible = False
            f.txtCodigo.Text = ""
            f.ShowDialog()
            CelCuadroDeTexto.Text = f._Observaciones
            CelCuadroDeTexto.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Despite the picker name, the keypad result goes into HDesayuno and focus moves there. With
    ''' no Handles clause, this runs only if attached elsewhere.
    ''' </summary>
    Private Sub HoraDesayunoDateTimePicker_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmTecladoNumerico1 = New frmTecladoNumerico1
            f.GroupBox1.Visible = False
            f.txtCodigo.Text = ""
            f.ShowDialog()
            HDesayuno.Text = f._Observaciones
            HDesayuno.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Unlike the phone handler, this one shows the keypad without hiding GroupBox1 or clearing
    ''' txtCodigo, and it does not move focus back afterwards.
    ''' </summary>
    Private Sub HDesayuno_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HDesayuno.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmTecladoNumerico1 = New frmTecladoNumerico1
            f.ShowDialog()
            HDesayuno.Text = f._Observaciones
        End If
    End Sub

    ''' <summary>
    ''' The keypad opens, but its result is never read, so the clicked control's text stays
    ''' unchanged whatever is typed.
    ''' </summary>
    Private Sub MDesayuno_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmTecladoNumerico1 = New frmTecladoNumerico1
            f.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same keypad round trip as HDesayuno_MouseClick, filling HMañana.
    ''' </summary>
    Private Sub HMañana_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HMañana.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmTecladoNumerico1 = New frmTecladoNumerico1
            f.ShowDialog()
            HMañana.Text = f._Observaciones
        End If
    End Sub

    Private Sub MMañana_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmTecladoNumerico1 = New frmTecladoNumerico1
            f.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same keypad round trip for HAlmuerzo. No range check is applied to the hour value, unlike
    ''' the day, month and year fields.
    ''' </summary>
    Private Sub HAlmuerzo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HAlmuerzo.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmTecladoNumerico1 = New frmTecladoNumerico1
            f.ShowDialog()
            HAlmuerzo.Text = f._Observaciones
        End If
    End Sub

    Private Sub MAlmuerzo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmTecladoNumerico1 = New frmTecladoNumerico1
            f.ShowDialog()
        End If
    End Sub

    Private Sub HMerienda_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HMerienda.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmTecladoNumerico1 = New frmTecladoNumerico1
            f.ShowDialog()
            HMerienda.Text = f._Observaciones
        End If
    End Sub

    Private Sub MMerienda_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmTecladoNumerico1 = New frmTecladoNumerico1
            f.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same keypad round trip for HCena.
    ''' </summary>
    Private Sub HCena_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HCena.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmTecladoNumerico1 = New frmTecladoNumerico1
            f.ShowDialog()
            HCena.Text = f._Observaciones
        End If
    End Sub

    Private Sub MCena_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmTecladoNumerico1 = New frmTecladoNumerico1
            f.ShowDialog()
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Overrides the inherited exit action. Answering Yes closes the form, while answering No
    ''' leaves it open with its data untouched.
    ''' </summary>
    Public Overrides Sub Salir()
        Dim msgbRta As MsgBoxResult
        msgbRta = MsgBox(" Desea Salir del formulario? ", MsgBoxStyle.YesNo, " Salir ")
        If msgbRta = MsgBoxResult.Yes Then
            ' DialogResult is set before Close, so a caller that opened this form with ShowDialog
            ' receives No.
            DialogResult = DialogResult.No
            Me.Close()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Saving is delegated entirely to the inherited Guardar.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Guardar()
    End Sub

    ''' <summary>
    ''' Routes to the Salir override above, so the button also asks for confirmation.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Salir()
    End Sub

    ''' <summary>
    ''' Age in whole years is the day difference divided by 365, with Int dropping the fraction. For
    ''' example, 7300 days gives exactly 20, and 7304 days gives 20.01, which becomes 20. Leap days
    ''' are not counted, so the result can turn over a few days before the real birthday. A birth
    ''' value later than Now makes the difference negative, and Int rounds that down, so -0.5
    ''' becomes -1. The bound copy of this calculation is NacimientoDateTimePicker_ValueChanged_1.
    ''' </summary>
    Private Sub NacimientoDateTimePicker_ValueChanged(sender As Object, e As EventArgs)
        EdadCuadroDeTexto.Text = Int(DateDiff(DateInterval.Day, NacimientoDateTimePicker.Value, Now) / 365)
    End Sub

    ''' <summary>
    ''' The Lugar fields use the text keyboard but neither clear txtCodigo nor move focus back after
    ''' the dialog closes.
    ''' </summary>
    Private Sub LugarDesayunoCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LugarDesayunoCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.ShowDialog()
            LugarDesayunoCuadroDeTexto.Text = f._Observaciones
        End If
    End Sub

    Private Sub LugarMediaMananaCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LugarMediaMananaCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.ShowDialog()
            LugarMediaMananaCuadroDeTexto.Text = f._Observaciones
        End If
    End Sub

    Private Sub LugarAlmuerzoCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LugarAlmuerzoCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.ShowDialog()
            LugarAlmuerzoCuadroDeTexto.Text = f._Observaciones
        End If
    End Sub

    Private Sub LugarMeriendaCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LugarMeriendaCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.ShowDialog()
            LugarMeriendaCuadroDeTexto.Text = f._Observaciones
        End If
    End Sub

    Private Sub LugarCenaCuadroDeTexto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LugarCenaCuadroDeTexto.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.ShowDialog()
            LugarCenaCuadroDeTexto.Text = f._Observaciones
        End If
    End Sub

    ''' <summary>
    ''' The combos are bound through Click rather than MouseClick, and the keyboard result is
    ''' written straight into the combo's Text.
    ''' </summary>
    Private Sub cboAnsiedad_Click(sender As Object, e As EventArgs) Handles cboAnsiedad.Click
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.ShowDialog()
            cboAnsiedad.Text = f._Observaciones
        End If
    End Sub

    Private Sub cboFrecuencia_Click(sender As Object, e As EventArgs) Handles cboFrecuencia.Click
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.ShowDialog()
            cboFrecuencia.Text = f._Observaciones
        End If
    End Sub

    Private Sub cboTEjercicio_Click(sender As Object, e As EventArgs) Handles cboTEjercicio.Click
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmObservacionesPedido = New frmObservacionesPedido
            f.ShowDialog()
            cboTEjercicio.Text = f._Observaciones
        End If
    End Sub

    ''' <summary>
    ''' The keypad value is a string compared with numbers through implicit conversion, so a
    ''' non-numeric result raises InvalidCastException during the comparison. An empty result is
    ''' skipped, leaving the field as it was. Values from 1 to 31 are accepted without checking them
    ''' against the month, so day 31 with month 2 is accepted here and then rejected later by IsDate
    ''' in CargarFecha.
    ''' </summary>
    Private Sub txtDia_MouseClick(sender As Object, e As MouseEventArgs) Handles txtDia.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmTecladoNumerico1 = New frmTecladoNumerico1
            f.ShowDialog()
            If f._Observaciones <> "" Then
                If f._Observaciones <= 31 And f._Observaciones > 0 Then
                    txtDia.Text = f._Observaciones
                Else
                    MsgBox("El numero no corresponde a un día del mes")
                End If
            End If
        End If


        ' Runs on every click, even with the touch setting off or after a rejected value, so the
        ' date is rebuilt from whatever text the three fields hold right now.
        CargarFecha()

    End Sub

    ''' <summary>
    ''' Same flow as txtDia_MouseClick, but the accepted range is 1 to 12.
    ''' </summary>
    Private Sub txtMes_MouseClick(sender As Object, e As MouseEventArgs) Handles txtMes.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmTecladoNumerico1 = New frmTecladoNumerico1
            f.ShowDialog()
            If f._Observaciones <> "" Then
                If f._Observaciones <= 12 And f._Observaciones > 0 Then
                    txtMes.Text = f._Observaciones
                Else
                    MsgBox("El numero no corresponde a un mes del año")
                End If
            End If
        End If

        CargarFecha()
    End Sub

    Private Sub txtAño_MouseClick(sender As Object, e As MouseEventArgs) Handles txtAño.MouseClick
        If My.Settings.SettingEsTouch = True Then
            Dim f As frmTecladoNumerico1 = New frmTecladoNumerico1
            f.ShowDialog()
            If f._Observaciones <> "" Then
                ' The upper limit is the current year, so future years are refused. Any positive
                ' year below it, even a very small one, passes this check.
                If f._Observaciones <= Today.Year And f._Observaciones > 0 Then
                    txtAño.Text = f._Observaciones
                Else
                    MsgBox("El numero no puede ser mayor al año vigente")
                End If
            End If
        End If

        CargarFecha()
    End Sub

    ''' <summary>
    ''' Builds a day/month/year string and assigns it to the picker only when IsDate accepts it.
    ''' IsDate uses the current culture, so the day-first order is read as intended only under a
    ''' culture that expects it. Empty parts produce a string like "//" that fails IsDate, and the
    ''' picker keeps its previous value. Assigning Value raises the picker's ValueChanged event,
    ''' which updates the age field. A year accepted by the range checks but earlier than the
    ''' picker's MinDate causes DateTimePicker to throw ArgumentOutOfRangeException here.
    ''' </summary>
    Public Sub CargarFecha()
        Dim Fecha As String
        Fecha = txtDia.Text & "/" & txtMes.Text & "/" & txtAño.Text
        If IsDate(Fecha) Then
            NacimientoDateTimePicker.Value = CDate(Fecha)
        End If
    End Sub


    ''' <summary>
    ''' Validates typed input as the keypad handler does. An out-of-range value only shows a
    ''' message: the text stays in the field, focus is not held, and CargarFecha is not called, so
    ''' the picker keeps its last valid date.
    ''' </summary>
    Private Sub txtDia_Leave(sender As Object, e As EventArgs) Handles txtDia.Leave
        If txtDia.Text <> "" Then
            If txtDia.Text <= 31 And txtDia.Text > 0 Then
                CargarFecha()
            Else
                MsgBox("El numero no corresponde a un día del mes")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Month counterpart of txtDia_Leave, accepting 1 to 12 under the same string-to-number
    ''' comparison.
    ''' </summary>
    Private Sub txtMes_Leave(sender As Object, e As EventArgs) Handles txtMes.Leave
        If txtMes.Text <> "" Then
            If txtMes.Text <= 12 And txtMes.Text > 0 Then
                CargarFecha()
            Else
                MsgBox("El numero no corresponde a un mes del año")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Year counterpart. The date is rebuilt only when the year is positive and not later than the
    ''' current year.
    ''' </summary>
    Private Sub txtAño_Leave(sender As Object, e As EventArgs) Handles txtAño.Leave
        If txtAño.Text <> "" Then
            If txtAño.Text <= Today.Year And txtAño.Text > 0 Then
                CargarFecha()
            Else
                MsgBox("El numero no puede ser mayor al año vigente")
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the age calculation actually bound to the picker. It runs for user picks and for
    ''' each Value assignment made by CargarFecha.
    ''' </summary>
    Private Sub NacimientoDateTimePicker_ValueChanged_1(sender As Object, e As EventArgs) Handles NacimientoDateTimePicker.ValueChanged
        EdadCuadroDeTexto.Text = Int(DateDiff(DateInterval.Day, NacimientoDateTimePicker.Value, Now) / 365)
    End Sub
End Class
