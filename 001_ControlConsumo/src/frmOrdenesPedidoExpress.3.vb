' Prepares the order-entry form when it loads. Global configuration flags and the user type decide
' which buttons, labels and tabs are shown. The thread culture is fixed to es-BO with comma
' decimals. Depending on configuration, the scale's serial port may be opened and the user may be
' made to open a shift first. The current visit's detail and outstanding totals are then bound to
' dgvDetalle and dgvTotal, and the in-memory order table tbPedido is built column by column and
' bound to dgvPedido; a pending order is refilled from the visit's detail with prices looked up
' again. Grid formatting, the amount owed, printer-dependent buttons, a second-monitor customer
' screen and the refresh timer follow, and cargando is cleared last.
Imports ControlConsumoLib
Imports ControlConsumoLib.ctlVisitas
Imports System.Globalization
Imports System.Threading
Imports System.IO.Ports
Imports ControlConsumoLib.ctlDetalleVisita
Imports Syncfusion.Windows.Forms.Grid.Grouping

Partial Public Class frmOrdenesPedidoExpress
    Inherits Syncfusion.Windows.Forms.MetroForm



    ''' <summary>
    ''' Handles the form's Load event. Control visibility is decided in several passes, and later
    ''' passes override earlier ones, so the order of the blocks below matters when changing what a
    ''' user type or style sees.
    ''' </summary>
    Private Sub frmBarra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' recargarMesas runs before any other check, so the table grid is filled even when the
        ' form closes further down for lack of a waiter or shift.
        recargarMesas()


        ' In per-kilo mode dgvPedido selects single cells instead of whole rows. The same flag
        ' later gives Cantidad a Double type and enables the scale port.
        If ConfigRennelor.configuration.gManejaComidaKilo = True Then
            dgvPedido.SelectionMode = DataGridViewSelectionMode.CellSelect
        End If


        ' The three style branches only change visibility, captions and fonts; any other style
        ' just hides butAnularMesa. In the PriveNo and BrabeRoSoloLab branches lblMesero is hidden
        ' and then shown again a few lines later, so the later assignment wins and the label ends
        ' up visible with a 16-point bold font.
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Maxim Then

            butAnularMesa.Visible = True
            txtMesero.Visible = False
            txtObs.Visible = False
            lblMesero.Visible = False
            TxtObservacionMesa.Visible = True
            butFactura.Visible = False
            Label16.Text = "Observacion Mesa"
            txtPagandoCon.Visible = False
            lblPagandoCon.Visible = False

            txtCambio.Visible = False
            lblCambio.Visible = False

        ElseIf ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.PriveNo Then
            butAnularMesa.Visible = False
            txtMesero.Visible = False
            txtObs.Visible = False
            lblMesero.Visible = False
            Label16.Visible = False
            lblMesero.Visible = True
            lblMesero.Font = New Font("Microsoft Sans Serif", 16.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            butUnir.Visible = True

        ElseIf ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.BrabeRoSoloLab Then
            butAnularMesa.Visible = False
            txtMesero.Visible = False
            lblMesero.Visible = False
            Label16.Text = "Persona"
            lblMesero.Visible = True
            lblMesero.Font = New Font("Microsoft Sans Serif", 16.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            butUnir.Visible = True
        Else
            butAnularMesa.Visible = False


        End If

        ' tbAutoComplete receives the active products from ctlPro here at load.
        tbAutoComplete = ctlPro.ToReturnProductosActivos()

        ' Every grid gets the configured background colour, so empty grid areas match the form.
        Me.BackColor = PropiedadesGenerales.ColorFondo

        dgvTotal.BackgroundColor = PropiedadesGenerales.ColorFondo
        dgvPedido.BackgroundColor = PropiedadesGenerales.ColorFondo
        dgvDetalle.BackgroundColor = PropiedadesGenerales.ColorFondo
        dgvTiposProductos.BackgroundColor = PropiedadesGenerales.ColorFondo
        dgvMesas.BackgroundColor = PropiedadesGenerales.ColorFondo

        Dim c As New ctlClientes()
        ' recargandoComboCliente is True only while RellenarComboBox fills cboCliente. Code that
        ' checks it can therefore tell this fill apart from later selections.
        recargandoComboCliente = True
        RellenarComboBox(cboCliente, c.DevolverCliente, True, "")
        recargandoComboCliente = False

        ' cboCliente stays enabled when gComidaRapida is on or the style is Maxim, and is locked
        ' in every other case. Its SelectedValue is still read later to fetch the discount applied
        ' to pending-order prices.
        If ConfigRennelor.configuration.gComidaRapida = False And ConfigRennelor.configuration.gStyleBoliches1 <> ConfigRennelor.configuration.styleBolichesId.Maxim Then
            cboCliente.Enabled = False
        End If

        ' The culture is forced to es-BO for the application and the current thread, and the
        ' separators are then pinned explicitly. Numbers therefore print as 1.234,56 and dates as
        ' dd/MM/yyyy whatever the machine's regional settings. Later conversions such as
        ' txtMontoPedido.Text = montoTemp use this format.
        My.Application.ChangeCulture("es-BO")
        My.Application.ChangeUICulture("es-BO")

        ' A CultureInfo built from a name is writable, which is why the date-pattern and separator
        ' assignments below can modify it; on a read-only culture they would throw.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-BO")

        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."

        ' A single handler guards everything up to the Catch and only shows the message. An
        ' exception part-way leaves the remaining setup undone, but the monitor, timer and
        ' splitter code after End Try still runs.
        Try
            If ConfigRennelor.configuration.gManejaComidaKilo = True Then
                butenEspera.Visible = True
                butPedidoLlevar.Text = butPedidoLlevar.Text + " Espera"

                ' A port setting of N/A (compared in upper case) disables the scale. Otherwise the
                ' port is closed first if it is already open, so iniSerial can configure it, and
                ' is then reopened. A failed open is reported, and the form keeps loading without
                ' a scale.
                If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                    If PtoSerial.IsOpen Then
                        PtoSerial.Close()
                    End If
                    iniSerial()
                    Try
                        PtoSerial.Open()
                    Catch ex As Exception
                        MessageBox.Show("El puerto de la balanza no está disponible", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try


                End If


            Else
                butenEspera.Visible = False
            End If
            ' With no waiter identified, the form closes and Return skips all remaining setup,
            ' including the tbPedido schema and the code after End Try.
            If ctlMese.GetMeseroID = 0 Then
                Me.Close()
                Return

            End If



            ' info receives the current shift's description from clsTur.getInfoTurnoActual and is
            ' appended to the window title.
            Dim info As String = ""
            ' Shift handling applies only when shifts are enabled and this machine is set as a
            ' till. If no open shift is reported, the user must either open one through
            ' frmControlCajaTurno or the form closes. If a shift is already open, the empty Else
            ' branch leaves the title unchanged.
            If ConfigRennelor.configuration.gManejaTurnos And My.Settings.SettingEsCaja Then


                If Not clsTur.getInfoTurnoActual(info) Then


                    Dim o = MsgBox("Necesita abrir el turno", vbYesNo, " Turno ")
                    If o = vbYes Then
                        Dim f As New frmControlCajaTurno
                        ' The dialog is modal. After it closes, its txtTotalBs and txtTotalDolares
                        ' text and its rbAM state are read directly and passed to clsTur.Iniciar
                        ' together with vLluvia. vLluvia is tested afterwards: when it is True,
                        ' the user is offered the scheduled-orders report as a separate window.
                        f.ini_(_meseroIDlogged, False, True, _tipoUsuarioID)
                        f.ShowDialog(Me)
                        Dim vLluvia As Boolean
                        clsTur.Iniciar(_meseroIDlogged, Now, f.txtTotalBs.Text, f.txtTotalDolares.Text, f.rbAM.Checked, vLluvia)

                        If vLluvia Then
                            Dim retx = MsgBox("Desea ver el detalle de los pedidos programados?", vbYesNo + vbDefaultButton2, " Anticipos ")
                            If retx = vbYes Then
                                Dim f2 As New frmReportePedidosParaLlevar
                                f2.rbRecoger.Checked = True
                                f2.Show()
                            End If
                        End If

                        ' The title gets the shift info only if it can be read after the shift was
                        ' started.
                        If clsTur.getInfoTurnoActual(info) Then
                            Me.Text = Me.Text + "  -  " + Now.ToString("D") + " - " + info
                        End If

                    Else
                        Me.Close()
                        Exit Sub
                    End If
                Else


                End If
            Else
                ' This branch runs when shifts are not managed or this machine is not a till. info
                ' is still empty here, so the title ends with the long date followed by " - " and
                ' nothing after it.
                Me.Text = Me.Text + "  -  " + Now.ToString("D") + " - " + info
            End If


            ' When the service charge is not used, the checkbox is also unchecked so that no
            ' checked state carries over while it is hidden.
            If ConfigRennelor.configuration.gManejaElServicio = True Then
                chb10Porcent.Visible = True
            Else
                chb10Porcent.Visible = False
                chb10Porcent.Checked = False
            End If
            ' _tipoUsuarioID drives several controls. Value 1 shows chbImprimir. Values 2 and 4
            ' hide the three payment buttons. Value 4 also hides chb10Porcent, butCliente and,
            ' further down, the Borrar column. Value 3 later selects TabPage2, and under Maxim
            ' also hides butPagoParcial.
            If _tipoUsuarioID = 1 Then
                chbImprimir.Visible = True

            Else
                chbImprimir.Visible = False
            End If

            If _tipoUsuarioID = 2 Or _tipoUsuarioID = 4 Then
                butPagoParcial.Visible = False
                butPagoTotal.Visible = False
                butPagoalcontado.Visible = False

            End If
            If _tipoUsuarioID = 4 Then
                chb10Porcent.Visible = False
                butCliente.Visible = False
            End If
            ' In OwnerDrawVariable mode lbProductos raises MeasureItem and DrawItem for each
            ' entry, so its items appear only as those handlers draw them.
            lbProductos.DrawMode = DrawMode.OwnerDrawVariable

            ' Products are loaded for the first type row, keyed by the value of its first cell.
            ' With no type rows, recargarProductos is not called.
            cargarTipoProductos()
            If dgvTiposProductos.Rows.Count > 0 Then
                recargarProductos(dgvTiposProductos.Rows(0).Cells(0).Value)
            End If

            ' A visit with a positive take-away ID starts with chbEnMesa ticked and the service
            ' charge cleared.
            If ctlVis.GetParaLlevarID > 0 Then
                chbEnMesa.Checked = True
                chb10Porcent.Checked = False

            End If


            ' Both grids are bound to the current visit before the column hiding below. Each named
            ' column must exist in the returned tables, or the lookup throws and setup stops at
            ' the Catch.
            dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID())

            Dim dt As DataTable = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)
            dgvDetalle.DataSource = dt
            ' Scrolls so that the newest detail row is visible. An empty detail skips this,
            ' because index -1 would be invalid.
            If dgvDetalle.Rows.Count > 0 Then
                dgvDetalle.FirstDisplayedScrollingRowIndex = dgvDetalle.Rows.Count - 1
            End If


            dgvDetalle.Columns("ID").Visible = False
            dgvDetalle.Columns("Cerrada").Visible = False
            dgvDetalle.Columns("Comentarios").Visible = False
            dgvDetalle.Columns("ProductoID").Visible = False
            dgvDetalle.Columns("mesero").Visible = False
            dgvDetalle.Columns("meseroID").Visible = False
            dgvTotal.Columns("ProductoID").Visible = False

            ' The Borrar button column is added after binding, so it appears to the right of the
            ' bound data columns.
            If Not _tipoUsuarioID = 4 Then
                Dim dectarBorrar As New DataGridViewButtonColumn
                dectarBorrar.Name = "Borrar"
                dgvDetalle.Columns.Add(dectarBorrar)
                dgvDetalle.Columns("Borrar").Width = 60
            End If

            ' tbPedido's schema is built by hand. These column names are the keys used by the
            ' pending-order loop and by the dgvPedido setup below, so renaming one means changing
            ' every lookup by that name. tbPedido must have no columns yet here, because adding a
            ' duplicate column name throws.
            Dim Column2 As DataColumn = New DataColumn
            Column2.DataType = System.Type.GetType("System.Int32")
            Column2.ColumnName = "ID"
            tbPedido.Columns.Add(Column2)
            Column2 = Nothing

            Dim Column3 As DataColumn = New DataColumn
            Column3.DataType = System.Type.GetType("System.Int32")
            Column3.ColumnName = "ProductoID"
            tbPedido.Columns.Add(Column3)
            Column3 = Nothing

            Dim Column8 As DataColumn = New DataColumn
            Column8.DataType = System.Type.GetType("System.Double")
            Column8.ColumnName = "Precio"
            tbPedido.Columns.Add(Column8)
            Column8 = Nothing

            ' Cantidad is Double when per-kilo food is on or the style is Maxim, which allows
            ' fractional quantities such as 0,35. In every other case it is Int32 and holds whole
            ' units.
            If ConfigRennelor.configuration.gManejaComidaKilo = True Then
                Dim Column5 As DataColumn = New DataColumn
                Column5.DataType = System.Type.GetType("System.Double")
                Column5.ColumnName = "Cantidad"
                tbPedido.Columns.Add(Column5)
                Column5 = Nothing

            Else
                If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Maxim Then
                    Dim Column5 As DataColumn = New DataColumn
                    Column5.DataType = System.Type.GetType("System.Double")
                    Column5.ColumnName = "Cantidad"
                    tbPedido.Columns.Add(Column5)
                    Column5 = Nothing
                Else
                    Dim Column5 As DataColumn = New DataColumn
                    Column5.DataType = System.Type.GetType("System.Int32")
                    Column5.ColumnName = "Cantidad"
                    tbPedido.Columns.Add(Column5)
                    Column5 = Nothing
                End If
            End If

            Dim Column6 As DataColumn = New DataColumn
            Column6.DataType = System.Type.GetType("System.String")
            Column6.ColumnName = "Producto"
            tbPedido.Columns.Add(Column6)
            Column6 = Nothing

            Dim Column7 As DataColumn = New DataColumn
            Column7.DataType = System.Type.GetType("System.String")
            Column7.ColumnName = "Impresora"
            tbPedido.Columns.Add(Column7)
            Column7 = Nothing


            Dim Column10 As DataColumn = New DataColumn
            Column10.DataType = System.Type.GetType("System.Int32")
            Column10.ColumnName = "ManejarStock"
            tbPedido.Columns.Add(Column10)
            Column10 = Nothing

            Dim Column11 As DataColumn = New DataColumn
            Column11.DataType = System.Type.GetType("System.Double")
            Column11.ColumnName = "Total"
            tbPedido.Columns.Add(Column11)
            Column11 = Nothing

            Dim Column12 As DataColumn = New DataColumn
            Column12.DataType = System.Type.GetType("System.String")
            Column12.ColumnName = "Observaciones"
            tbPedido.Columns.Add(Column12)
            Column12 = Nothing

            Dim Column13 As DataColumn = New DataColumn
            Column13.DataType = System.Type.GetType("System.Boolean")
            Column13.ColumnName = "ConRecipienteLlevar"
            tbPedido.Columns.Add(Column13)
            Column13 = Nothing

            Dim Column14 As DataColumn = New DataColumn
            Column14.DataType = System.Type.GetType("System.Boolean")
            Column14.ColumnName = "porKilo"
            tbPedido.Columns.Add(Column14)
            Column14 = Nothing

            Dim Column15 As DataColumn = New DataColumn
            Column15.DataType = System.Type.GetType("System.String")
            Column15.ColumnName = "ProductosCombo"
            tbPedido.Columns.Add(Column15)
            Column15 = Nothing

            Dim Column16 As DataColumn = New DataColumn
            Column16.DataType = System.Type.GetType("System.Int32")
            Column16.ColumnName = "AlmacenID"
            tbPedido.Columns.Add(Column16)

            Dim Column17 As DataColumn = New DataColumn
            Column17.DataType = System.Type.GetType("System.Int32")
            Column17.ColumnName = "MeseroID"
            tbPedido.Columns.Add(Column17)
            Column16 = Nothing

            Dim Column18 As DataColumn = New DataColumn
            Column18.DataType = System.Type.GetType("System.Int32")
            Column18.ColumnName = "Sector"
            tbPedido.Columns.Add(Column18)
            Column18 = Nothing
            Column17 = Nothing

            ' Binding generates one grid column per DataColumn, which is why the visibility and
            ' width settings for dgvPedido must come after this line.
            dgvPedido.DataSource = tbPedido
            dgvPedido.Columns("ProductoID").Visible = False
            dgvPedido.Columns("Precio").Visible = True
            dgvPedido.Columns("AlmacenID").Visible = False
            dgvPedido.Columns("Sector").Visible = False
            dgvPedido.Columns("Impresora").Visible = False
            dgvPedido.Columns("ManejarStock").Visible = False
            dgvPedido.Columns("Observaciones").Visible = False
            dgvPedido.Columns("MeseroID").Visible = False
            dgvPedido.Columns("ConRecipienteLlevar").Visible = False
            dgvPedido.Columns("ProductosCombo").Visible = False

            dgvPedido.Columns("porKilo").Visible = False

            ' Mas and Menos are unbound button columns added after binding. DisplayIndex 0 and 1
            ' move them to the left edge on screen, while their position in the Columns collection
            ' stays at the end.
            Dim dectar1 As New DataGridViewButtonColumn
            dectar1.Name = "Mas"
            dgvPedido.Columns.Add(dectar1)
            dgvPedido.Columns("Mas").HeaderText = "+"
            dgvPedido.Columns("Mas").Width = 50
            dgvPedido.Columns("Mas").DisplayIndex = 0
            Dim dectar2 As New DataGridViewButtonColumn
            dectar2.Name = "Menos"
            dgvPedido.Columns.Add(dectar2)
            dgvPedido.Columns("Menos").HeaderText = "-"
            dgvPedido.Columns("Menos").Width = 50
            dgvPedido.Columns("Menos").DisplayIndex = 1
            dgvPedido.Columns("Cantidad").Width = 30
            dgvPedido.Columns("Cantidad").HeaderText = "Cant."
            dgvPedido.Columns("Total").Width = 60

            dgvPedido.Columns("ID").Visible = False

            Dim dectar3 As New DataGridViewButtonColumn
            dectar3.Name = "ObservacionesButton"
            dgvPedido.Columns.Add(dectar3)
            dgvPedido.Columns("ObservacionesButton").HeaderText = "Obs."
            dgvPedido.Columns("ObservacionesButton").Width = 35

            ' For a pending order, each detail row of the visit is copied into tbPedido. Precio,
            ' Impresora, ManejarStock, ConRecipienteLlevar, AlmacenID and Sector start with
            ' defaults. They are passed, along with txtMesa.Tag and the product name, to
            ' ToReturnProductosPriceImpresoraByName1, and vEspera is read afterwards to set
            ' porKilo.
            If _pedidoEspera = True Then
                Dim i As Integer
                For i = 0 To dt.Rows.Count - 1
                    Dim dr As DataRow = tbPedido.NewRow
                    dr("ID") = dt.Rows(i)("ID")
                    dr("Producto") = dt.Rows(i)("Producto")
                    dr("Precio") = 0
                    dr("AlmacenID") = 0
                    dr("Impresora") = ""
                    dr("ManejarStock") = 0

                    dr("ConRecipienteLlevar") = False
                    Dim vLlevar As Boolean = False
                    Dim vEspera As Boolean = False


                    dr("Sector") = 0


                    ctlPro.ToReturnProductosPriceImpresoraByName1(txtMesa.Tag, dr("Producto"), dr("Precio"), dr("Impresora"), dr("ManejarStock"), dr("ConRecipienteLlevar"), vLlevar, vEspera, False, dr("AlmacenID"), dr("Sector"), _TipoEnvio)

                    ' Two decimals are normally used for the total, and five when the row's Sector
                    ' equals CompraVentaBonificaciones. cantDecimales matters only in the default
                    ' rounding branch below.
                    Dim cantDecimales As Integer = 2
                    If dr("Sector") = clsFactElecConfig.FactSectores.CompraVentaBonificaciones Then
                        cantDecimales = 5
                    End If

                    ' The customer's discount percentage becomes a price multiplier. For example,
                    ' a discount of 10 gives 1 - 10/100 = 0,9, so a looked-up price of 20 is
                    ' stored as 18.
                    Dim nuevoCliente As New ctlClientes
                    Dim valor As Single = (1 - (nuevoCliente.DevolverDescuento(cboCliente.SelectedValue) / 100))
                    dr("Precio") = dr("Precio") * valor

                    dr("porKilo") = vEspera

                    ' A product named SOPA, compared in upper case, is set not to manage stock,
                    ' overriding what the lookup returned.
                    If dr("Producto").ToString.ToUpper = "SOPA" Then
                        dr("ManejarStock") = 0
                    End If

                    ' ProductoID is read from ctlPro right after the lookup for this row's product
                    ' name, and the quantity comes from the visit's detail row.
                    dr("ProductoID") = ctlPro.GetProductoID
                    dr("Cantidad") = dt.Rows(i)("Cantidad")

                    ' There are three rounding modes for the line total. Mode 1 rounds to the
                    ' nearest half unit: 3 × 4,2 = 12,6, then 12,6 × 2 = 25,2, rounded to 25,
                    ' gives 12,5. Math.Round uses banker's rounding, so an exact tie such as 12,25
                    ' gives 24,5, which rounds to 24 and becomes 12. Mode 2 rounds to whole units
                    ' through toDecimalSIN with 0. Any other value uses cantDecimales.
                    If gRedonderCentavosGlocal = 1 Then
                        dr("Total") = FormatNumber(Math.Round(dr("Cantidad") * dr("Precio") * 2) / 2, 1)
                    ElseIf gRedonderCentavosGlocal = 2 Then
                        dr("Total") = toDecimalSIN(dr("Cantidad") * dr("Precio"), 0)
                    Else
                        dr("Total") = toDecimalSIN(dr("Cantidad") * dr("Precio"), cantDecimales)
                    End If


                    tbPedido.Rows.Add(dr)
                Next

            End If


            ' The three grids share the same formatting loop. Columns whose value-type name
            ' contains Int get a thousands format without decimals. Double or Decimal columns show
            ' up to five decimals, so 1234,5 displays as 1.234,5 under the culture set above.
            ' Columns of other types are left with their default format.
            With dgvDetalle
                .AutoSize = True
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
                .ColumnHeadersHeight = 40
                .AllowUserToAddRows = False
                .RowHeadersVisible = False
                .Columns("Producto").Width = 300
                Dim i As Integer
                For i = 0 To .ColumnCount - 1

                    If Not .Columns(i).ValueType Is Nothing Then
                        If .Columns(i).ValueType.Name.ToString.Contains("Int") = True Then
                            .Columns(i).DefaultCellStyle.Format = ("###,###,##0")
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Or .Columns(i).ValueType.Name = "Double" Then
                            .Columns(i).DefaultCellStyle.Format = ("###,###,##0.#####")
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        End If
                    End If

                Next
            End With
            With dgvPedido
                .AutoSize = True
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                ' AutoSize is switched on and then off again, so dgvPedido ends up not auto-sizing
                ' while its columns still use Fill mode. The fixed widths that follow are applied
                ' under that mode.
                .AutoSize = False

                .Columns("Precio").Width = 50
                .Columns("Mas").Width = 60
                .Columns("Menos").Width = 60
                .Columns("Cantidad").Width = 55
                dgvPedido.Columns("Total").Width = 55
                dgvPedido.Columns("Producto").Width = 220
                dgvPedido.Columns("ObservacionesButton").Width = 60
                ' Users cannot type into Total or Producto. Precio stays editable unless the style
                ' is Maxim, which makes it read-only further down.
                dgvPedido.Columns("Total").ReadOnly = True
                dgvPedido.Columns("Producto").ReadOnly = True

                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
                .ColumnHeadersHeight = 40
                .AllowUserToAddRows = False
                .RowHeadersVisible = False
                Dim i As Integer
                For i = 0 To .ColumnCount - 1

                    If Not .Columns(i).ValueType Is Nothing Then
                        If .Columns(i).ValueType.Name.ToString.Contains("Int") = True Then
                            .Columns(i).DefaultCellStyle.Format = ("###,###,##0")
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Or .Columns(i).ValueType.Name = "Double" Then
                            .Columns(i).DefaultCellStyle.Format = ("###,###,##0.#####")
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        End If
                    End If

                Next
            End With

            With dgvTotal
                .AutoSize = True
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
                .ColumnHeadersHeight = 40
                .AllowUserToAddRows = False
                .RowHeadersVisible = False


                Dim i As Integer
                For i = 0 To .ColumnCount - 1

                    If Not .Columns(i).ValueType Is Nothing Then
                        If .Columns(i).ValueType.Name.ToString.Contains("Int") = True Then
                            .Columns(i).DefaultCellStyle.Format = ("###,###,##0")
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Then
                            .Columns(i).DefaultCellStyle.Format = ("###,###,##0.#####")
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        End If
                    End If

                Next
            End With

            ' The amount owed is the sum of the Debe column over all dgvTotal rows. For example,
            ' rows of 25,5 and 10 give 35,5, shown in the es-BO format; no rows give 0.
            Dim montoTemp As Double = 0
            Dim j As Integer
            For j = 0 To dgvTotal.Rows.Count - 1
                montoTemp = montoTemp + dgvTotal.Rows(j).Cells("Debe").Value
            Next
            txtMontoPedido.Text = montoTemp

            ' Printer names from ctlImpresoras decide whether the invoice and account-print
            ' buttons appear: an empty name hides the matching button.
            Dim imprFisico As New ctlImpresoras()
            If imprFisico.DevolverImprimirFacturaFisico = "" Then
                butFactura.Visible = False
            End If

            If imprFisico.devolverImpresoraCuentaFisico = "" Then
                butImprimirCuenta.Visible = False
            End If

            ' In fast-food mode, when this is not already a fast-food order, table, printing and
            ' payment controls are hidden and TabPage4 and TabPage2 are removed. A form opened
            ' from history first recalculates the order amount.
            If ConfigRennelor.configuration.gComidaRapida = True And _PedidoComidaRapida = False Then
                If _desdeHistorico = True Then
                    CalcularMontoPedido()
                End If
                butFactura.Visible = False
                butImprimirCuenta.Visible = False
                lblMesa.Visible = False
                txtMesa.Visible = False
                chbEnMesa.Visible = True
                butCuentas.Visible = True
                butPedidoLlevar.Visible = True
                dgvPedido.Columns("ObservacionesButton").Visible = True
                butEnviar.Visible = False
                butPagoTotal.Visible = False
                butPagoParcial.Visible = False
                TabControl1.TabPages.Remove(TabPage4)
                TabControl1.TabPages.Remove(TabPage2)
            Else

                butCuentas.Visible = True
                If _tipoUsuarioID = 3 Then
                    TabControl1.SelectedTab = TabPage2
                    TabPage2.Select()
                End If

                ' When ctlMes.GetID is 1 and the form was not opened from history, both tabs are
                ' removed as well. The same ID hides butEnviar after the Try block.
                If ctlMes.GetID = 1 And _desdeHistorico = False Then
                    TabControl1.TabPages.Remove(TabPage4)
                    TabControl1.TabPages.Remove(TabPage2)
                Else

                End If
            End If
            If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.BrabeRoSoloLab Then
                chbEnMesa.Visible = True
                chbRecoge.Visible = True

            End If

            If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Maxim Then
                dgvPedido.Columns("Precio").ReadOnly = True
                If _tipoUsuarioID = 3 Then
                    butPagoParcial.Visible = False
                End If
            End If

            ' The window opens maximized for the Lorvofen, BrabeRo, RenvaRa and ZentaTix styles.
            If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Lorvofen Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.BrabeRo Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.RenvaRa Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.ZentaTix Then
                Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        ' A customer-facing screen is set up only when more than one monitor is attached and the
        ' style is RenvaRa, PriveNo or BrabeRoSoloLab. This code is outside the Try, so an error
        ' here is not caught by the handler above.
        Dim screens() As Screen = Screen.AllScreens
        Dim numMonitors As Integer = screens.Length
        If numMonitors > 1 Then
            If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.RenvaRa Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.PriveNo Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.BrabeRoSoloLab Then
                InicializarPantallaCliente()
            End If
        End If

        ' After Load completes, flagLoading is True and cargando, cleared at the end, is False.
        flagLoading = True
        If ctlMes.GetID = 1 Then
            butEnviar.Visible = False
        End If


        ' The timer interval is 60000 ms, one minute. Changing Interval on a running timer
        ' restarts its count, so the first tick comes a minute after this line. semaforoRefresh is
        ' also called once now, so the indicator is current before the first tick.
        timSemaforoVentas.Start()
        timSemaforoVentas.Interval = 60000
        timSemaforoVentas.Enabled = True
        semaforoRefresh()
        ' With KeyPreview on, the form receives key events before the focused control does.
        Me.KeyPreview = True
        ' Under Maxim with a preset _CodigoMesa, the account is reset, the table code is placed,
        ' and the dgvMesas row whose Codigo matches becomes current. If no row matches, index
        ' stays 0 and the first row is selected. Focus then moves to txtProducto, ahead of txtMesa
        ' in tab order.
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Maxim Then
            If _CodigoMesa > 0 Then
                reiniciarCuenta()
                Dim index As Integer = 0
                Dim i As Integer

                For i = 0 To dgvMesas.RowCount - 1

                    If _CodigoMesa = dgvMesas.Rows(i).Cells("Codigo").Value Then
                        index = i
                        Exit For
                    End If
                Next
                PonerCodigoEnMesa(_CodigoMesa)
                ' This check guards the CurrentCell assignment when dgvMesas has no rows.
                If dgvMesas.Rows.Count > index Then
                    dgvMesas.CurrentCell = dgvMesas.Rows(index).Cells("Mesa")
                End If

                txtProducto.TabIndex = 1
                txtMesa.TabIndex = 3
                txtProducto.Focus()
            End If

        End If


        ' On a machine not set as a till, the payment, invoice and merge buttons are hidden.
        ' Because this runs last, it overrides every earlier visibility decision for those
        ' buttons.
        If Not My.Settings.SettingEsCaja Then
            butPagoTotal.Visible = False
            butAlCredito.Visible = False
            butPagoParcial.Visible = False
            butFactura.Visible = False
            butUnir.Visible = False
        End If


        cargando = False
        ' The splitter position is restored from the saved setting as the last step.
        SplitContainer1.SplitterDistance = My.Settings.SettingSplitterWidth
    End Sub

End Class
