' Runs the order-entry screen for a table's account. A table code, typed or double-clicked in the
' occupied-tables grid, goes through PonerCodigoEnMesa to buscar. buscar either shows the table's
' active visit or saves a new one. Product, quantity and observations then feed MeterProducto,
' which adds a priced row to tbPedido; ListBox1 offers autocomplete matches from tbAutoComplete.
' The handlers share ctlMes, ctlVis, ctlDet and ctlMese, which hold the current table, visit,
' detail and waiter, and txtMesa.Tag carries the table ID between calls. Function keys are routed
' through FuncKeysModule.
Imports System.Math
Imports ControlConsumoLib
Imports ConfigRennelor
Imports System.Drawing.Printing

Imports System.Runtime.InteropServices
Imports System.IO.Ports


Imports Google
Imports Google.Apis.Drive.v3
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports Newtonsoft.Json
Imports System.Net.WebRequestMethods


Partial Public Class frmOrdenesPedidoExpress
    Inherits Syncfusion.Windows.Forms.MetroForm

    ''' <summary>
    ''' Enter or Tab commits the typed table code. Any other key zeroes txtMesa.Tag and the ID in
    ''' ctlMes, so a half-typed code is never left bound to a previously loaded table.
    ''' </summary>
    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMesa.KeyPress
        Try
            If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Then


                ' Under style 139 or 150 the code is resolved once here only to run a daily check.
                ' The table must not have had a visit opened today, and any nonzero result from
                ' yaAbrioHoy ends the handler before anything is loaded.
                If gStyleBoliches1 = 139 Or gStyleBoliches1 = 150 Then

                    ctlMes.SetCodigo(txtMesa.Text)
                    ctlMes.ToreturnMesasPorCodigo()

                    If ctlVis.yaAbrioHoy(ctlMes.GetID) = 0 Then
                    Else
                        MsgBox("Esa mesa ya fue ocupada el día de hoy")
                        Exit Sub
                    End If
                End If

                ' After the table is loaded, the occupied-tables grid is rebound so it reflects
                ' any visit that buscar just created.
                PonerCodigoEnMesa(txtMesa.Text)
                recargarMesas()


            Else
                txtMesa.Tag = 0
                If gStyleBoliches1 = 139 Or gStyleBoliches1 = 150 Then
                    lblMesero.Text = "-"
                End If
                ctlMes.SetID(0)
            End If

        Catch ex As Exception
            MsgBox(ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Turns a table code into a mesa ID and the ID of its latest active visit, then passes both to
    ''' buscar. Afterwards focus goes to the waiter box when it is visible and its Tag is 0,
    ''' otherwise to the product box. The client and observation fields are then filled from ctlVis.
    ''' </summary>
    Public Sub PonerCodigoEnMesa(ByVal codigo As String)
        Dim MesaId As Integer = 0
        Dim visitaId As Integer = 0
        Dim obs As String = ""
        ' With an empty code no lookup runs, and buscar is called with table 0 and visit 0.
        If codigo.Length > 0 Then

            ctlMes.SetCodigo(codigo)

            ' An unknown code clears the table box and the account and returns before buscar, so
            ' no visit is created.
            If ctlMes.ToreturnMesasPorCodigo = True Then
                MesaId = ctlMes.GetID
                txtObs.Text = ""

            Else
                txtMesa.Tag = 0
                txtMesa.Text = ""
                reiniciarCuenta()
                txtMesa.Focus()
                txtObs.Text = ""
                Exit Sub
            End If
            ' The visit ID captured here is compared again inside buscar against a fresh lookup.
            ' That second read is what detects a table whose account changed in between.
            ctlVis.ToLoadLastVisitaActivaByMesaID(MesaId)
            visitaId = ctlVis.GetID
        End If

        buscar(MesaId, visitaId, False)
        txtMesa.Tag = MesaId
        If txtMesero.Visible = True Then
            If txtMesero.Tag = 0 Then
                txtMesero.Focus()
            Else
                txtProducto.Focus()
            End If
        Else
            If gStyleBoliches1 = 139 Or gStyleBoliches1 = 150 Then
                ' On a cash-register station under style 139/150, the table name moves into
                ' lblMesero and the table box is emptied. txtMesa.Tag keeps the mesa ID for later
                ' calls such as FuncKeysModule.
                If My.Settings.SettingEsCaja = True Then

                    lblMesero.Text = txtMesa.Text
                    txtMesa.Tag = CInt(txtMesa.Tag)
                    txtMesa.Text = ""
                    txtProducto.Focus()
                Else
                    txtProducto.Focus()
                End If

            Else
                txtProducto.Focus()
            End If

        End If
        ' The values left in ClienteID and obs after llenarclase become the selected client and
        ' both observation boxes.
        Dim ClienteID As Integer = 0
        ctlVis.llenarclase(0, ClienteID, obs)
        cboCliente.SelectedValue = ClienteID
        txtObs.Text = obs
        TxtObservacionMesa.Text = obs

    End Sub
    ''' <summary>
    ''' With a positive visitaId, buscar loads that visit into the grids and sets column
    ''' permissions. With visitaId 0 it saves a new visit for the table and initialises the form
    ''' through ini1_. mesaID arrives as a String and is compared with numbers through VB's implicit
    ''' conversion.
    ''' </summary>
    Public Sub buscar(ByVal mesaID As String, ByVal visitaId As Integer, ByVal enEspera As Boolean)

        ' Re-reads the table's latest active visit and requires it to equal visitaId. For example,
        ' a caller holding visit 0 is stopped with the refresh message if another station has just
        ' opened visit 57 on that table.
        If mesaID <> "0" Then
            ctlVis.ToLoadLastVisitaActivaByMesaID(mesaID)
            If ctlVis.GetID() = visitaId Then
            Else
                MsgBox("Esta mesa ya tiene otra cuenta, se refrescara el listado, intente de nuevo")
                Exit Sub
            End If
        End If

        If visitaId > 0 Then
            ' User type 2 (Mesero in the role list below) may not load table 1.
            If _tipoUsuarioID = 2 Then
                If mesaID = 1 Then
                    MsgBox("Un mesero no puede meter en la barra")
                    Exit Sub
                End If
            End If
            ' Pointing ctlVis and ctlMes at this visit and table makes later calls act on them,
            ' including the grids, printing and changing the waiter.
            ctlVis.SetID(visitaId)
            ctlMes.SetID(CInt(mesaID))
            If ctlMes.loadMesaPorID = True Then

                txtMesa.Text = ctlMes.GetNombre
                txtProducto.Text = ""
                txtProducto.Focus()
                txtMesero.Text = ctlMes.GetResponsableNombre()
                txtMesero.Tag = ctlMes.GetResponsable()
                ctlMese.SetMeseroID(ctlMes.GetResponsable())
            End If

            ' Both grids are rebound to data returned for the current visit.
            dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
            dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)


            If gStyleBoliches1 = 150 Then

                ' BuscarParaLlevarID sets the checkboxes. A result of 1 clears both, 2 ticks only
                ' chbRecoge, and any other value ticks only chbEnMesa.
                Select Case ctlVis.BuscarParaLlevarID(ctlVis.GetID())


                    Case 1
                        chbEnMesa.Checked = False
                        chbRecoge.Checked = False
                    Case 2
                        chbEnMesa.Checked = False
                        chbRecoge.Checked = True
                    Case Else
                        chbEnMesa.Checked = True
                        chbRecoge.Checked = False

                End Select

            End If

            ' Scrolls so the newest line is visible. The Count check avoids setting index -1 on an
            ' empty grid.
            If dgvDetalle.Rows.Count > 0 Then
                dgvDetalle.FirstDisplayedScrollingRowIndex = dgvDetalle.Rows.Count - 1
            End If

            ' Sets who sees the Borrar column. When DevolverSoloAdminBorra is true, only type 1
            ' sees it. Otherwise types 1 and 7 always see it, type 3 sees it until the account has
            ' been printed, and type 2 never sees it. Other types keep whatever visibility the
            ' column already had.
            Dim ctlConf = New ctlConfiguraciones
            If ctlConf.DevolverSoloAdminBorra() = True Then
                If _tipoUsuarioID = 1 Then
                    dgvDetalle.Columns("Borrar").Visible = True
                Else
                    dgvDetalle.Columns("Borrar").Visible = False
                End If
            Else

                '1	Administrador
                '2	Mesero
                '3	Cajero
                '4	Seguridad
                '5	Barman
                '6	Barista
                '7	Superior
                '1 admin(todo)
                '2 meseros (solo venta)
                '3 cajero (solo cobrar)
                '4 seguridad (ruta)
                '5 barman(solo cocina)
                '6 barista(solo cocina)
                '7 superior(solo reportes)


                If _tipoUsuarioID = 1 Then
                    dgvDetalle.Columns("Borrar").Visible = True
                Else
                    If _tipoUsuarioID = 7 Then
                        dgvDetalle.Columns("Borrar").Visible = True
                    Else
                        If _tipoUsuarioID = 3 Then
                            If ctlVis.DevolverImprimioCuenta(visitaId) = True Then
                                dgvDetalle.Columns("Borrar").Visible = False
                            Else
                                dgvDetalle.Columns("Borrar").Visible = True
                            End If
                        Else
                            If _tipoUsuarioID = 2 Then
                                dgvDetalle.Columns("Borrar").Visible = False
                            End If
                        End If

                    End If
                End If

            End If

            ' Totals are recomputed only after both grids are rebound.
            CalcularMontoPedido()
        Else
            ' No active visit was given. If the table exists, a new visit is saved with the
            ' current time, the observations and the waiter in ctlMese, and the form is
            ' initialised for it.
            ctlMes.SetID(CInt(mesaID))


            If ctlMes.loadMesaPorID = True Then
                ctlVis.SetID(0) 'para que siempre grabe otra visita
                ' ctlMese.GetMeseroID is read here, before the waiter is reset to 0 below. ini1_
                ' and the grids then use the ID that Save leaves in ctlVis.
                ctlVis.Save(Now(), ctlMes.GetID, 0, 0, 0, txtObs.Text, ctlMese.GetMeseroID)
                ini1_(False, ctlVis.GetID, ctlMes.GetID, _tipoUsuarioID, False, False, False)
                txtMesero.Text = ""
                txtMesero.Tag = 0
                ctlMese.SetMeseroID(0)

                dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
                dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)
                If dgvDetalle.Rows.Count > 0 Then
                    dgvDetalle.FirstDisplayedScrollingRowIndex = dgvDetalle.Rows.Count - 1
                End If

                CalcularMontoPedido()

            Else
                ' The table ID did not load, so the account and the box are cleared and no visit
                ' is saved.
                MsgBox("Ese codigo de mesa no existe!")
                reiniciarCuenta()
                txtMesa.Text = ""
                txtMesa.Focus()
                Exit Sub

            End If

            ' A freshly opened visit defaults to eating at the table.
            chbEnMesa.Checked = True
            chbRecoge.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' No dialog result is checked, so whatever name and ID the picker holds when it closes go into
    ''' the box, into ctlMese and onto the table through cambiarMesero.
    ''' </summary>
    Private Sub txtMesero_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtMesero.MouseDoubleClick
        Dim meseronombre As New frmSeleccionarMesero
        meseronombre.ShowDialog(Me)
        txtMesero.Text = meseronombre._MeseroNombre
        txtMesero.Tag = meseronombre._MeseroID
        ctlMese.SetMeseroID(meseronombre._MeseroID)

        'cambiando mesero
        ctlMes.cambiarMesero(meseronombre._MeseroID)

    End Sub


    ''' <summary>
    ''' Enter validates the typed waiter code. On success the table's waiter and ctlMese switch to
    ''' it and focus moves to the product box. On failure every waiter value is zeroed and the box
    ''' is cleared for another try.
    ''' </summary>
    Private Sub txtMesero_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMesero.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim ctlMeseroCodigo = New ctlMeseros
            If ctlMeseroCodigo.verificarCodigo(txtMesero.Text, txtMesero.Tag, txtMesero.Text, 0) = True Then
                ctlMes.cambiarMesero(ctlMeseroCodigo.GetMeseroID)

                ctlMese.SetMeseroID(ctlMeseroCodigo.GetMeseroID)
                txtProducto.Text = ""
                txtProducto.Focus()
            Else
                ctlMese.SetMeseroID(0)
                txtMesero.Tag = 0
                ctlMese.SetMeseroID(0)
                txtMesero.Text = ""
                txtMesero.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter on an empty box sends the order through enviar, except under style 107, where it does
    ''' nothing. A recognised code moves on to the quantity box. Otherwise a lone autocomplete match
    ''' is taken automatically, or the box is cleared.
    ''' </summary>
    Private Sub txtProducto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProducto.KeyPress
        Dim iKeyAsc As Short = Asc(e.KeyChar)
        If iKeyAsc = 13 Then
            If txtProducto.Text = "" Then
                If configuration.gStyleBoliches1 = 107 Then Exit Sub
                enviar()
                txtMesa.Focus()
                ListBox1.Visible = False
                Exit Sub
            End If

            If ctlPro.verificarCodigo(txtProducto.Text, txtProducto.Tag) = True Then
                txtCantidad.Text = ""
                txtCantidad.Focus()
                ListBox1.Visible = False
            Else
                ' ListBox1 still holds the matches from the last KeyUp filter, so exactly one item
                ' means the typed text points to a single product.
                If ListBox1.Items.Count = 1 Then
                    txtProducto.Text = ListBox1.Items.Item(0)
                    ListBox1.SelectedIndex = 0
                    selectProducto()
                Else
                    txtProducto.Text = ""
                    txtProducto.Focus()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Enter commits the quantity, and an empty box counts as 1. A typed period (ASCII 46) is
    ''' swallowed and replaced by a comma through SendKeys.
    ''' </summary>
    Private Sub txtCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress

        Dim iKeyAsc As Short = Asc(e.KeyChar)
        If iKeyAsc = 13 Then

            If txtCantidad.Text = "" Then
                txtCantidad.Text = "1"
            End If

            ' Style 139 caps the quantity at 15. A value of 16 resets the box to "0" and stops,
            ' while 15 passes.
            If gStyleBoliches1 = 139 Then
                If IsNumeric(txtCantidad.Text) AndAlso CDbl(txtCantidad.Text) > 15 Then
                    txtCantidad.Text = "0"
                    MsgBox("No puede vender mas de 15 kg")
                    Exit Sub
                End If
            End If


            If IsNumeric(txtCantidad.Text) = False Then
                MsgBox("Introduzca solo numeros")
                Exit Sub
            Else

                ' When txtObs is visible, the add is deferred to Enter in txtObs, which runs the
                ' same sequence; otherwise the product is added immediately.
                If txtObs.Visible = True Then
                    txtObs.Text = ""
                    txtObs.Focus()
                Else
                    MeterProducto()
                    CalcularRecipienteLlevar()
                    CalcularMontoPedido()
                    txtProducto.Text = ""
                    txtProducto.Tag = "0"

                    txtCantidad.Text = ""
                    txtObs.Text = ""
                    txtProducto.Focus()
                    ListBox1.Visible = False
                End If
            End If

        ElseIf iKeyAsc = 46 Then
            SendKeys.Send(",")
            e.Handled = True
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Builds one row for tbPedido. The product lookup fills price, printer, stock flag, container
    ''' flag, almacen, sector and the combo and per-kilo flags from the table ID, product name and
    ''' _TipoEnvio. The price is then discounted for the client and the quantity and total are set
    ''' by the rounding mode. Combos pass through frmOpcionesCombo. Any exception shows its message,
    ''' and no row is added.
    ''' </summary>
    Public Sub MeterProducto()
        Try

            ' Every column passed to the lookup gets a value first, and the row's values after the
            ' call are the ones used below.
            Dim dr As DataRow = tbPedido.NewRow()
            dr("Producto") = txtProducto.Text
            dr("ID") = 0
            dr("Impresora") = ""

            dr("ManejarStock") = 0
            dr("ConRecipienteLlevar") = False
            Dim esDeCombo As Boolean = False
            Dim porKilo As Boolean = False

            dr("Precio") = 0
            dr("AlmacenId") = 0
            dr("Sector") = 0
            ctlPro.ToReturnProductosPriceImpresoraByName1(txtMesa.Tag, CStr(dr("Producto")), dr("Precio"), dr("Impresora"), dr("ManejarStock"), dr("ConRecipienteLlevar"), esDeCombo, porKilo, False, dr("AlmacenId"), dr("Sector"), _TipoEnvio)

            dr("porKilo") = porKilo

            ' factorFactura is the second argument to toDecimalSIN for price, quantity and total.
            ' It is 2, or 5 for items in sector 35.
            Dim factorFactura As Integer = 2
            If dr("Sector") = 35 Then
                factorFactura = 5
            End If

            ' An item named SOPA, in any letter case, never manages stock, whatever the lookup
            ' returned.
            If dr("Producto").ToString.ToUpper = "SOPA" Then
                dr("ManejarStock") = 0
            End If
            Dim cliClases As New ctlClientes

            ' The client's percentage becomes a multiplier. For example, 10 gives 0.9, so a
            ' looked-up price of 50 is stored as toDecimalSIN(45, factorFactura).
            Dim descuento As Single = 1 - (cliClases.DevolverDescuento(CInt(cboCliente.SelectedValue)) / 100)

            dr("Precio") = toDecimalSIN(dr("Precio") * descuento, factorFactura)
            dr("ProductoID") = ctlPro.GetProductoID

            ' Per-kilo items get no total here. Quantity is -1 when SettingPuertoBalanza holds
            ' anything other than N/A, and 0 otherwise.
            If porKilo Then
                If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                    dr("Cantidad") = -1
                Else
                    dr("Cantidad") = 0
                End If

                dr("Total") = 0

            Else
                dr("Cantidad") = toDecimalSIN(txtCantidad.Text, factorFactura)

                ' Mode 1 rounds to the nearest half and formats it with one decimal. For example,
                ' 3 × 12.3 = 36.9, doubled 73.8, rounded 74, halved 37. Math.Round rounds ties to
                ' even, so 4.5 becomes 4. Mode 2 calls toDecimalSIN with 0, and any other mode
                ' uses factorFactura.
                If gRedonderCentavosGlocal = 1 Then
                    dr("Total") = FormatNumber((Math.Round(dr("Cantidad") * dr("Precio") * 2) / 2), 1)

                ElseIf gRedonderCentavosGlocal = 2 Then
                    dr("Total") = toDecimalSIN(dr("Cantidad") * dr("Precio"), 0)
                Else
                    dr("Total") = toDecimalSIN(dr("Cantidad") * dr("Precio"), factorFactura)
                End If
            End If




            dr("Observaciones") = txtObs.Text


            ' On OK, the last character of _listadoProductos is dropped before it is stored. A
            ' positive _modificaPrecioo replaces the discounted price, so the client discount no
            ' longer applies. Otherwise _precioExtra1 is added on top of the discounted price. The
            ' total is recomputed with the same rounding modes. Any other dialog result adds no
            ' row.
            If esDeCombo = True Then
                Dim ctlOpcComboForm As New frmOpcionesCombo
                ctlOpcComboForm.ini_(ctlPro.GetProductoID, 1, ctlPro.GetTipoProductoID, _TipoEnvio)
                ctlOpcComboForm.ShowDialog(Me)
                If ctlOpcComboForm.DialogResult = Windows.Forms.DialogResult.OK Then
                    If ctlOpcComboForm._listadoProductos.Length > 0 Then
                        ctlOpcComboForm._listadoProductos = ctlOpcComboForm._listadoProductos.Substring(0, ctlOpcComboForm._listadoProductos.Length - 1)
                    End If

                    dr("ProductosCombo") = ctlOpcComboForm._listadoProductos

                    If ctlOpcComboForm._modificaPrecioo > 0 Then
                        dr("Precio") = ctlOpcComboForm._modificaPrecioo + ctlOpcComboForm._precioExtra1
                    Else
                        dr("Precio") += ctlOpcComboForm._precioExtra1
                    End If

                    If gRedonderCentavosGlocal = 1 Then
                        dr("Total") = FormatNumber((Math.Round(dr("Cantidad") * dr("Precio") * 2) / 2), 1)

                    ElseIf gRedonderCentavosGlocal = 2 Then
                        dr("Total") = toDecimalSIN(dr("Cantidad") * dr("Precio"), 0)
                    Else
                        dr("Total") = toDecimalSIN(dr("Cantidad") * dr("Precio"), factorFactura)
                    End If

                    tbPedido.Rows.Add(dr)

                Else
                End If
            Else
                ' Non-combo rows are stored with an empty ProductosCombo.
                If porKilo Then
                    dr("ProductosCombo") = ""
                    tbPedido.Rows.Add(dr)
                Else
                    dr("ProductosCombo") = ""
                    tbPedido.Rows.Add(dr)
                End If
            End If

            ' After a per-kilo row is added, and only when gManejaComidaKilo is set and a port is
            ' configured, a single control byte is written to PtoSerial.
            If porKilo Then
                If configuration.gManejaComidaKilo = True Then
                    If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                        PtoSerial.Write(Chr(5))
                    End If

                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message())
        End Try

    End Sub

    ''' <summary>
    ''' Enter here runs the same add sequence as the quantity box. MeterProducto reads txtObs.Text
    ''' into the row before the box is cleared.
    ''' </summary>
    Private Sub txtObs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObs.KeyPress
        Dim iKeyAsc As Short = Asc(e.KeyChar)
        If iKeyAsc = 13 Then
            MeterProducto()
            CalcularRecipienteLlevar()
            CalcularMontoPedido()
            txtProducto.Text = ""
            txtProducto.Tag = "0"

            txtCantidad.Text = ""
            txtObs.Text = ""
            txtProducto.Focus()
            ListBox1.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Key values 112 to 123 are F1 to F12 and 27 is Escape. Only those keys go to FuncKeysModule
    ''' and are marked handled.
    ''' </summary>
    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyValue = 112 Or e.KeyValue = 113 Or e.KeyValue = 114 Or e.KeyValue = 115 Or e.KeyValue = 116 Or e.KeyValue = 117 Or e.KeyValue = 118 Or e.KeyValue = 119 Or e.KeyValue = 120 Or e.KeyValue = 121 Or e.KeyValue = 122 Or e.KeyValue = 123 Or e.KeyValue = 27 Then
            FuncKeysModule(e.KeyValue)
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub
    ''' <summary>
    ''' Saves txtMesa.Tag on entry and restores it at the end for every key except Escape. The table
    ''' ID therefore survives whatever the called routines write to it.
    ''' </summary>
    Public Sub FuncKeysModule(ByVal value As Keys)

        Dim mesaID As Integer = txtMesa.Tag
        Select Case value
            Case Keys.F2

                imprimirCuenta()

                If configuration.gStyleBoliches1 <> 107 Then
                    If gStyleBoliches1 <> 139 Then
                        txtMesa.Focus()
                    End If
                End If
            Case Keys.F12

                If txtCambio.Text.Length = 0 Then
                    txtCambio.Text = "0"
                End If

                ' An empty change box is treated as 0 before it is parsed with CDbl.
                imprimirFactura(CDbl(txtCambio.Text), False)

            Case Keys.F3
                pagandoCon()


                If gStyleBoliches1 <> 139 Then
                    txtProducto.Focus()
                End If
            Case Keys.F1
                enviar()


                If configuration.gStyleBoliches1 <> 107 Then
                    txtMesa.Focus()
                End If
            Case Keys.F5

                PagoTotal()

                txtMesa.Focus()
            Case Keys.F7
                cambiarMesa()
                txtMesa.Focus()
            Case Keys.Escape
                Me.Close()
            Case Keys.F9
                unirMesas()

            ' F11 toggles _pagandoConCuenta between 3, with LbTarjeta shown, and 1, with it
            ' hidden.
            Case Keys.F11
                If LbTarjeta.Visible = True Then
                    _pagandoConCuenta = 1
                    LbTarjeta.Visible = False
                Else
                    _pagandoConCuenta = 3
                    LbTarjeta.Visible = True
                End If
            ' F4, F6, F8 and F10 have no action.
            Case Keys.F4

            Case Keys.F6

            Case Keys.F8

            Case Keys.F10

        End Select
        txtMesa.Tag = mesaID

    End Sub
    Private Sub butMesa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMesa.Click
        cambiarMesa()
    End Sub
    ''' <summary>
    ''' Moves the active visit to another table. The target code must exist and the target must have
    ''' no active visit. On success ctlMes is replaced by the target's instance. InputBox returns an
    ''' empty string on cancel, so nothing moves. The occupied grid is refreshed in every case.
    ''' </summary>
    Public Sub cambiarMesa()
        If ctlVis.GetID > 0 Then
            Dim codigo As String = ""
            codigo = InputBox("Codigo de Mesa", "Cambiar de mesa")
            If codigo.Length > 0 Then
                Dim ctlm As New ctlMesas
                Dim ctlv As New ctlVisitas

                If codigo.Length > 0 Then
                    ctlm.SetCodigo(codigo)
                    If ctlm.ToreturnMesasPorCodigo = True Then
                    Else
                        txtMesa.Tag = 0
                        txtMesa.Text = ""
                        txtMesa.Focus()
                        Exit Sub
                    End If
                    ctlv.ToLoadLastVisitaActivaByMesaID(ctlm.GetID)
                    If ctlv.GetID > 0 Then
                        MsgBox("Esta mesa no esta libre")
                        Exit Sub
                    End If
                    txtMesa.Tag = ctlm.GetID
                    txtMesa.Text = ctlm.GetNombre
                End If
                ctlVis.cambiarMesa(ctlm.GetID)
                ctlMes = ctlm
            End If
        End If
        recargarMesas()
    End Sub
    ''' <summary>
    ''' The Codigo column is hidden but kept, because the double-click handler reads the table code
    ''' from it.
    ''' </summary>
    Public Sub recargarMesas()
        dgvMesas.DataSource = ctlMes.ToReturnMesasOcupada
        dgvMesas.Columns("Codigo").Visible = False
        dgvMesas.Columns("Mesa").HeaderText = "Ocupadas"
    End Sub
    ''' <summary>
    ''' Clears the current account, loads the double-clicked table by its hidden code, then
    ''' reselects that row's Mesa cell. Any exception ends the handler without a message.
    ''' </summary>
    Private Sub dgvMesas_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMesas.CellDoubleClick
        Try

            Dim rowIndex As Integer = dgvMesas.CurrentRow.Index
            Dim codigoEnviar As String = dgvMesas.Rows(dgvMesas.CurrentRow.Index).Cells("Codigo").Value

            reiniciarCuenta()
            PonerCodigoEnMesa(codigoEnviar)
            dgvMesas.CurrentCell = dgvMesas.Rows(rowIndex).Cells("Mesa")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Entering any of these boxes turns it yellow and empties its text. Tag is reset to 0 for
    ''' every box except txtMesa, so the table ID survives refocusing while product, waiter and
    ''' quantity selections do not.
    ''' </summary>
    Public Sub OnGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObs.GotFocus, txtCantidad.GotFocus, txtProducto.GotFocus, txtMesero.GotFocus, txtMesa.GotFocus
        Dim colorcilloin As String = "Yellow"
        Dim temp As System.Windows.Forms.TextBox
        temp = sender
        temp.BackColor = System.Drawing.Color.FromName(colorcilloin)
        temp.Text = ""
        If temp.Name <> "txtMesa" Then
            temp.Tag = 0
        End If

    End Sub

    Public Sub OnLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObs.LostFocus, txtCantidad.LostFocus, txtProducto.LostFocus, txtMesero.LostFocus, txtMesa.LostFocus
        Dim colorcilloin As String = "White"
        Dim temp As System.Windows.Forms.TextBox
        temp = sender
        temp.BackColor = System.Drawing.Color.FromName(colorcilloin)
    End Sub
    ''' <summary>
    ''' Shows the grouped account for the current visit; only style 107 returns focus to the product
    ''' box afterwards.
    ''' </summary>
    Private Sub butCuentaAgrupada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCuentaAgrupada.Click
        Dim CuentaT As New frmCuentaTotal
        CuentaT.ini_(ctlVis.GetID)
        CuentaT.ShowDialog(Me)
        If configuration.gStyleBoliches1 = 107 Then
            txtProducto.Focus()
        End If
    End Sub
    ''' <summary>
    ''' After the split-accounts dialog, style 107 keeps the account and refocuses the product box,
    ''' while other styles clear it with reiniciarCuenta.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim separarcta As New frmSepararCuentas
        separarcta.ini_(ctlVis.GetID, _meseroIDlogged, _tipoUsuarioID)
        separarcta.ShowDialog(Me)
        If configuration.gStyleBoliches1 = 107 Then
            txtProducto.Focus()
        Else
            reiniciarCuenta()
        End If
    End Sub

    ''' <summary>
    ''' Each KeyUp other than the listed navigation keys filters tbAutoComplete by substring on
    ''' nombre or codigo, sorted by name. Single quotes become backticks so the typed text cannot
    ''' close the filter's quoted literals. Up or Down moves into the list and selects the first
    ''' item. Any exception is ignored.
    ''' </summary>
    Private Sub txtProducto_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProducto.KeyUp
        Try
            If e.KeyCode = Keys.Escape Then
                ListBox1.Visible = False
            ElseIf (e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up) Then
                ListBox1.Focus()
                ListBox1.SelectedIndex = 0
            ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then

            Else
                If txtProducto.Text.Length = 0 Then
                    ListBox1.Visible = False
                Else
                    ListBox1.Items.Clear()
                    Dim rowCount As Integer = 0
                    For Each row As DataRow In tbAutoComplete.Select("nombre like '%" + txtProducto.Text.Replace("'", "`") + "%' or codigo like '%" + txtProducto.Text.Replace("'", "`") + "%'", "nombre asc")
                        ListBox1.Items.Add(row("nombre"))
                        rowCount += 1

                    Next
                    If rowCount = 1 Then
                        ListBox1.Height = 24
                        ListBox1.Visible = True
                    ElseIf rowCount > 1 Then
                        ListBox1.Visible = True
                        If rowCount > 20 Then
                            rowCount = 20
                        End If
                        ' The list height is 24 for one match, otherwise 21 per row capped at 20
                        ' rows plus 3. For example, 5 matches give 108 and 30 matches give 423.
                        ListBox1.Height = 21 * rowCount + 3
                    Else
                        ListBox1.Visible = False
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clicking a suggestion runs the same selection as Enter in the list.
    ''' </summary>
    Private Sub ListBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseClick
        selectProducto()
    End Sub

    ''' <summary>
    ''' Enter picks the highlighted suggestion; Escape hides the list and returns to the product box
    ''' without selecting.
    ''' </summary>
    Private Sub ListBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ListBox1.KeyPress
        Dim iKeyAsc As Short = Asc(e.KeyChar)
        If iKeyAsc = 13 Then
            selectProducto()
        ElseIf iKeyAsc = 27 Then
            txtProducto.Focus()
            ListBox1.Visible = False
        End If
    End Sub
End Class
