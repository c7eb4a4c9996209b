' Prepares the independent-order form when it loads and keeps its invoicing combos in sync
' afterwards. Load first fixes the thread culture and checks for a waiter. It may make the user
' open a shift, then binds the visit's total and detail grids. Next it builds the in-memory
' tbPedido table behind dgvPedido, optionally seeds it from the detail rows, and formats the three
' grids. Last it sums the debt, picks tabs and buttons by configuration and user type, and fills
' the electronic-invoicing and account combos. Choosing an activity in cboActividad reloads
' CboCodigoSIN through the second handler.
Imports ControlConsumoLib

Partial Public Class frmOrdenesPedidoIndependiente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs all of the form's setup in one pass. Everything up to the Catch shares one Try, so the
    ''' first failure shows its message and skips the rest of that block. The electronic-invoicing
    ''' and account setup after End Try still runs.
    ''' </summary>
    Private Sub frmBarra_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' This line is outside the Try. If the image file is missing, FromFile throws and Load
        ' stops before any other setup.
        pbMain.BackgroundImage = Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "obj1"))

        ' With KeyPreview on, the form receives key events before the focused control does.
        Me.KeyPreview = True

        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvTotal.BackgroundColor = PropiedadesGenerales.ColorFondo
        dgvPedido.BackgroundColor = PropiedadesGenerales.ColorFondo
        dgvDetalle.BackgroundColor = PropiedadesGenerales.ColorFondo
        ' Once the thread culture is es-BO, every implicit number and date conversion below
        ' follows it. That includes CDbl on the shift dialog's text boxes, the grid formats and
        ' the assignment to txtTotal.Text.
        My.Application.ChangeCulture("es-BO")
        My.Application.ChangeUICulture("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")

        ' A new CultureInfo is writable, so these overrides apply to the instance just assigned to
        ' the thread.
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"


        ' With "," as decimal separator and "." as group separator, 1234.5 is shown as "1.234,5",
        ' and CDbl("100,50") parses as 100.5.
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
        Try

            ' A waiter ID of 0 closes the form at once, and Exit Sub stops any further setup on
            ' the closing form.
            If ctlMesero1.GetMeseroID() = 0 Then
                Close()
                Exit Sub
            End If
            Dim JornadaID As String = ""
            If ConfigRennelor.configuration.gManejaTurnos Then
                ' VB's And does not short-circuit, so getInfoTurnoActual is called whenever shifts
                ' are managed, even on a station whose SettingEsCaja is False. The prompt appears
                ' only when both conditions hold.
                If clsTur.getInfoTurnoActual(JornadaID) = False And My.Settings.SettingEsCaja = True Then
                    Dim result As MsgBoxResult = MsgBox("Necesita abrir el turno", MsgBoxStyle.YesNo, " Turno ")
                    If result = MsgBoxResult.Yes Then
                        Dim frmCajaTurno As New frmControlCajaTurno()
                        ' The dialog gets the waiter, two flags and the user type. Its text boxes
                        ' are read only after ShowDialog returns.
                        frmCajaTurno.ini_(ctlMesero1.GetMeseroID, False, True, _tipoUsuarioID)
                        frmCajaTurno.ShowDialog()
                        Dim TurnosAnticiposEmitidos As Boolean = False
                        ' The cash amounts come from the dialog's text boxes through CDbl with the
                        ' culture set above. Text that does not parse throws, and the outer Catch
                        ' reports it.
                        clsTur.Iniciar(ctlMesero1.GetMeseroID, Now, CDbl(frmCajaTurno.txtTotalBs.Text), CDbl(frmCajaTurno.txtTotalDolares.Text), frmCajaTurno.rbAM.Checked, TurnosAnticiposEmitidos)
                        ' TurnosAnticiposEmitidos starts False and is checked after Iniciar, so
                        ' only Iniciar can turn on the question about scheduled orders.
                        If TurnosAnticiposEmitidos Then
                            Dim resAnticipos As MsgBoxResult = MsgBox("Desea ver el detalle de los pedidos programados?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, " Anticipos ")
                            If resAnticipos = MsgBoxResult.Yes Then
                                Dim pedLlevar As New frmReportePedidosParaLlevar
                                pedLlevar.rbRecoger.Checked = True
                                ' The report opens with Show, not ShowDialog, so it stays open
                                ' next to this form.
                                pedLlevar.Show()
                            End If
                        End If
                        ' The Boolean result is ignored. JornadaID is passed again so the title
                        ' below gets whatever value this call leaves in it.
                        If clsTur.getInfoTurnoActual(JornadaID) Then
                        End If
                    Else
                        ' Declining to open the shift closes the form, and Exit Sub skips all
                        ' remaining setup.
                        Me.Close()
                        Exit Sub
                    End If

                Else

                End If

            End If
            ' Now.ToString("D") gives the long date in the es-BO culture. JornadaID stays empty
            ' when shifts are not managed.
            Me.Text = Me.Text + "  -  " & Now.ToString("D") & " - " & JornadaID

            Dim ctlConfig As New ControlConsumoLib.ctlConfiguraciones
            ' The economic activity is added to the title only when more than one configuration
            ' exists.
            If ctlConfig.devolverCantConfiguraciones > 1 Then
                Me.Text += " - Actividad: " & ctlConfig.devolverActividadEconomica
            End If
            ' When the service option is off, the checkbox is also unchecked, so a hidden box can
            ' never stay checked.
            If ConfigRennelor.configuration.gManejaElServicio Then
                chb10Porcent.Visible = True
            Else
                chb10Porcent.Visible = False
                chb10Porcent.Checked = False
            End If
            ' User types 2 and 4 lose both payment buttons. Type 4 also loses the percentage
            ' checkbox and the client button.
            If _tipoUsuarioID = 2 Or _tipoUsuarioID = 4 Then
                butPagoTotal.Visible = False
                butPagoalcontado.Visible = False
            End If
            If _tipoUsuarioID = 4 Then
                chb10Porcent.Visible = False
                butCliente.Visible = False
            End If
            ' A visit with a ParaLlevarID above zero always starts with the percentage checkbox
            ' cleared, whatever the configuration set above.
            If ctlVis.GetParaLlevarID() > 0 Then
                chb10Porcent.Checked = False
            End If


            ' The total grid shows the visit's outstanding debt. Its Debe column is summed further
            ' down.
            Me.dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)

            With dgvTotal
                .Columns.Item("ProductoID").Visible = False
            End With

            ' tbDetalle is kept in a local so the pending-order loop below can copy its rows.
            Dim tbDetalle As DataTable = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)
            dgvDetalle.DataSource = tbDetalle


            With dgvDetalle
                .Columns.Item("ID").Visible = False
                .Columns.Item("Cerrada").Visible = False
                .Columns.Item("Comentarios").Visible = False
                .Columns.Item("ProductoID").Visible = False
                .Columns.Item("Mesero").Visible = False
                ' The Borrar button column is added only for user types other than 2 and 4. Both
                ' comparisons are evaluated because And does not short-circuit.
                If _tipoUsuarioID <> 4 And _tipoUsuarioID <> 2 Then
                    Dim btn As New DataGridViewButtonColumn
                    btn.Name = "Borrar"
                    .Columns.Add(btn)
                    .Columns.Item("Borrar").Width = 60
                End If

            End With
            ' tbPedido receives its sixteen typed columns here. DataColumnCollection.Add throws on
            ' a repeated name, so the table must arrive without them.
            Dim myDataColumn As DataColumn
            myDataColumn = New DataColumn
            myDataColumn.DataType = Type.GetType("System.Int32")
            myDataColumn.ColumnName = "ID"
            tbPedido.Columns.Add(myDataColumn)
            myDataColumn = Nothing

            myDataColumn = New DataColumn
            myDataColumn.DataType = Type.GetType("System.Int32")
            myDataColumn.ColumnName = "ProductoID"
            tbPedido.Columns.Add(myDataColumn)
            myDataColumn = Nothing

            myDataColumn = New DataColumn
            myDataColumn.DataType = Type.GetType("System.Double")
            myDataColumn.ColumnName = "Precio"
            tbPedido.Columns.Add(myDataColumn)
            myDataColumn = Nothing

            myDataColumn = New DataColumn
            myDataColumn.DataType = Type.GetType("System.Double")
            myDataColumn.ColumnName = "Cantidad"
            tbPedido.Columns.Add(myDataColumn)
            myDataColumn = Nothing

            myDataColumn = New DataColumn
            myDataColumn.DataType = Type.GetType("System.String")
            myDataColumn.ColumnName = "Producto"
            tbPedido.Columns.Add(myDataColumn)
            myDataColumn = Nothing

            myDataColumn = New DataColumn
            myDataColumn.DataType = Type.GetType("System.String")
            myDataColumn.ColumnName = "Impresora"
            tbPedido.Columns.Add(myDataColumn)
            myDataColumn = Nothing

            myDataColumn = New DataColumn
            myDataColumn.DataType = Type.GetType("System.Int32")
            myDataColumn.ColumnName = "ManejarStock"
            tbPedido.Columns.Add(myDataColumn)
            myDataColumn = Nothing

            myDataColumn = New DataColumn
            myDataColumn.DataType = Type.GetType("System.Double")
            myDataColumn.ColumnName = "Total"
            tbPedido.Columns.Add(myDataColumn)
            myDataColumn = Nothing

            myDataColumn = New DataColumn
            myDataColumn.DataType = Type.GetType("System.String")
            myDataColumn.ColumnName = "Observaciones"
            tbPedido.Columns.Add(myDataColumn)
            myDataColumn = Nothing

            myDataColumn = New DataColumn
            myDataColumn.DataType = Type.GetType("System.Boolean")
            myDataColumn.ColumnName = "ConRecipienteLlevar"
            tbPedido.Columns.Add(myDataColumn)
            myDataColumn = Nothing


            myDataColumn = New DataColumn
            myDataColumn.DataType = Type.GetType("System.Boolean")
            myDataColumn.ColumnName = "porKilo"
            tbPedido.Columns.Add(myDataColumn)
            myDataColumn = Nothing


            myDataColumn = New DataColumn
            myDataColumn.DataType = Type.GetType("System.String")
            myDataColumn.ColumnName = "ProductosCombo"
            tbPedido.Columns.Add(myDataColumn)
            myDataColumn = Nothing

            myDataColumn = New DataColumn
            myDataColumn.DataType = Type.GetType("System.Int32")
            myDataColumn.ColumnName = "MeseroID"
            tbPedido.Columns.Add(myDataColumn)
            myDataColumn = Nothing

            myDataColumn = New DataColumn
            myDataColumn.DataType = Type.GetType("System.Int32")
            myDataColumn.ColumnName = "AlmacenID"
            tbPedido.Columns.Add(myDataColumn)
            myDataColumn = Nothing

            myDataColumn = New DataColumn
            myDataColumn.DataType = Type.GetType("System.Int32")
            myDataColumn.ColumnName = "UnidadSIN"
            tbPedido.Columns.Add(myDataColumn)
            myDataColumn = Nothing
            ' This constructor overload sets the name and type in one step; the result matches the
            ' longer pattern above.
            myDataColumn = New DataColumn("Sector", Type.GetType("System.Int32"))
            tbPedido.Columns.Add(myDataColumn)
            myDataColumn = Nothing

            ' The combo column stores the Codigo of the chosen unit in tbPedido.UnidadSIN and
            ' displays its Descripcion.
            Dim cbxColumnUnidad As New DataGridViewComboBoxColumn

            With cbxColumnUnidad
                .HeaderText = "Unidad"
                .Name = "UnidadSINColumn"
                .DataPropertyName = "UnidadSIN"
                Dim ctlCalseUnidades As New ctlFactElectUnidadesMedidas
                .DataSource = ctlCalseUnidades.Devolver()
                .ValueMember = "Codigo"
                .DisplayMember = "Descripcion"
            End With
            dgvPedido.Columns.Add(cbxColumnUnidad)

            ' The combo column is added before DataSource is set. The columns generated from
            ' tbPedido are then hidden and arranged by name.
            dgvPedido.DataSource = tbPedido
            With dgvPedido
                .Columns("ProductoID").Visible = False
                .Columns("Sector").Visible = False
                .Columns("AlmacenID").Visible = False
                .Columns("Precio").Visible = True
                .Columns("Impresora").Visible = False
                .Columns("ManejarStock").Visible = False
                .Columns("Observaciones").Visible = True
                .Columns("ConRecipienteLlevar").Visible = False
                .Columns("ProductosCombo").Visible = False
                .Columns("porKilo").Visible = False
                .Columns("MeseroID").Visible = False
                .Columns("ID").Visible = False
                .Columns("Observaciones").HeaderText = "Unidad"
                .Columns("Producto").DisplayIndex = 1
                .Columns("Observaciones").DisplayIndex = 2
                .Columns("Observaciones").Visible = False
                .Columns("Producto").DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .Columns("Producto").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With


            ' For a pending order, each visit detail row is copied into tbPedido so it can be
            ' edited as a new order line.
            If _pedidoEspera Then

                For i = 0 To tbDetalle.Rows.Count - 1
                    Dim dw As DataRow = tbPedido.NewRow
                    dw.Item("ID") = tbDetalle.Rows(i).Item("ID")
                    dw.Item("Producto") = tbDetalle.Rows(i).Item("Producto")
                    ' Defaults are placed in the row first, because the lookup below takes its
                    ' arguments from these cells.
                    dw.Item("Impresora") = ""
                    dw.Item("ManejarStock") = 0
                    dw.Item("ConRecipienteLlevar") = False
                    Dim ver As Boolean = False
                    Dim fo As Boolean = False
                    dw.Item("Precio") = 0
                    Dim servicio10 As Boolean = False
                    dw.Item("AlmacenID") = 0
                    dw.Item("Sector") = 0
                    ' The product is looked up by name together with the table's ID. The porKilo
                    ' and Sector results and the product ID are read only after this call.
                    Dim strRes As String = ctlPro.ToReturnProductosPriceImpresoraByName1(ctlMesa1.GetID, dw.Item("Producto").ToString, CDbl(dw.Item("Precio")), dw.Item("Impresora").ToString, CInt(dw.Item("ManejarStock")), CBool(dw.Item("ConRecipienteLlevar")), ver, fo, servicio10, CInt(dw.Item("AlmacenID")), dw.Item("Sector"), 0)
                    Dim res As String = strRes
                    ' unidadUni is the second argument to toDecimalSIN. It is 2 normally and 5 for
                    ' the hydrocarbons sector.
                    Dim unidadUni As Integer = 2
                    If dw.Item("Sector") = clsFactElecConfig.FactSectores.Hidrocarburos Then
                        unidadUni = 5
                    End If
                    dw.Item("porKilo") = fo
                    ' The name check is case-insensitive through ToUpper, so "Sopa" also gets
                    ' ManejarStock set to 0.
                    If dw.Item("Producto").ToString.ToUpper = "SOPA" Then
                        dw.Item("ManejarStock") = 0
                    End If
                    dw.Item("MeseroID") = tbDetalle.Rows(i).Item("MeseroID")
                    dw.Item("ProductoID") = ctlPro.GetProductoID
                    ' The quantity is converted from the detail row before it is multiplied for
                    ' Total.
                    dw.Item("Cantidad") = VariableGeneral.toDecimalSIN(tbDetalle.Rows(i).Item("Cantidad"), unidadUni)

                    ' Mode 1 rounds to the nearest half unit. For example, 3 × 2.3 = 6.9, doubled
                    ' to 13.8, rounds to 14, then halved to 7. Math.Round sends ties to even, so
                    ' 6.25 becomes 12.5, then 12, then 6. FormatNumber gives the result one
                    ' decimal.
                    If VariableGeneral.gRedonderCentavosGlocal = 1 Then
                        dw.Item("Total") = FormatNumber((Math.Round((dw.Item("Cantidad") * dw.Item("Precio")) * 2) / 2), 1)
                    ElseIf VariableGeneral.gRedonderCentavosGlocal = 2 Then
                        ' Mode 2 passes 0 as toDecimalSIN's second argument. Any other mode uses
                        ' the same unidadUni as the quantity.
                        dw.Item("Total") = VariableGeneral.toDecimalSIN(dw.Item("Cantidad") * dw.Item("Precio"), 0)
                    Else
                        dw.Item("Total") = VariableGeneral.toDecimalSIN(dw.Item("Cantidad") * dw.Item("Precio"), unidadUni)
                    End If

                    tbPedido.Rows.Add(dw)
                Next

            End If

            ' The detail grid is read-only in shape: no new-row line, no row headers, and columns
            ' filled to the width.
            With dgvDetalle
                .AutoSize = True
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
                .ColumnHeadersHeight = 40
                .AllowUserToAddRows = False
                .RowHeadersVisible = False
                For i As Integer = 0 To .ColumnCount - 1
                    If .Columns(i).ValueType IsNot Nothing Then

                        ' Integer columns use group separators; 1234567 shows as "1.234.567".
                        ' Double and Decimal columns show up to five decimals, so 1234.5 shows as
                        ' "1.234,5". Columns without a value type are left unformatted.
                        If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                            .Columns(i).DefaultCellStyle.Format = "###,###,##0"
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Or .Columns(i).ValueType.Name = "Double" Then
                            .Columns(i).DefaultCellStyle.Format = "###,###,##0.#####"
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        End If
                    End If

                Next
                dgvDetalle.Columns("MeseroID").Visible = False
            End With

            ' The order grid uses fixed widths instead of autosizing, so the arithmetic below
            ' decides its layout.
            With dgvPedido
                .AutoSize = False
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                dgvPedido.Columns("Cantidad").DisplayIndex = 0
                .Columns("Cantidad").HeaderText = "Cant."
                .Columns("Cantidad").Width = 100
                .Columns("Total").Width = 100
                .Columns("Precio").Width = 100
                .Columns("Observaciones").Width = 180
                ' The product column gets what is left after the fixed columns. For example, a
                ' grid 900 pixels wide leaves 900 − 480 = 420.
                .Columns("Producto").Width = .Width - 100 - 100 - 100 - 150 - 30
                .Columns("UnidadSINColumn").Width = 150
                ' Moving the unit combo to the last display index puts it after every generated
                ' column.
                .Columns("UnidadSINColumn").DisplayIndex = dgvPedido.Columns.Count - 1
                .Columns("Total").ReadOnly = True
                .Columns("Producto").ReadOnly = False

                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
                .ColumnHeadersHeight = 40
                .AllowUserToDeleteRows = True
                .AllowUserToResizeRows = True
                .AllowUserToAddRows = True
                .SelectionMode = DataGridViewSelectionMode.CellSelect
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2


                ' Sorting is disabled on every column, so rows stay in the order they were
                ' entered. Decimals here show up to three places.
                For i As Integer = 0 To .ColumnCount - 1
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                    If .Columns(i).ValueType IsNot Nothing Then

                        If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                            .Columns(i).DefaultCellStyle.Format = "###,###,##0"
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Or .Columns(i).ValueType.Name = "Double" Then
                            .Columns(i).DefaultCellStyle.Format = "###,###,##0.###"
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        End If

                    End If
                Next

            End With


            ' The total grid is formatted like the detail grid. Its Double and Decimal test lists
            ' each type once.
            With dgvTotal
                .AutoSize = True
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
                .ColumnHeadersHeight = 40
                .AllowUserToAddRows = False
                .RowHeadersVisible = False
                For i As Integer = 0 To .ColumnCount - 1
                    If .Columns(i).ValueType IsNot Nothing Then

                        If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                            .Columns(i).DefaultCellStyle.Format = "###,###,##0"
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Then
                            .Columns(i).DefaultCellStyle.Format = "###,###,##0.#####"
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        End If

                    End If
                Next
            End With

            ' Debe is summed through late binding. For example, rows of 10 and 5.5 give 15.5,
            ' which the es-BO culture writes into txtTotal as "15,5".
            Dim total As Double = 0
            For i As Integer = 0 To Me.dgvTotal.Rows.Count - 1
                total += dgvTotal.Rows(i).Cells("Debe").Value
            Next

            Me.txtTotal.Text = total

            ' In fast-food mode, an order that is not itself a fast-food order hides the table
            ' fields and shows the accounts button. TabPage3 is kept only when the form was opened
            ' from history, which also recalculates the order amount first.
            If ConfigRennelor.configuration.gComidaRapida And _PedidoComidaRapida = False Then
                If _desdeHistorico Then
                    CalcularMontoPedido()
                End If
                lblMesa.Visible = False
                txtMesa.Visible = False
                butCuentas.Visible = True
                butPagoTotal.Visible = False
                TabControl1.TabPages.Remove(TabPage4)
                TabControl1.TabPages.Remove(TabPage2)
                If _desdeHistorico = False Then
                    TabControl1.TabPages.Remove(TabPage3)
                End If
            Else
                ' Table ID 1, when not opened from history, removes all three extra tabs.
                If ctlMesa1.GetID = 1 And _desdeHistorico = False Then
                    TabControl1.TabPages.Remove(TabPage4)
                    TabControl1.TabPages.Remove(TabPage3)
                    TabControl1.TabPages.Remove(TabPage2)
                Else
                    ' Otherwise, a takeaway visit hides cash payment, and any other visit lets the
                    ' order grid fill its container.
                    If ctlVis.GetParaLlevarID() > 0 Then 'COMENTAR PARA PAGO DIRECTO CON ARTICULOS
                        butPagoalcontado.Visible = False
                    Else
                        dgvPedido.Dock = DockStyle.Fill
                    End If
                End If
            End If
            ' Configuration style 124 hides quantity and total and relabels Precio as SubTotal.
            If ConfigRennelor.configuration.gStyleBoliches1 = 124 Then
                dgvPedido.Columns("Cantidad").Visible = False
                dgvPedido.Columns("Total").Visible = False
                dgvPedido.Columns("Precio").HeaderText = "SubTotal"
            End If
        Catch ex As Exception
            ' The error message is shown and Load continues with the invoicing and account setup
            ' below.
            MsgBox(ex.Message)
        End Try

        ' When gTipoFacturacion is 2, the electronic-invoicing group is shown and its three combos
        ' are preset from the saved settings.
        If ConfigRennelor.configuration.gTipoFacturacion = 2 Then
            gbFacturacionElectronica.Visible = True
            Dim ctlCalseUnidades As New ctlFactElectUnidadesMedidas
            Dim ctlClassActividades As New ctlFactElectSyncActividades

            PropiedadesGenerales.RellenarComboBox(cboActividad, ctlClassActividades.Devolver, False, "")

            ' Setting the activity can raise SelectedValueChanged, which refills CboCodigoSIN.
            ' That is why the product code is selected only after this line.
            cboActividad.SelectedValue = My.Settings.SettingSINActividad

            PropiedadesGenerales.RellenarComboBox(cboUnidadSIN, ctlCalseUnidades.Devolver(), False, "")
            cboUnidadSIN.SelectedValue = My.Settings.SettingSINUnidad

            CboCodigoSIN.SelectedValue = My.Settings.SettingSINCodigo
        Else
            gbFacturacionElectronica.Visible = False
        End If

        Dim ctlCuentas As New ctlCuentas
        ' Only active accounts without dollars are listed.
        PropiedadesGenerales.RellenarComboBox(cboCuentas, ctlCuentas.DevolverActivaSinDolares, False, "")
        ' SelectedIndex 0 requires at least one account. On an empty list it throws, and this line
        ' is outside the Try.
        Me.cboCuentas.SelectedIndex = 0
        ' Style −18 sets Text to "Por Cobrar", which selects the account with that name if the
        ' list holds one.
        If ConfigRennelor.configuration.gStyleBoliches1 = -18 Then
            cboCuentas.Text = "Por Cobrar"
        End If
    End Sub

    ''' <summary>
    ''' Keeps the product-service code list limited to the activity currently chosen in
    ''' cboActividad.
    ''' </summary>
    Private Sub cboActividad_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboActividad.SelectedValueChanged
        Try
            Dim ctlProductos As New ctlFactElectProductosServicios
            ' Any exception is swallowed, so CboCodigoSIN keeps its previous items when the reload
            ' fails.
            PropiedadesGenerales.RellenarComboBox(CboCodigoSIN, ctlProductos.DevolverXActividad(cboActividad.SelectedValue), False, "")
        Catch ex As Exception

        End Try

    End Sub

End Class
