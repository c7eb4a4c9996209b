' Takes orders on a Syncfusion Metro form: it turns product codes typed or scanned into order
' lines, maps function keys to billing, payment and lookup actions, and lets staff edit lines that
' have already been saved. txtProducto_KeyPress parses the code in one of several ways chosen by
' ConfigRennelor.configuration.gStyleBoliches1, then calls AdicionarProd and CalcularMontoPedido.
' Form1_KeyDown sends function keys to FuncKeysModule and, in supermarket mode, builds scanner
' input between Ctrl+C or Ctrl+B markers. The shared fields hold the key-timing state, the
' last-entry flag and the logged user type, which decides who may change quantities in dgvDetalle.
Imports ConfigRennelor
Imports ControlConsumoLib
Imports Syncfusion.Windows.Forms
Imports System.IO

Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

    Public _NuevaVisita As Boolean = False
    Dim _meseroIDlogged As Integer = 0
    Dim FacturaBucle As Integer = 0
    Dim Familiaselected As String = ""
    ''' <summary>
    ''' Controller objects live as long as the form, so state set on them by one handler, such as
    ''' the product loaded by verificarCodigo or the visit ID on ctlVis, is still there for later
    ''' calls.
    ''' </summary>
    Dim ctlPro As New ControlConsumoLib.ctlProductos
    Dim ctlDet As New ControlConsumoLib.ctlDetalleCuenta
    Dim ctlVis As New ControlConsumoLib.ctlVisitas
    Dim ctlMesero1 As New ControlConsumoLib.ctlMeseros
    Dim ctlMesa1 As New ControlConsumoLib.ctlMesas
    Dim ctlConf As New ControlConsumoLib.ctlConfiguraciones

    Dim tbPedido As New DataTable
    Dim ctlMesA As New ControlConsumoLib.ctlMesaAdicionales
    Dim ctlClie As New ControlConsumoLib.ctlClientes
    Dim _ClienteResponsableID As Integer = 0

    Dim _pagandoConCuenta As Integer = 1
    Dim _pagandoConCuenta2 As Integer = 0
    Dim _NroTarjeta1 As String = "0"
    Dim _NroTarjeta2 As String = "0"
    Dim _pagandoConDolares As Boolean = False
    Dim _pagandoConDolares2 As Boolean = False
    Dim _pagandoConMonto As Double = 0
    Dim _pagandoConMonto2 As Double = 0
    ''' <summary>
    ''' Table handed to the touch search dialog as its product source when txtProducto is clicked.
    ''' </summary>
    Dim tbAutoComplete As New DataTable
    Dim _pagandoConTigoMoneyNro As Double = 0
    Dim _PedidoComidaRapida1 As Boolean = False
    Dim _pedidoSecundario As Boolean = False
    Dim _pedidoEspera As Boolean = False
    Dim _Cancelada As Boolean = False
    Dim _Cambio As Double = 0
    Dim _mensajeCajero As String = ""
    Dim _laty_num As Double = 0
    Dim _lonx_num As Double = 0
    Dim _email As String = ""
    Dim _metodoPago As String = ""
    Dim _loading As Boolean = True
    Dim _TipoEnvio As Integer = 0
    Dim _FacturaExpress As Boolean = False
    Dim _nroOrden As Integer = 0
    Dim _nroCuenta As Integer = 0
    Dim _userCancel As Boolean = False
    Dim entro = 0
    Dim clsTur As New ClsTurnos
    ''' <summary>
    ''' User type of the logged user; the grid edit handler checks it against 1, 2, 7 and 8 to allow
    ''' or block changes.
    ''' </summary>
    Dim _tipoUsuarioID As Integer = 0
    Dim _desdeHistorico As Boolean = False
    Dim cargando As Boolean = True
    Dim flagLoading As Boolean = False
    Dim _categoriaSeleccionada As String = ""
    Dim flagAdicionandoProd As Boolean = False
    Dim LastSelectedRow As Integer = 0
    Public ImprimiendoFacturahilos As Boolean = False
    Public gNormalFontName As String = "Courier New"
    Public gNormalFontSize As Integer = 10
    Public gSmallFontName As String = "Courier New"
    Public gSmallFontSize As Integer = 8
    Public gBigFontName As String = "Courier New"
    Public gBigFontSize As Integer = 14
    Private DataIn As String = String.Empty
    Dim _HayReglas As Boolean = False
    ''' <summary>
    ''' Time of the last accepted product entry; both the Enter handler and the scanner capture
    ''' compare against it to drop repeated input.
    ''' </summary>
    Private lastKeyStrocke As DateTime = Now
    ''' <summary>
    ''' True just after a product was added by Enter, so that a following single digit sets that
    ''' line's quantity instead of being looked up as a code.
    ''' </summary>
    Dim UltimoEnterFuePoducto As Boolean = False

    Private Sub txtProducto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtProducto.KeyPress
        ' While invoice printing threads are open, every keystroke is ignored.
        If checkFacturacionHilosopen() Then
            Exit Sub
        End If
        Dim key As Short
        key = Asc(e.KeyChar)

        If key = System.Windows.Forms.Keys.Enter Then
            ' With this style value and entro above 1, Enter only shows the suggestion list and
            ' adds nothing.
            If ConfigRennelor.configuration.gStyleBoliches1 = 537 And entro > 1 Then
                ListBox1.Visible = True
            Else
                Dim prod As String = txtProducto.Text

                If prod.Length = 0 Then
                    UltimoEnterFuePoducto = False

                    Exit Sub
                End If
                ' Entries less than one whole second after the last accepted one are thrown away
                ' and the box is cleared; the timestamp moves only when an entry is accepted, so a
                ' burst of repeats cannot keep pushing the window forward.
                If DateDiff(DateInterval.Second, lastKeyStrocke, Now) < 1 Then

                    txtProducto.Text = ""
                    txtProducto.Focus()
                    Exit Sub
                End If
                lastKeyStrocke = Now

                If ConfigRennelor.configuration.gStyleBoliches1 = 202 Then
                    'cod barra real tres digitos + 3 codigo + 7 decimal
                    '"0200001.250"
                    Dim cod As String = prod.Substring(1, 4)
                    ' Sending the code through Int32 and back into the string drops leading zeros,
                    ' so "0015" is looked up as "15".
                    cod = Convert.ToInt32(cod)
                    Dim px As Double = prod.Substring(7, 3)
                    Dim decimales As String = prod.Substring(10, 3)
                    Dim mas = Convert.ToDouble(decimales) / 1000
                    px = px + mas
                    Dim cant As Double = 0

                    If ctlPro.verificarCodigo(cod, 0) Then
                        ctlPro.CargarPrecio()
                        ' The amount on the label is divided by the unit price to get the
                        ' quantity, e.g. 123.456 at a price of 20 gives 6.1728; verificarCodigo
                        ' must run first so CargarPrecio reads this product.
                        cant = px / ctlPro.getPrecio
                        AdicionarProd(cod, False)
                        If dgvPedido.RowCount > 0 Then
                            ' AdicionarProd appends the line, so the last grid row is the one
                            ' whose quantity is overwritten.
                            dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Cantidad").Value = cant
                        End If
                        My.Computer.Audio.Play(Directory.GetCurrentDirectory & "/beep.wav")

                        ListBox1.Visible = False
                        txtProducto.Text = ""
                        txtProducto.Focus()
                        CalcularMontoPedido()
                    Else
                        My.Computer.Audio.Play(Directory.GetCurrentDirectory & "/No.wav")
                        txtProducto.Text = ""
                        txtProducto.Focus()
                    End If
                ElseIf ConfigRennelor.configuration.gStyleBoliches1 = 512 Then
                    'cod barra real tres digitos + 3 codigo + 7 decimal
                    '"0200001.250"
                    Try
                        ' Only 13-character input is read as a weighted label; anything else is
                        ' tried as a plain product code.
                        If prod.Length = 13 Then

                            ' Chars 1-5 give the code, chars 6-9 the whole amount and chars 10-12
                            ' the thousandths; e.g. "2000150012345" gives code 15 and amount
                            ' 12.345.
                            Dim cod As String = prod.Substring(1, 5)
                            cod = Convert.ToInt32(cod)
                            Dim px As Double = prod.Substring(6, 4)
                            Dim decimales As String = prod.Substring(10, 3)
                            Dim mas = Convert.ToDouble(decimales) / 1000
                            px = px + mas
                            Dim cant As Double = 0

                            If (ctlPro.verificarCodigo(cod, 0)) Then
                                ctlPro.CargarPrecio()
                                cant = px / ctlPro.getPrecio
                                AdicionarProd(cod, False)
                                If dgvPedido.RowCount > 0 Then
                                    dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Cantidad").Value = cant
                                End If
                                My.Computer.Audio.Play(Directory.GetCurrentDirectory & "/beep.wav")

                                ListBox1.Visible = False
                                txtProducto.Text = ""
                                txtProducto.Focus()
                                CalcularMontoPedido()
                            ElseIf ctlPro.verificarCodigo(prod, 0) Then
                                AdicionarProd(prod, False)
                                My.Computer.Audio.Play(Directory.GetCurrentDirectory & "/beep.wav")
                                txtProducto.Text = ""
                                txtProducto.Focus()
                                CalcularMontoPedido()
                            Else
                                My.Computer.Audio.Play(Directory.GetCurrentDirectory & "/No.wav")
                                txtProducto.Text = ""
                                txtProducto.Focus()

                            End If
                        Else
                            If ctlPro.verificarCodigo(prod, 0) Then
                                AdicionarProd(prod, False)
                                My.Computer.Audio.Play(Directory.GetCurrentDirectory & "/beep.wav")
                                txtProducto.Text = ""
                                txtProducto.Focus()
                                CalcularMontoPedido()
                            Else
                                My.Computer.Audio.Play(Directory.GetCurrentDirectory & "/No.wav")
                                txtProducto.Text = ""
                                txtProducto.Focus()

                            End If
                        End If


                    Catch ex As Exception

                    End Try
                Else
                    'Implementacion normal
                    If IsNumeric(prod) Then
                        ' A single digit typed right after a product was added becomes that
                        ' product's quantity; e.g. scanning a code and then entering "3" sets the
                        ' last row to 3, and the flag is cleared so the next digit is looked up as
                        ' a code again.
                        If prod <= 10 And prod.Length = 1 And UltimoEnterFuePoducto = True Then
                            If dgvPedido.RowCount > 0 Then
                                dgvPedido.Rows(dgvPedido.RowCount - 1).Cells("Cantidad").Value = prod
                            End If
                            ListBox1.Visible = False
                            txtProducto.Text = ""
                            txtProducto.Focus()
                            CalcularMontoPedido()
                            UltimoEnterFuePoducto = False
                            Exit Sub
                        End If
                        If ctlPro.verificarCodigo(prod, 0) Then
                            UltimoEnterFuePoducto = True
                            AdicionarProd(prod, False)
                            txtProducto.Text = ""
                        Else
                            UltimoEnterFuePoducto = False
                            txtProducto.Text = ""
                            txtProducto.Focus()
                        End If
                        CalcularMontoPedido()
                    Else
                        If ctlPro.verificarCodigo(prod, 0) Then
                            AdicionarProd(prod, False)
                            txtProducto.Text = ""
                            UltimoEnterFuePoducto = True
                        Else
                            ' Text that is not a valid code is still accepted when the suggestion
                            ' list holds exactly one match, and that match is added instead.
                            If ListBox1.Items.Count = 1 Then
                                AdicionarProd(ListBox1.Items.Item(0), False)
                                ListBox1.Visible = False
                                UltimoEnterFuePoducto = True
                                txtProducto.Text = ""
                                txtProducto.Focus()

                            Else
                                UltimoEnterFuePoducto = False
                                txtProducto.Text = ""
                                txtProducto.Focus()
                            End If
                        End If
                        CalcularMontoPedido()
                    End If

                End If
            End If
        End If

    End Sub

    Private Sub txtProducto_MouseClick(sender As Object, e As MouseEventArgs) Handles txtProducto.MouseClick
        If checkFacturacionHilosopen() Then
            Exit Sub
        End If
        ' Only runs on touch setups; the dialog opens seeded with the text already typed, and its
        ' chosen product is added only on OK.
        If My.Settings.SettingEsTouch Then
            Dim frmTouch As New frmBuscarProdTouch
            frmTouch.txtProductoSearch.Text = txtProducto.Text
            frmTouch._dtProductos = tbAutoComplete
            frmTouch.Owner = Me
            frmTouch.ShowDialog()
            Me.Focus()
            If frmTouch.DialogResult = Windows.Forms.DialogResult.OK Then
                AdicionarProd(frmTouch._ResultadoPRoducto, False)
                txtProducto.Text = ""
                CalcularMontoPedido()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Carries out the action for a function key; most actions also depend on fast-food mode, the
    ''' configured style and which buttons are visible, so a key whose button is hidden does
    ''' nothing.
    ''' </summary>
    Sub FuncKeysModule(ByVal value As System.Windows.Forms.Keys)

        If checkFacturacionHilosopen() Then
            Exit Sub
        End If
        Select Case value
            Case Keys.F1

                If ConfigRennelor.configuration.gComidaRapida = False Then
                    ImprimirCuenta(False)

                End If

            Case Keys.F3
                If ConfigRennelor.configuration.gComidaRapida = True And dgvPedido.Rows.Count > 0 Then
                    If txtPagandoCon.Visible = True Then
                        ' The current cell is moved to the first row before paying, which ends any
                        ' edit in progress and commits the grid value.
                        dgvPedido.CurrentCell = dgvPedido.Rows(0).Cells(3)
                        comidaRapidaPagandoCon()
                    End If
                Else
                    If Not ConfigRennelor.configuration.gStyleBoliches1 = 121 Then
                        pagandoCon(txtTotal.Text)

                    End If

                End If
            Case Keys.Escape
                If butEnviar.Visible Then
                    Enviar()
                End If
            Case Keys.F5
                If ConfigRennelor.configuration.gComidaRapida = True And dgvPedido.Rows.Count > 0 Then
                    dgvPedido.CurrentCell = dgvPedido.Rows(0).Cells(3)

                    ' The button is hidden while the payment runs and shown again afterwards;
                    ' because the branch checks its visibility, a nested F5 during the payment
                    ' finds it hidden and starts no second payment.
                    If butPagoalcontado.Visible = True Then
                        butPagoalcontado.Visible = False
                        pagoAlContadoComidaRapida()
                        butPagoalcontado.Visible = True
                    Else
                        PagoTotal1()

                    End If

                Else
                    ' Outside fast-food mode, table ID 1 takes the cash-payment flow and every
                    ' other table takes the full-payment flow.
                    If ctlMesa1.GetID = 1 Then
                        If butPagoalcontado.Visible = True Then
                            butPagoalcontado.Visible = False
                            pagoAlContadoComidaRapida()
                            butPagoalcontado.Visible = True
                        End If
                    Else
                        PagoTotal1()
                    End If
                End If
            Case Keys.F9
                If butCalendario.Visible = True Then
                    If ConfigRennelor.configuration.gPeluqueria Then
                        CalendarioOpen()
                    End If


                End If
                If ConfigRennelor.configuration.gIdentificadorPersonaRecoge Then

                    ' Looks up the phone number stored for the typed turn number and, when it is
                    ' numeric, sends a WhatsApp message saying the order is ready, naming the
                    ' local from the configuration description.
                    Dim numero = InputBox("Nro de Turno", "Turno")
                    Dim telef = ctlVis.getIdentificadorCelularXnroTurno(numero)
                    If telef.Length > 0 Then
                        If IsNumeric(telef) Then
                            Dim objConf = New ctlConfiguraciones
                            PropiedadesGenerales.enviarWhatsapp(telef,
                                                                "Ya está lista su orden *" + numero +
                                                                "* del local *" + objConf.devolverDescripcion() + "*",
                                                                False)
                        End If
                    End If

                End If
            Case Keys.F7
                ' F7 flips the in-table checkbox only when it is both visible and enabled.
                If chbEnMesa.Visible Then
                    If chbEnMesa.Enabled Then
                        If chbEnMesa.Checked Then
                            chbEnMesa.Checked = False
                        Else
                            chbEnMesa.Checked = True
                        End If
                    End If
                End If
            Case Keys.F11
                If butBuscarProducto.Visible Then
                    buscarf11()
                End If
            Case Keys.F10

            Case Keys.F12
                If Not ConfigRennelor.configuration.gComidaRapida Then
                    ' F12 prints the invoice only outside fast-food mode and while the invoice
                    ' button is shown.
                    If butFactura.Visible Then
                        funcImprimirFactura2()
                    End If

                End If

            Case Keys.F2

            Case Keys.F4

            Case Keys.F6

            Case Keys.F8

        End Select
    End Sub

    ''' <summary>
    ''' Scanner capture state for supermarket mode: a Ctrl press arms the capture, Ctrl+C or Ctrl+B
    ''' opens and closes it, and the StringBuilder collects the key names in between.
    ''' </summary>
    Private mLeftCtrlDown As Boolean = False
    Private mScanShiftDown As Boolean = False
    Private mScanning As Boolean = False
    Private ReadOnly mScanData As New Text.StringBuilder
    Private ReadOnly mScanKeyConverter As New KeysConverter

    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        ' Ctrl+F10 falls into this empty branch, so it is neither sent to FuncKeysModule nor
        ' marked handled.
        If e.KeyValue = Keys.F10 And e.Control Then
        ElseIf e.KeyValue = Keys.F1 Or e.KeyValue = Keys.F3 Or e.KeyValue = Keys.F4 Or e.KeyValue = Keys.F5 Or
            e.KeyValue = Keys.F6 Or e.KeyValue = Keys.F7 Or e.KeyValue = Keys.F8 Or
            e.KeyValue = Keys.F9 Or e.KeyValue = Keys.F10 Or e.KeyValue = Keys.F11 Or e.KeyValue = Keys.F12 Or e.KeyValue = Keys.Escape Then

            FuncKeysModule(e.KeyValue)
            e.Handled = True
        Else
            e.Handled = False
        End If

        ' Scanner capture runs after the function-key dispatch and does not depend on it.
        If ConfigRennelor.configuration.gSupermercado Then
            If e.KeyCode = Keys.ControlKey Then
                mLeftCtrlDown = True
                e.Handled = True
                ' Focus leaves the product list on a Ctrl press, so the scanner's following
                ' keystrokes do not act on the list.
                If lbProductos.Focused Then
                    butAddOne.Focus()

                End If

            ElseIf mScanning Then
                If e.KeyCode = Keys.ControlKey OrElse e.KeyCode = Keys.ShiftKey Then
                    mScanShiftDown = True
                ElseIf mLeftCtrlDown AndAlso (e.KeyCode = Keys.C Or e.KeyCode = Keys.B) Then
                    mScanning = False
                    If DateDiff(DateInterval.Second, lastKeyStrocke, Now) < 2 Then
                        txtProducto.Text = ""

                        Exit Sub
                    End If
                    lastKeyStrocke = Now

                    Dim cod As String = mScanData.ToString
                    ' Captured text is added only when it is a known product code; unknown scans
                    ' are dropped without any message.
                    If ctlPro.verificarCodigo(cod, 0) Then
                        AdicionarProd(cod, False)
                    End If

                    txtProducto.Text = ""
                    e.Handled = True
                Else
                    ' Each key's name from KeysConverter is appended, lower-cased unless a Shift
                    ' press was seen during this capture.
                    Dim eKey As String = mScanKeyConverter.ConvertToString(e.KeyCode)
                    If Not mScanShiftDown Then
                        eKey = eKey.ToLower
                    End If
                    mScanData.Append(eKey)
                End If
            Else
                ' The first Ctrl+C or Ctrl+B after Ctrl starts a new capture and clears the buffer
                ' and the shift flag.
                If mLeftCtrlDown AndAlso (e.KeyCode = Keys.C Or e.KeyCode = Keys.B) Then
                    mScanning = True
                    mScanData.Clear()
                    mScanShiftDown = False
                    e.Handled = True
                End If
            End If
        End If
        Dim cadena2 As String = e.KeyCode.ToString
    End Sub
    ''' <summary>
    ''' Opens the product search dialog and adds the chosen product on OK; the dialog is disposed
    ''' after use, and the product box is cleared and refocused even when an error was shown.
    ''' </summary>
    Public Sub buscarf11()
        Try


            Dim frmBuscarProd As New FormBuscarProductos
            frmBuscarProd._desdeVentas = True
            frmBuscarProd._SinPreparacion = False
            frmBuscarProd.Owner = Me
            If frmBuscarProd.ShowDialog = Windows.Forms.DialogResult.OK Then
                AdicionarProd(frmBuscarProd.resultadoNombre, False)
            End If

            Me.Focus()
            frmBuscarProd.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        txtProducto.Text = ""

        txtProducto.Focus()
    End Sub
    Private Sub CalendarioButton_Click_1(sender As System.Object, e As System.EventArgs) Handles butCalendario.Click
        CalendarioOpen()

    End Sub
    ''' <summary>
    ''' Hides this form while the modal visit calendar is open, passing it the waiter ID, the
    ''' current time and the user type, and shows the form again when the calendar closes.
    ''' </summary>
    Sub CalendarioOpen()

        Me.Visible = False
        Dim frmCalendario As New frmCalendarioVisitas
        frmCalendario.ini_(Me.ctlMesero1.GetMeseroID, Now, _tipoUsuarioID)
        frmCalendario.Owner = Me
        frmCalendario.ShowDialog()
        Me.Focus()
        Me.Visible = True
    End Sub

    Private Sub butBuscarProducto_Click(sender As Object, e As EventArgs) Handles butBuscarProducto.Click
        buscarf11()
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Double-clicking a saved line acts on the column clicked: Borrada toggles a temporary delete,
    ''' Cantidad lowers the quantity, and any other column shows the line's combos and notes.
    ''' </summary>
    Private Sub dgvDetalle_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDetalle.CellDoubleClick
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Try
            Dim dgv = New DataGridView()
            dgv = DirectCast(sender, DataGridView)
            ' The line's ID is read before the column test, so a row without an ID cell value goes
            ' to the empty Catch and nothing happens.
            Dim hfdID As Integer = dgv.Rows(e.RowIndex).Cells("id").Value
            Dim indexcolumn = e.ColumnIndex
            If indexcolumn > -1 Then
                Select Case dgv.Columns(e.ColumnIndex).Name
                    Case "Borrada"
                        ' Only user type 1 may toggle the temporary delete, and only after
                        ' entering a matching special key; the flag is flipped against its current
                        ' value and the totals are recalculated.
                        If _tipoUsuarioID = 1 Then
                            Dim pass = InputBox("Clave especial para borrado temporal")
                            If pass = "borrar" + Today.Day.ToString Then
                                If CBool(dgv.Rows(e.RowIndex).Cells("Borrada").Value) Then
                                    ctlDet.SetID(dgv.Rows(e.RowIndex).Cells("ID").Value)
                                    ctlDet.BorrandoTemporal(False)
                                Else
                                    ctlDet.SetID(dgv.Rows(e.RowIndex).Cells("ID").Value)
                                    ctlDet.BorrandoTemporal(True)
                                End If

                                recalculaEl10()
                            End If
                        End If

                    Case "Cantidad"
                        'Lista de exclusion
                        Dim objconf = New ctlConfiguraciones
                        If objconf.DevolverSoloAdminBorra() Then
                            ' And binds tighter than Or here, so user type 1 always passes and
                            ' type 7 passes only with style 214 when the configuration limits
                            ' deletions to admins.
                            If _tipoUsuarioID = 1 Or _tipoUsuarioID = 7 And ConfigRennelor.configuration.gStyleBoliches1 = 214 Then
                            Else
                                Exit Sub
                            End If
                        End If
                        ' Once the bill has been printed, only user types 1 and 7 may go on.
                        If ctlVis.DevolverImprimioCuenta(ctlVis.GetID) Then
                            If _tipoUsuarioID = 1 Or _tipoUsuarioID = 7 Then
                            Else
                                Exit Sub
                            End If
                        End If
                        If _tipoUsuarioID = 2 Or _tipoUsuarioID = 8 Then
                            Exit Sub
                        End If
                        If CBool(dgv.Rows(e.RowIndex).Cells("Borrada").Value) Then
                            Exit Sub
                        End If
                        ' Lines that already hold a payment cannot be reduced here.
                        If dgv.Rows(e.RowIndex).Cells("Pago").Value > 0 Then
                            MsgBox("Ya pago, no puede cambiar, solo podra eliminar")
                            Exit Sub
                        End If
                        Dim result As MsgBoxResult = MsgBox("Seguro que quiere cambiar la cantidad?", vbYesNo, " Cantidad ")
                        If result = MsgBoxResult.Yes Then
                            Dim Cont As Double = 0
                            Dim inputcant As String = InputBox("Cantidad?", "Cantidad")
                            If Not IsNumeric(inputcant) Then
                                MsgBox("No es numero, pruebe de nuevo")
                                Exit Sub
                            Else
                                If inputcant < 0 Then
                                    MsgBox("Por favor escriba un numero valido")
                                    Exit Sub
                                End If
                            End If
                            ' The entry is the quantity to keep; a typed point becomes a comma
                            ' before the implicit conversion to Double, and the new value must be
                            ' lower than the current quantity.
                            Cont = inputcant.Replace(".", ",")
                            If Cont >= dgv.Rows(e.RowIndex).Cells("Cantidad").Value Then
                                MsgBox("No puede cambiar por un nro mayor, debe mandar otro pedido si desea añadir")
                                Exit Sub
                            End If

                            Dim PorqueCambio As String = InputBox("Porque lo esta cambiando?", "Explicacion")
                            ' nuevaCantidad is the amount removed; e.g. a current 5 with 2 kept
                            ' gives 3 removed.
                            Dim nuevaCantidad As Double = dgv.Rows(e.RowIndex).Cells("Cantidad").Value - Cont
                            Dim objlog = New clsLogg
                            objlog.Insertar("Cambiar Cantidad", "De " + txtMesa.Text + "/" + ctlVis.GetID.ToString +
                             " " & dgv.Rows(e.RowIndex).Cells("Cantidad").Value & "  " &
                                            dgv.Rows(e.RowIndex).Cells("Producto").Value & " Nueva cantidad: " &
                                            Cont & " Por que: " & PorqueCambio,
                                            _meseroIDlogged)

                            ' Unit price is the line's owed plus paid amount divided by its
                            ' quantity; with Debe 100, Pago 0 and quantity 5 it is 20, so the
                            ' deletion record above stores 60 for 3 units.
                            Dim precio As Double = (dgv.Rows(e.RowIndex).Cells("Debe").Value +
                                  dgv.Rows(e.RowIndex).Cells("Pago").Value) /
                                                    dgv.Rows(e.RowIndex).Cells("Cantidad").Value
                            Dim objBor As New ctlBorrados
                            objBor.SetBorradoID(0)
                            objBor.GuardarBorrados(Now, dgv.Rows(e.RowIndex).Cells("ID").Value, nuevaCantidad * precio,
                                                   nuevaCantidad,
                                                   PorqueCambio)
                            ' The deletion record, the quantity change and the Borrando call are
                            ' made in that order, and the totals are recalculated afterwards.
                            ctlDet.SetID(hfdID)
                            ctlDet.cambiarCantidad(dgv.Rows(e.RowIndex).Cells("ProductoID").Value,
                                                   Cont, PorqueCambio, nuevaCantidad, ctlVis.GetParaLlevarID > 0)

                            Borrando(nuevaCantidad, dgv.Rows(e.RowIndex).Cells("ProductoID").Value, PorqueCambio)
                            recalculaEl10()

                        End If
                    Case Else
                        ' For any other column, the line's combos and notes are shown only when
                        ' there is text to show.
                        Dim lista As String = ctlDet.getCombosYobservaciones(hfdID)
                        If lista.Length > 0 Then
                            MsgBox(lista)

                        End If

                End Select

            End If

        Catch ex As Exception

        End Try
    End Sub


End Class
