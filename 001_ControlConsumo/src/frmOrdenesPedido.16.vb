' Partial order-entry form code that moves a visit to another table, shows product tooltips,
' reloads the product list by category, saves take-away or waiting-guest details, and edits the
' pickup time. Changing tables first checks permissions against gStyleBoliches1 and
' _tipoUsuarioID. It then opens a table-picker dialog and, on OK, repoints ctlMesa1 and ctlVis at
' the destination table and its visit. Text fields are filled through modal keyboard dialogs that
' hand back _Observaciones. The pickup time is kept in step across txtHrs/txtMin, the hr/min
' fields and dtpPasaraAbuscar, so edits in one place flow to the others.
Imports ControlConsumoLib
Imports ConfigRennelor
Imports ConfigRennelor.configuration
Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm


    ''' <summary>
    ''' Three style ids skip all permission checks. If the bill was already printed, only user type
    ''' 1 (and also type 7 outside estilo76) may go on, except for the style ids listed in the
    ''' non-estilo76 branch. If it was not printed, only user type 2 is stopped, again with listed
    ''' style exemptions.
    ''' </summary>
    Private Sub butCambiarMesa_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butCambiarMesa.Click
        Try
            ' Set from the dialog. When it is True, the destination table already had a visit, so
            ' the client combo and its discount are refreshed at the end.
            Dim mesaOcupada = False
            If gStyleBoliches1 = 86 Or gStyleBoliches1 = 554 Or gStyleBoliches1 = 319 Then
            Else
                If gStyleBoliches1 = configuration.styleBolichesId.estilo76 Then
                    If ctlVis.DevolverImprimioCuenta(ctlVis.GetID()) Then
                        If _tipoUsuarioID = 1 Then
                            Dim cFac1 As New ctlFacturas
                            ' The message only warns that an invoice exists for this visit; it
                            ' does not exit, so the table change still goes ahead.
                            If cFac1.buscarPorVisitaID(ctlVis.GetID, False) Then
                                MsgBox("Esta cuenta ya fue facturada! no deberia estar haciendo cambios.")
                            End If
                        Else
                            MsgBox("Contacte un administrador para realizar esta tarea.")
                            Exit Sub
                        End If
                    Else
                        If _tipoUsuarioID = 2 And (Not gStyleBoliches1 = 252 And Not gStyleBoliches1 = 270) Then
                            MsgBox("Contacte un cajero/supervisor/administrador para realizar esta tarea.")
                            Exit Sub
                        End If
                    End If
                Else
                    If ctlVis.DevolverImprimioCuenta(ctlVis.GetID()) Then
                        If _tipoUsuarioID = 1 Or _tipoUsuarioID = 7 Then
                            Dim cFac1 As New ctlFacturas
                            If cFac1.buscarPorVisitaID(ctlVis.GetID, False) Then
                                MsgBox("Esta cuenta ya fue facturada! no deberia estar haciendo cambios.")
                            End If
                        Else
                            If Not gStyleBoliches1 = 347 And Not gStyleBoliches1 = 393 And Not gStyleBoliches1 = 505 And Not gStyleBoliches1 = 502 And Not gStyleBoliches1 = 254 And Not gStyleBoliches1 = 398 And Not gStyleBoliches1 = 497 And Not gStyleBoliches1 = 497 And Not gStyleBoliches1 = 400 And Not gStyleBoliches1 = 378 Then
                                MsgBox("Contacte un administrador/supervisor para realizar esta tarea.")
                                Exit Sub
                            End If
                        End If
                    Else
                        If _tipoUsuarioID = 2 And (Not gStyleBoliches1 = 347 And Not gStyleBoliches1 = 252 And Not gStyleBoliches1 = 270 And Not gStyleBoliches1 = 378 And Not gStyleBoliches1 = 393 And Not gStyleBoliches1 = 505 And Not gStyleBoliches1 = 502) Then
                            MsgBox("Contacte un cajero/supervisor/administrador para realizar esta tarea.")
                            Exit Sub
                        End If
                    End If
                End If

            End If
            ' Taken before the dialog opens, so that a cancelled dialog still ends with
            ' responsabilizar applying the client currently selected in the combo.
            _ClienteResponsableID = cboCliente.SelectedValue
            If PropiedadesGenerales._DesdeLayout Then
                Dim pForm As New frmLayout 'mesas
                pForm._TipoUsuarioID = _tipoUsuarioID
                pForm._meseroID = _meseroIDlogged
                ' The picker is set up in change-table mode, with the current table name and visit
                ' id as the source.
                pForm.ini_(False)
                pForm._ParaCambiarMesa = True
                pForm.CambiarMesa(txtMesa.Text, ctlVis.GetID())
                pForm.Owner = Me
                pForm.ShowDialog()
                Focus()
                ' On OK the table is loaded first and then its last active visit, so every later
                ' ctlVis.GetID call refers to the destination visit. The responsible client comes
                ' from the destination visit.
                If pForm.DialogResult = DialogResult.OK Then
                    ctlMesa1.SetID(pForm.getMesaID)
                    ctlMesa1.loadMesaPorID()
                    ctlVis.ToLoadLastVisitaActivaByMesaID(pForm.getMesaID)
                    mesaOcupada = pForm._Ocupada
                    _ClienteResponsableID = ctlVis.DevolverclienteID(pForm._VisitaDest)
                    txtMesa.Text = ctlMesa1.GetNombre
                    recalculaEl10()
                End If
            Else
                Dim pform As New frmCambiarMesa
                pform.ini_(ctlVis.GetID(), ctlMesa1.GetID, _meseroIDlogged, _tipoUsuarioID, txtMesa.Text)
                pform.Owner = Me
                pform.ShowDialog()
                Focus()
                ' Unlike the layout branch, _Ocupada is read here even when the dialog is
                ' cancelled.
                mesaOcupada = pform._Ocupada
                If pform.DialogResult = Windows.Forms.DialogResult.OK Then

                    ctlMesa1.SetID(pform._mesaId)
                    ctlMesa1.loadMesaPorID()
                    ctlVis.ToLoadLastVisitaActivaByMesaID(pform._mesaId)
                    recalculaEl10()
                    _ClienteResponsableID = ctlVis.DevolverclienteID(pform._VisitaDest)
                    txtMesa.Text = ctlMesa1.GetNombre
                End If
            End If
            ' Runs on both OK and cancel, against whatever visit ctlVis now holds.
            ctlVis.responsabilizar(_ClienteResponsableID)
            If mesaOcupada Then
                cboCliente.SelectedValue = _ClienteResponsableID
                ' The discount is reapplied for the destination visit's client, which may differ
                ' from the client that was previously selected.
                AplicarDescuento(cboCliente.SelectedValue)
            End If
        Catch ex As Exception
            ' Any failure is only shown to the user. Changes already made, such as reloading the
            ' table, are not undone.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a tooltip for the product under the cursor. It is skipped for an empty list, for
    ''' estilo49, and for user type 3 under two style ids.
    ''' </summary>
    Private Sub uxListbox1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lbProductos.MouseMove
        Try
            If lbProductos.Items.Count = 0 Then
                Exit Sub
            End If
            If gStyleBoliches1 = configuration.styleBolichesId.estilo49 Then
                Exit Sub
            End If
            If (gStyleBoliches1 = 136 Or gStyleBoliches1 = 353) And _tipoUsuarioID = 3 Then
                Exit Sub
            End If
            Dim pt As Point = lbProductos.PointToClient(MousePosition)
            ' Small moves are ignored. Because the comparisons are strict, only movement within ±4
            ' px vertically and ±9 px horizontally counts as small. Example: with a last position
            ' of (50,100), the point (58,103) is ignored, while (60,103) is processed and becomes
            ' the new last position.
            If (pt.Y > lastMousePosition.Y - 5 And pt.Y < lastMousePosition.Y + 5 And pt.X > lastMousePosition.X - 10 And pt.X < lastMousePosition.X + 10) Then
            Else
                lastMousePosition = pt
                Dim index As Integer = lbProductos.IndexFromPoint(pt)
                ' IndexFromPoint returns -1 over empty space below the items, and the tooltip is
                ' then cleared.
                If index > -1 Then
                    Dim pTooltip As String = ""
                    If gStyleBoliches1 = -17 Or gStyleBoliches1 = 511 Then
                        pTooltip &= ctlPro.toReturnToolTipCodigo(lbProductos.Items(index).ToString())
                    Else
                        ' The second argument is True when chbEnMesa is unchecked. Two style ids
                        ' get the code tooltip instead of the stock tooltip.
                        pTooltip &= ctlPro.toReturnToolTipStock(lbProductos.Items(index).ToString(), chbEnMesa.Checked = False)
                    End If
                    ' The Graphics object is created only to measure the text and is disposed
                    ' right after.
                    Dim canv = lbProductos.CreateGraphics
                    Dim tamet = canv.MeasureString(pTooltip, lbProductos.Font)
                    If tamet.Width > lbProductos.ClientRectangle.Width Then
                        ToolTip1.SetToolTip(lbProductos, pTooltip)
                    Else
                        ToolTip1.SetToolTip(lbProductos, pTooltip)
                    End If
                    canv.Dispose()
                Else
                    ToolTip1.SetToolTip(lbProductos, "")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing unless flagLoading is True. A take-away id takes precedence over a
    ''' waiting-guest id, and when neither is above zero nothing is saved. There is no Try, so a
    ''' non-numeric quantity makes CInt throw to the caller.
    ''' </summary>
    Private Sub guardarDetalles()
        If Not flagLoading Then Exit Sub
        If ctlVis.GetParaLlevarID > 0 Then
            If txtPedidoNombre.Text.Length = 0 Then
                MsgBox("Por favor rellene el nombre de la persona que hizo el pedido")
                Exit Sub
            End If
            Dim cP = New ctlParaLLevar()
            cP.SetParaLlevarID(ctlVis.GetParaLlevarID)
            cP.GuardarParaLlevar(txtPedidoNombre.Text, txtPedidoNombreFactura.Text, txtPedidoNIT.Text, dtpPasaraAbuscar.Value, txtPedidoTelefono.Text, txtDireccion.Text, cboMotociclista.SelectedValue, txtNotas.Text, _laty_num, _lonx_num, _metodoPago, txtPedidoEmail.Text)
        ElseIf ctlVis.GetPersonaSinMesaID > 0 Then
            If txtEsperandoNombre.Text.Length = 0 Or txtEsperandoCantidad.Text.Length = 0 Then
                MsgBox("Por favor rellene todos los campos")
                Exit Sub
            End If
            Dim cPsm = New ctlPersonasSinMesa()
            cPsm.SetPersonaSinMesaID(ctlVis.GetPersonaSinMesaID)
            cPsm.GuardarPersonaSinMesa(txtEsperandoNombre.Text, CInt(txtEsperandoCantidad.Text))
        End If
    End Sub
    ''' <summary>
    ''' Opens the text-entry dialog preloaded with the current value and writes its _Observaciones
    ''' back. The name, invoice-name, NIT and phone buttons below follow the same pattern, and the
    ''' NIT and phone buttons use the numeric keypad.
    ''' </summary>
    Private Sub butEsperandoCantidad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butEsperandoCantidad.Click 'METODO para esperandoCantidad
        Dim pForm As New frmObservacionesPedido
        pForm.txtCodigo.Text = txtEsperandoCantidad.Text
        pForm.Owner = Me
        pForm.ShowDialog()
        Focus()
        txtEsperandoCantidad.Text = pForm._Observaciones
        txtEsperandoCantidad.Focus()
    End Sub
    Private Sub butEsperandoNombre_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butEsperandoNombre.Click 'METODO para esperandoNombre
        Dim pForm As New frmObservacionesPedido
        pForm.txtCodigo.Text = txtEsperandoNombre.Text
        pForm.Owner = Me
        pForm.ShowDialog()
        Focus()
        txtEsperandoNombre.Text = pForm._Observaciones
        txtEsperandoNombre.Focus()
    End Sub

    Private Sub ListBox1_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lbProductos.MouseDoubleClick
        enviarOrdenPedido()
    End Sub

    ''' <summary>
    ''' Remembers the category for later reloads and fills the list with the "Nombre" column only.
    ''' The double-click handler works from these names. For estilo116 a different product query is
    ''' used. Errors are swallowed, which can leave the list cleared.
    ''' </summary>
    Public Sub recargarProductos(ByVal id As String)
        Try
            _categoriaSeleccionada = id
            Dim dtbProductosFiltrado As DataTable
            If gStyleBoliches1 = configuration.styleBolichesId.estilo116 Then
                dtbProductosFiltrado = ctlPro.ToReturnProductosByTipo1(id)
            Else
                dtbProductosFiltrado = ctlPro.ToReturnProductosActivosByTipo1(id)
            End If
            lbProductos.Items.Clear()
            For i = 0 To dtbProductosFiltrado.Rows.Count - 1
                lbProductos.Items.Add(dtbProductosFiltrado.Rows(i)("Nombre"))
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The category id is read from the current cell rather than from e. A Nothing value becomes an
    ''' empty string before the reload.
    ''' </summary>
    Private Sub dgvTiposProductos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTiposProductos.CellClick

        Dim indexRow As Integer
        Dim indexCol As Integer
        indexRow = dgvTiposProductos.CurrentRow.Index
        indexCol = dgvTiposProductos.CurrentCell.ColumnIndex

        recargarProductos(CStr(VariableGeneral.NZ(dgvTiposProductos.Rows(indexRow).Cells(indexCol).Value, "")))


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnNombre.Click
        Dim pForm As New frmObservacionesPedido
        pForm.txtCodigo.Text = txtPedidoNombre.Text
        pForm.Owner = Me
        pForm.ShowDialog()
        Focus()
        txtPedidoNombre.Text = pForm._Observaciones
        txtPedidoNombre.Focus()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btnNombreFac.Click
        Dim pForm As New frmObservacionesPedido
        pForm.txtCodigo.Text = txtPedidoNombreFactura.Text
        pForm.Owner = Me
        pForm.ShowDialog()
        Focus()
        txtPedidoNombreFactura.Text = pForm._Observaciones
        txtPedidoNombreFactura.Focus()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles btnNit.Click
        Dim pform As New frmTecladoNumerico1
        pform.txtCodigo.Text = txtPedidoNIT.Text
        pform.Owner = Me
        pform.ShowDialog()
        Focus()
        txtPedidoNIT.Text = pform._Observaciones
        txtPedidoNIT.Focus()
    End Sub

    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles btnTelefono.Click
        Dim pform As New frmTecladoNumerico1
        pform.txtCodigo.Text = txtPedidoTelefono.Text
        pform.Owner = Me
        pform.ShowDialog()
        Focus()
        txtPedidoTelefono.Text = pform._Observaciones
        txtPedidoTelefono.Focus()
    End Sub
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles btnHora.Click
        Dim pForm As New frmTecladoNumerico1
        pForm.txtCodigo.Text = txtHrs.Text
        pForm.txtCodigo.Numerico_EsNumerico = True
        pForm.Owner = Me
        pForm.ShowDialog()
        Focus()
        txtHrs.Text = pForm._Observaciones
        hr = CInt(txtHrs.Text)
        dtpPasaraAbuscar.Value = Today.AddHours(hr).AddMinutes(min)
        FormatDateTime(dtpPasaraAbuscar.Value, DateFormat.ShortTime)
        txtHrs.Text = pForm._Observaciones
    End Sub

    ''' <summary>
    ''' Same flow as the hour button, using the stored hr. This dialog gets no Owner, and focus is
    ''' not restored afterwards.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles btnMinuto.Click
        Dim pform As New frmTecladoNumerico1
        pform.txtCodigo.Text = txtMin.Text
        pform.txtCodigo.Numerico_EsNumerico = True
        pform.ShowDialog()
        txtMin.Text = pform._Observaciones
        min = CInt(txtMin.Text)
        dtpPasaraAbuscar.Value = Today.AddHours(hr).AddMinutes(min)
        FormatDateTime(dtpPasaraAbuscar.Value, DateFormat.ShortTime)
        txtMin.Text = pform._Observaciones
    End Sub

    ''' <summary>
    ''' When the picker loses focus, both text boxes and the hr/min fields are resynced from its
    ''' value.
    ''' </summary>
    Private Sub dtpPasaraAbuscar_Leave(sender As Object, e As EventArgs) Handles dtpPasaraAbuscar.Leave
        FormatDateTime(dtpPasaraAbuscar.Value, DateFormat.ShortTime)
        txtMin.Text = dtpPasaraAbuscar.Value().Minute
        txtHrs.Text = dtpPasaraAbuscar.Value().Hour
        hr = CInt(txtHrs.Text)
        min = CInt(txtMin.Text)

    End Sub

    ''' <summary>
    ''' Keeps hr and min matching the picker after every change. This includes changes made in code
    ''' by the hour and minute buttons. Parse errors are swallowed.
    ''' </summary>
    Private Sub dtpPasaraAbuscar_ValueChanged(sender As Object, e As EventArgs) Handles dtpPasaraAbuscar.ValueChanged
        Try
            txtMin.Text = dtpPasaraAbuscar.Value.Minute
            txtHrs.Text = dtpPasaraAbuscar.Value.Hour
            hr = CInt(txtHrs.Text)
            min = CInt(txtMin.Text)
        Catch ex As Exception
        End Try
    End Sub
End Class
