' Runs the order form's customer-facing display and several input helpers. When a new order
' starts, InicializarPantallaCliente can open a pole display form whose grid is bound to the same
' data source as the order grid, and places it on the second or third monitor. The RowsAdded and
' RowsRemoved events then keep its total in step with the order. Other handlers park an order as
' waiting, show running sales totals by configured style, steer the cursor and filter keys in the
' order grid, and collect the payment method and change through a keypad dialog. _pedidoEspera
' stays True while an order is being parked, so InicializarPantallaCliente returns early if it is
' called during that time.
Imports ControlConsumoLib
Imports Syncfusion.Windows.Forms

Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

    Sub InicializarPantallaCliente()

        Dim eTurnos As Boolean
        eTurnos = False

        If eTurnos Then
            If frmTurnos1 Is Nothing Then
                frmTurnos1 = New frmTurneros
                frmTurnos1.Show()
            Else
                If frmTurnos1.CanFocus = False Then
                    frmTurnos1 = New frmTurneros
                    frmTurnos1.Show()
                End If
            End If
            Dim herramientas As System.Windows.Forms.Screen() = System.Windows.Forms.Screen.AllScreens
            If herramientas.length = 3 Then
                frmTurnos1.Left = herramientas(0).Bounds.Width + herramientas(1).WorkingArea.Width
                frmTurnos1.Top = 0
            End If
            If herramientas.length = 2 Then
                frmTurnos1.Left = herramientas(0).Bounds.Width
                frmTurnos1.Top = 0
            End If
            frmTurnos1.WindowState = FormWindowState.Maximized
            frmTurnos1.resize1()
        Else
            ' Any one of these skips the pole display: a take-away id above zero, a secondary
            ' order, an order being parked, fast-food mode off, or an order opened from history.
            ' VB's Or does not short-circuit, so GetParaLlevarID is always called.
            If (ctlVis.GetParaLlevarID() > 0) Or _pedidoSecundario Or _pedidoEspera Or ConfigRennelor.configuration.gComidaRapida = False Or _desdeHistorico Then
                Exit Sub
            Else
                ' There are three cases. With no pole form yet, one is created and configured. An
                ' existing form that cannot take focus is rebuilt the same way. Otherwise the
                ' existing form is only shown and maximized again.
                If frmPole Is Nothing Then
                    frmPole = New frmPoleDisplay
                    ' Both grids point at the same data source, so the pole display shows the
                    ' order's own rows rather than a separate list.
                    frmPole.dgvPedido.DataSource = dgvPedido.DataSource
                    Dim frm As System.Windows.Forms.Screen()
                    With frmPole.dgvPedido
                        ' Columns are looked up by name, and every name listed must exist in the
                        ' bound source. A missing one gives Nothing from the indexer, and setting
                        ' Visible on it throws outside any Try.
                        .Columns("ID").Visible = False
                        .Columns("ProductoID").Visible = False
                        .Columns("Precio").Visible = True
                        ' DisplayIndex is zero-based, so 3 makes Precio the fourth column on
                        ' screen.
                        .Columns("Precio").DisplayIndex = 3
                        .Columns("Impresora").Visible = False
                        .Columns("ManejarStock").Visible = False
                        .Columns("Observaciones").Visible = False
                        .Columns("ConRecipienteLlevar").Visible = False
                        .Columns("ProductosCombo").Visible = False
                        .Columns("porKilo").Visible = False
                        .Columns("MeseroID").Visible = False
                        .Columns("AlmacenID").Visible = False
                        .Columns("PrecioOri").Visible = False
                        .Columns("Sector").Visible = False
                        .Columns("Cantidad").HeaderText = "Cant."
                        ' Automatic sizing is switched off so the fixed pixel widths below are not
                        ' recalculated.
                        .AutoSize = False
                        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                        ' Any exception here is swallowed. A failure stops the remaining width
                        ' assignments, so if Total were missing, Precio would keep its default
                        ' width.
                        Try
                            .Columns("Producto").Width = 490
                            .Columns("Cantidad").Width = 100
                            .Columns("Total").Width = 100
                            .Columns("Precio").Width = 100
                        Catch ex As Exception
                        End Try

                        .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
                        .ColumnHeadersHeight = 100
                        .AllowUserToAddRows = False
                        .RowHeadersVisible = False
                        ' Format is chosen from each column's value type name. A name containing
                        ' "Int" (Int32, Int64 and so on) gets grouped whole numbers, e.g. 1234567
                        ' as 1,234,567 with the current culture's separator. Double or Decimal
                        ' gets up to five decimals, e.g. 1234.5 as 1,234.5. Columns without a
                        ' ValueType keep their default style.
                        For i As Integer = 0 To .ColumnCount - 1
                            If IsNothing(.Columns(i).ValueType) = False Then
                                If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                                    .Columns(i).DefaultCellStyle.Format = "###,###,##0"
                                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                                ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Or .Columns(i).ValueType.Name = "Double" Then
                                    .Columns(i).DefaultCellStyle.Format = "###,###,##0.#####"
                                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                End If
                            End If

                        Next
                    End With

                    ' The form is shown, then moved, then maximized. Windows maximizes a form on
                    ' the monitor holding its position, so setting Left first makes it fill the
                    ' target screen.
                    frmPole.Show()

                    frm = System.Windows.Forms.Screen.AllScreens

                    ' With three screens, the offset is the full width of screen 0 plus the
                    ' working-area width of screen 1. For example, two 1920-pixel screens with
                    ' full-width working areas give Left = 3840, the left edge of a third screen
                    ' placed to their right. This relies on AllScreens listing the monitors left
                    ' to right.
                    If frm.Length = 3 Then

                        Dim Left As Integer
                        Left = 0
                        ' For the SolvoRia style a fixed offset is used instead of one computed
                        ' from the screens.
                        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.SolvoRia Then
                            Left = 3286
                        Else
                            Left = frm(0).Bounds.Width + frm(1).WorkingArea.Width
                        End If
                        frmPole.Left = Left
                        frmPole.Top = 0
                    End If
                    ' With two screens the form starts where screen 0 ends, e.g. Left = 1920. With
                    ' one screen, or more than three, no position is set and the form maximizes
                    ' wherever it opened.
                    If frm.Length = 2 Then
                        frmPole.Left = frm(0).Bounds.Width
                        frmPole.Top = 0
                    End If
                    frmPole.WindowState = FormWindowState.Maximized

                Else
                    ' A form that cannot take focus is treated as unusable. It is replaced by a
                    ' freshly configured one bound to the current data source.
                    If frmPole.CanFocus = False Then
                        frmPole = New frmPoleDisplay
                        frmPole.dgvPedido.DataSource = dgvPedido.DataSource
                        Dim frm As System.Windows.Forms.Screen()
                        With frmPole.dgvPedido
                            .Columns("ID").Visible = False
                            .Columns("ProductoID").Visible = False
                            .Columns("Precio").Visible = True
                            .Columns("Precio").DisplayIndex = 3
                            .Columns("Impresora").Visible = False
                            .Columns("ManejarStock").Visible = False
                            .Columns("Observaciones").Visible = False
                            .Columns("ConRecipienteLlevar").Visible = False
                            .Columns("ProductosCombo").Visible = False
                            .Columns("porKilo").Visible = False
                            .Columns("MeseroID").Visible = False
                            .Columns("AlmacenID").Visible = False
                            .Columns("PrecioOri").Visible = False
                            .Columns("Sector").Visible = False
                            .Columns("Cantidad").HeaderText = "Cant."
                            .AutoSize = False
                            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                            Try
                                .Columns("Producto").Width = 490
                                .Columns("Cantidad").Width = 100
                                .Columns("Total").Width = 100
                                .Columns("Precio").Width = 100
                            Catch ex As Exception
                            End Try

                            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
                            .ColumnHeadersHeight = 100
                            .AllowUserToAddRows = False
                            .RowHeadersVisible = False
                            For i As Integer = 0 To .ColumnCount - 1
                                If IsNothing(.Columns(i).ValueType) = False Then
                                    If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                                        .Columns(i).DefaultCellStyle.Format = "###,###,##0"
                                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                                    ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Or .Columns(i).ValueType.Name = "Double" Then
                                        .Columns(i).DefaultCellStyle.Format = "###,###,##0.#####"
                                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                    End If
                                End If

                            Next
                        End With

                        frmPole.Show()

                        frm = System.Windows.Forms.Screen.AllScreens

                        If frm.Length = 3 Then

                            Dim Left As Integer
                            Left = 0
                            If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.SolvoRia Then
                                ' In this rebuild path, SolvoRia computes its offset from the
                                ' working-area widths of screens 0 and 1.
                                Left = frm(0).WorkingArea.Width + frm(1).WorkingArea.Width
                            Else
                                Left = frm(0).Bounds.Width + frm(1).WorkingArea.Width
                            End If
                            frmPole.Left = Left
                            frmPole.Top = 0
                        End If
                        If frm.Length = 2 Then
                            frmPole.Left = frm(0).Bounds.Width
                            frmPole.Top = 0
                        End If
                        frmPole.WindowState = FormWindowState.Maximized
                    Else
                        ' An existing usable form is neither rebound nor repositioned; it is only
                        ' brought up and maximized where it already is.
                        frmPole.Show()
                        frmPole.WindowState = FormWindowState.Maximized

                    End If
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' Adding or removing order rows both go through refreshPoleScreen. This keeps the in-table
    ''' checkbox and the pole total in step with the grid.
    ''' </summary>
    Private Sub dgvPedido_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvPedido.RowsAdded
        refreshPoleScreen()
    End Sub
    ''' <summary>
    ''' The in-table checkbox can be changed only while the order grid has no rows. After that the
    ''' total is pushed to the pole display, if one exists.
    ''' </summary>
    Sub refreshPoleScreen()
        If dgvPedido.Rows.Count > 0 Then
            chbEnMesa.Enabled = False
        Else
            chbEnMesa.Enabled = True
        End If
        If frmPole Is Nothing Then
            Exit Sub
        Else
            ' The total is copied as text, so the pole display shows exactly what txtMontoPedido
            ' holds when the row event fires.
            frmPole.txtMontoPedido.Text = txtMontoPedido.Text
            frmPole.Refresh()
        End If
    End Sub
    Private Sub dgvPedido_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvPedido.RowsRemoved
        refreshPoleScreen()
    End Sub

    Private Sub PictureBox2_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles pbSemaforo.DoubleClick

        ' For IxdeTro a double-click does nothing.
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.IxdeTro Then
            Exit Sub
        End If
        ' For ZenroTix, fechaInicio goes to getultimaInfo and then serves as the start of a range
        ' ending at Now, queried for two named products. Each result's first cell is read, so each
        ' table must have at least one row. NZ turns a null into 0, and the value is rounded to
        ' three decimals, e.g. 12.34567 shows as 12.346.
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.ZenroTix Then
            Dim ctlTurno As New clsTurnos
            Dim fechaInicio As Date
            Dim fondoInicio As Double
            Dim recaudacion As Double
            Dim turnoID As Integer
            ctlTurno.getultimaInfo(fechaInicio, fondoInicio, recaudacion, turnoID)
            ' pollo Leña COCIDO
            ' Pollo Broaster COCIDO
            Dim Res, res2 As DataTable
            Res = ctlPro.devolverProductosUsosZenroTix(fechaInicio, Now, "pollo Leña COCIDO")
            res2 = ctlPro.devolverProductosUsosZenroTix(fechaInicio, Now, "Pollo Broaster COCIDO")

            MsgBox("Ventas hasta el momento: LEÑA  " & Math.Round(NZ(Res.Rows(0)(0), 0), 3) & " - BROASTER " & Math.Round(NZ(res2.Rows(0)(0), 0), 3))
            Exit Sub
        End If

        ' The password dialog is modal and asks only for the key. Focus is returned to the order
        ' form after it closes.
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.TaldeMex Then
            Dim fSemaf As New frmInputBoxPassword
            fSemaf._soloClave = True
            fSemaf.Owner = Me
            fSemaf.ShowDialog()
            Me.Focus()
            ' For TaldeMex the sales figures appear only after a password check that returns user
            ' type 1.
            If fSemaf._TipoUsuarioID = 1 Then ' servicio tecnico
                Dim facturado As Integer = 0
                Dim facturas As Double = 0
                Dim ctlFac As New ctlFacturas
                ' The Integer facturado is shown as the invoice count, and the Double facturas as
                ' the amount.
                ctlFac.SemaforoVentasActuales(facturado, facturas)
                MsgBox("Facturado hasta el momento: " & facturas & " Bs y " & facturado & " facturas.")
            End If
        ElseIf My.Settings.SettingArqueoCiego Then
            If _tipoUsuarioID = 1 Or _tipoUsuarioID = 7 Then
                Dim facturado As Integer = 0
                Dim facturas As Double = 0
                Dim ctlFac As New ctlFacturas
                ctlFac.SemaforoVentasActuales(facturado, facturas)
                MsgBox("Facturado hasta el momento: " & facturas & " Bs y " & facturado & " facturas.")
            End If
        Else
            Dim facturado As Integer = 0
            Dim facturas As Double = 0
            Dim ctlFac As New ctlFacturas
            ctlFac.SemaforoVentasActuales(facturado, facturas)
            MsgBox("Facturado hasta el momento: " & facturas & " Bs y " & facturado & " facturas.")
        End If

    End Sub
    ''' <summary>
    ''' Parks the current order as waiting and does nothing on an empty grid. It clears the
    ''' additional-table id and saves a record labelled with the order number and time. It then
    ''' saves the visit with the id read back after that save, along with the observations and
    ''' waiter. Finally it assigns the client, advances the order counter and resets the screen.
    ''' </summary>
    Private Sub butenEspera_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butenEspera.Click
        If dgvPedido.Rows.Count = 0 Then Exit Sub
        _pedidoEspera = True
        Dim ctlAdicionales As New ctlMesaAdicionales
        ctlAdicionales.SetMesaAdicionalID(0)
        Dim ctlConf As New ctlConfiguraciones
        Dim nroOrden As Integer
        nroOrden = ctlConf.devolverNroOrden
        ' For example, with order number 57 the label starts with "57 - ", followed by the time
        ' from armarSoloLaHora, and the next order gets 58.
        ctlAdicionales.GuardarMesaAdicionales(nroOrden & " - " & armarSoloLaHora(Now), "")
        ctlVis.Save(Now, 0, 0, 0, ctlAdicionales.GetMesaAdicionalID(), Me.txtObservaciones.Text, ctlMesero1.GetMeseroID)
        ' The visit is assigned to a client only when the selected value is a positive id.
        If Me.cboCliente.SelectedValue > 0 Then ctlVis.responsabilizar(Me.cboCliente.SelectedValue)
        ctlConf.GuardarNroOrden(nroOrden + 1)
        MeterAcuenta(True, 0)

        reiniciarCuenta1()
        _pedidoEspera = False
    End Sub

    ''' <summary>
    ''' When the send button becomes visible, the wait button is hidden. This handler does not show
    ''' it again when the send button hides.
    ''' </summary>
    Private Sub butEnviar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles butEnviar.VisibleChanged
        If butEnviar.Visible Then
            butenEspera.Visible = False
        End If
    End Sub

    Private Sub dgvPedido_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvPedido.CellFormatting
        If e.RowIndex < 0 Then Exit Sub
    End Sub

    ''' <summary>
    ''' In keyboard express mode, SendKeys queues arrow keys after an edit. Enter commits and moves
    ''' down a row, so {up} returns to the edited row. {right} then advances to the next column only
    ''' when the code resolved to a ProductoID; otherwise the cursor stays on Codigo for another
    ''' try. After Cantidad, {left} goes back toward the code column.
    ''' </summary>
    Private Sub gvPedido_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPedido.CellEndEdit
        If e.RowIndex < 0 Then Exit Sub

        If ConfigRennelor.configuration.gVentaExpressTeclado = True Then

            If e.ColumnIndex = dgvPedido.Columns("Codigo").Index Then
                If NZ(Me.dgvPedido.Rows(e.RowIndex).Cells("ProductoID").Value, 0) <> 0 Then
                    System.Windows.Forms.SendKeys.Send("{up}")
                    System.Windows.Forms.SendKeys.Send("{right}")
                Else
                    System.Windows.Forms.SendKeys.Send("{up}")
                End If

            End If
            If e.ColumnIndex = dgvPedido.Columns("Cantidad").Index Then
                System.Windows.Forms.SendKeys.Send("{left}")
            End If

        End If

    End Sub
    ''' <summary>
    ''' Pressing Enter on the Codigo or Cantidad cell gives the same cursor moves as CellEndEdit,
    ''' without the ProductoID check. CurrentCell must be set whenever express mode is on.
    ''' </summary>
    Private Sub gvPedido_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPedido.KeyDown
        If ConfigRennelor.configuration.gVentaExpressTeclado = True Then
            If e.KeyCode = Keys.Enter Then

                If Me.dgvPedido.CurrentCell.ColumnIndex = dgvPedido.Columns("Codigo").Index Then
                    System.Windows.Forms.SendKeys.Send("{up}")
                    System.Windows.Forms.SendKeys.Send("{right}")
                End If

                If Me.dgvPedido.CurrentCell.ColumnIndex = dgvPedido.Columns("Cantidad").Index Then
                    System.Windows.Forms.SendKeys.Send("{left}")
                End If

            End If
        End If

    End Sub
    Private Sub dgvPedido_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPedido.KeyUp

        ' Any exception in this key handling is swallowed.
        Try
            If dgvPedido.CurrentCell Is Nothing Then Exit Sub
            If dgvPedido.CurrentCell.ColumnIndex = dgvPedido.Columns("Cantidad").Index Then
                If Not IsNumeric(e.KeyCode.ToString) Then
                    e.Handled = True
                Else
                    e.Handled = False
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The grid reuses its editing control across cells, so the CKP handler is always removed
    ''' first. Without that it could be attached twice and run twice per key. It is added back for
    ''' every column except Observaciones, leaving that column free for text.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(
ByVal sender As Object,
ByVal e As _
DataGridViewEditingControlShowingEventArgs) _
Handles dgvPedido.EditingControlShowing
        If dgvPedido.Columns(dgvPedido.CurrentCell.ColumnIndex).Name = "Observaciones" Then
            RemoveHandler e.Control.KeyPress,
                AddressOf CKP
        Else
            RemoveHandler e.Control.KeyPress,
                AddressOf CKP
            AddHandler e.Control.KeyPress,
                AddressOf CKP
        End If
    End Sub

    ''' <summary>
    ''' Filters typed characters in grid cells. Digits, comma and backspace pass unchanged, a period
    ''' is turned into a comma, and every other key is blocked. Typing "2.5" therefore enters "2,5".
    ''' </summary>
    Private Sub CKP(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim _c As Char = e.KeyChar

        If _c >= "0"c And _c <= "9"c Then
            Return
        End If

        If _c = ","c Then
            Return
        End If

        If _c = "."c Then
            e.KeyChar = ","c

        ElseIf _c = ChrW(8) Then
            Return

            ' Deshabilitar el resto de teclas.
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtCambio2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtCambio2.MouseClick
        ' A PeYa-type order under the MidaTia or JalneNex2 styles never opens the payment dialog
        ' from here. And does not short-circuit, so TipoEnvioesPeYa is always evaluated.
        If ctlVis.TipoEnvioesPeYa() And (ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.MidaTia Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.JalneNex2) Then
            Exit Sub

        End If
        ' Outside express invoicing, the styles listed here also skip the payment dialog on click.
        If Not _FacturaExpress And (ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.QuariFen Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.PelriVia Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.FendeFen Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Deli Or
           ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.SolraTix Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.IxdeTro Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.draroVan Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.configuracionValriTor Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.ZalvoVel Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.DalvoTo _
       Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Dorletor Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.JalneNex Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Obneno Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.DorviFen) Then
            Exit Sub
        End If

        ' The total's text is converted to Double when passed in, so non-numeric text in txtTotal
        ' raises an error.
        pagandoCon(Me.txtTotal.Text)
    End Sub

    ''' <summary>
    ''' Opens the numeric keypad dialog for the given amount and records the payment method and
    ''' change. For take-away orders the method is preselected. Transferencia picks QR when a QR
    ''' account is configured (gCobrosQR1 &gt; 0), and other methods otherwise. Tarjetero picks
    ''' card.
    ''' </summary>
    Sub pagandoCon(monto As Double)
        _NroTarjeta1 = 0
        Dim x As New frmPagondoConTecladoNumerico
        x._ini(monto)
        x.txtCodigo.Text = ""
        If ctlVis.GetParaLlevarID() > 0 Then
            If _metodoPago = "Transferencia" Then
                If VariableGeneral.gCobrosQR1 > 0 Then
                    x.chbConQR.Checked = True
                Else
                    x.chbOtros.Checked = True
                End If
            ElseIf _metodoPago = "Tarjetero" Then
                x.chbConTarjeta.Checked = True
            End If

        End If

        x.Owner = Me
        x.ShowDialog()
        Me.Focus()
        ' The entered amount is copied back before the cancel check. A cancelled dialog still
        ' overwrites txtPagandoCon and sets _Cancelada for callers.
        Me.txtPagandoCon.Text = x._Monto
        _Cancelada = x._Cancelada
        If x._Cancelada Then Exit Sub

        ' The payment account comes from the chosen method: 3 for card, the dialog's chosen
        ' account for other methods, the configured QR account for QR, and 1 for cash. Card sets
        ' the change to 0, while other methods and QR zero the paid-with field.
        If x._Contarjeta Then
            _pagandoConCuenta = 3
            _NroTarjeta1 = x._NroTarjeta1
            txtCambio2.Text = "0"
        ElseIf x._ConOtros Then
            _NroTarjeta1 = x._NroTarjeta1
            _pagandoConCuenta = x._ConOtrosCuentaID
            txtPagandoCon.Text = "0"
        ElseIf x._ConQR Then
            _pagandoConCuenta = VariableGeneral.gCobrosQR1
            txtPagandoCon.Text = "0"
        Else
            _pagandoConCuenta = 1
            If x.txtCodigo.Text.Length > 0 Then
                ' For dollars, change is amount × rate − total, rounded to two decimals. For
                ' example, 20 at a rate of 6.96 with a total of 100 gives 139.2 − 100 = 39.2,
                ' shown as "39.2" because "#0.##" drops trailing zeros.
                If x.rbDolares.Checked Then
                    _pagandoConDolares = True
                    txtCambio2.Text = Math.Round((Convert.ToDouble(x.txtCodigo.Text) * Convert.ToDouble(x.txtTipoCambio.Text) - Convert.ToDouble(txtTotal.Text)), 2).ToString("#0.##")
                Else
                    Dim vuelto As Double
                    _pagandoConDolares = False
                    vuelto = Math.Round(Convert.ToDouble(x.txtCodigo.Text) - Convert.ToDouble(txtTotal.Text), 2)
                    If vuelto > 0 Then
                        txtCambio2.Text = vuelto.ToString("#0.##")
                    Else
                        txtCambio2.Text = 0.ToString("#0.##")
                    End If

                End If
            Else
                ' With no amount typed, the change is shown as "0".
                txtCambio2.Text = "0"
            End If
        End If

    End Sub

End Class
