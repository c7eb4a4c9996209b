' Lists the visits (accounts) whose dates fall in a shift window, and lets the user open, view,
' re-assign the payment of, tip, duplicate or un-pay the selected one. Load derives the date range
' from the shift-closing hour, fills the grid through loadGrid, then sets which buttons and menu
' items show from the user type and the configuration flags. Every row action reads the selected
' row's "ID" cell as the visit key, opens a dialog or writes to the database, and most then call
' loadGrid again. ini_ must run before the form loads, because the visibility rules read
' _TipoUsuarioID.
Imports ConfigRennelor

Public Class frmCuentasVisitas
    Inherits ControlConsumo.FrmAheredar2
    ''' <summary>
    ''' Query object reused by every loadGrid call to fetch the visit table for the chosen range.
    ''' </summary>
    Private ReadOnly ctlVis As New ControlConsumoLib.ctlVisitas
    ''' <summary>
    ''' Both IDs are set only by ini_; _MeseroID is passed on to every dialog and log entry as the
    ''' acting user.
    ''' </summary>
    Private _MeseroID As Integer
    Private _TipoUsuarioID As Integer

    Sub ini_(ByVal MeseroID As Integer, ByVal TipoUsuarioID As Integer)
        Me._MeseroID = MeseroID
        Me._TipoUsuarioID = TipoUsuarioID
    End Sub
    Private Sub frmCuentas_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = ControlConsumo.PropiedadesGenerales.ColorFondo

        ' Before the closing hour the previous shift is still open, so the range starts at
        ' yesterday's closing hour. With a closing hour of 6 at 03:00 on day D, the range is D-1
        ' 06:00 to D+1 06:00; at 10:00 on D it is D 06:00 to D+1 06:00.
        If Now.Hour < ControlConsumoLib.VariableGeneral._horaCierreTurno Then


            Me.dtpDesdeDate.Value = Now.Date.AddDays(-1).AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
            Me.dtpHastaDate.Value = Now.Date.AddDays(1).AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
        Else
            Me.dtpDesdeDate.Value = Now.Date.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
            Me.dtpHastaDate.Value = Now.Date.AddDays(1).AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
        End If

        ' The grid is loaded before the predefined layout is applied, so that layout works on the
        ' bound columns.
        loadGrid()

        cargarGrillaPredefinida(dgvGeneral, Me.dgvGrilla)

        butEliminar.Visible = False


        ' Cashiers in these two styles may neither modify nor view a visit; the next block repeats
        ' the check and also hides butModificar.
        If Me._TipoUsuarioID = TipoUsuario.Cajero And (configuration.gStyleBoliches1 = Boliches.JalneVoBasico Or configuration.gStyleBoliches1 = Boliches.JalneVoSalon) Then
            butVer.Visible = False
        Else
            butVer.Visible = True
        End If

        If Me._TipoUsuarioID = TipoUsuario.Cajero And (configuration.gStyleBoliches1 = Boliches.JalneVoBasico Or configuration.gStyleBoliches1 = Boliches.JalneVoSalon) Then
            butModificar.Visible = False
            butVer.Visible = False
        End If
        ' For administrators both butModificar and butVer are decided again here from the style
        ' alone, replacing whatever the cashier rules above set.
        If Me._TipoUsuarioID = TipoUsuario.Administrador Then
            If configuration.gStyleBoliches1 = Boliches.icho Or configuration.gStyleBoliches1 = Boliches.dalrovo Or configuration.gStyleBoliches1 = Boliches.Sellano Or configuration.gStyleBoliches1 = Boliches.Thor _
                Or configuration.gStyleBoliches1 = Boliches.HAZE Or configuration.gStyleBoliches1 = Boliches.ZalriVex Or configuration.gStyleBoliches1 = Boliches.Note Then
                Me.butModificar.Visible = True
            Else
                Me.butModificar.Visible = False
            End If

            If configuration.gStyleBoliches1 = Boliches.galtano Or configuration.gStyleBoliches1 = Boliches.galtanoSinMesas Or configuration.gStyleBoliches1 = Boliches.BRIROVIK Then
                Me.butVer.Visible = True
            Else
                Me.butVer.Visible = False
            End If

        End If


        butNuevo.Visible = False

        ' Undoing a payment follows the modify permission, so this must stay after every rule that
        ' sets butModificar.visible.
        If butModificar.Visible Then
            tsbDehacerPago.Visible = True
        Else
            tsbDehacerPago.Visible = False
        End If

        If configuration.gComidaRapida Then
            VerReporteXMesasToolStripMenuItem.Visible = False
        Else
            ' The empty Then branch leaves the report item as it is; it is hidden only when tips
            ' are not billed or in fast-food mode.
            If New ControlConsumoLib.ctlConfiguraciones().devolverFacturarPropina Then
            Else
                VerReporteXMesasToolStripMenuItem.Visible = False
            End If
        End If

        ' Duplicating a sale is offered only with the large invoice format or large-invoice-only
        ' billing.
        If configuration.gFormatoFacturaGrande Or configuration.gSoloFacturacionGrande Then

        Else
            tsmDuplicarVenta.Visible = False
        End If

        If configuration.gGimnasio Or configuration.gStyleBoliches1 = Boliches.IxriRel Then
            tsbRegistrarPropina.Visible = False
        End If
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvGrilla.KeyDown
        ' In these two styles Ctrl+C is marked handled, so the grid does not copy cell contents to
        ' the clipboard.
        If configuration.gStyleBoliches1 = Boliches.BRIROVIK Or configuration.gStyleBoliches1 = Boliches.aldavan Then
            If e.Control AndAlso e.KeyCode = System.Windows.Forms.Keys.C Then
                e.Handled = True
            End If
        End If
    End Sub

    Public Overrides Sub loadGrid()
        Try
            Dim dt As DataTable
            ' Two styles get the complete visit query; all others the basic one. Both take the
            ' range and whether to list orders.
            If configuration.gStyleBoliches1 = Boliches.Peldavik Or configuration.gStyleBoliches1 = Boliches.LorveVan Then
                dt = ctlVis.ToReturnVisitasCompletas(Me.dtpDesdeDate.Value, Me.dtpHastaDate.Value, Me.chbPedidos.Checked)
            Else
                dt = ctlVis.ToReturnVisitas(Me.dtpDesdeDate.Value, Me.dtpHastaDate.Value, Me.chbPedidos.Checked)
            End If
            dgvGrilla.DataSource = dt

            ' MesaID, ID and Debe are accessed without a Contains check, so the returned table
            ' must have them; if one is missing the outer Catch shows the error and the rest of
            ' the setup is skipped.
            dgvGrilla.Columns("MesaID").Visible = False
            If configuration.gComidaRapida Then
                If dgvGrilla.Columns.Contains("EnMesa") Then
                    dgvGrilla.Columns("EnMesa").Visible = False
                End If
            End If
            ' When listing orders outside fast-food mode, table-related columns are hidden, as
            ' they are for large-invoice-only billing below.
            If Me.chbPedidos.Checked And configuration.gComidaRapida = False Then
                If dgvGrilla.Columns.Contains("mesa") Then
                    dgvGrilla.Columns("mesa").Visible = False
                End If
                If dgvGrilla.Columns.Contains("EnMesa") Then
                    dgvGrilla.Columns("EnMesa").Visible = False
                End If
            End If
            If configuration.gSoloFacturacionGrande Then
                If dgvGrilla.Columns.Contains("mesa") Then
                    dgvGrilla.Columns("mesa").Visible = False
                End If

                If dgvGrilla.Columns.Contains("EnMesa") Then
                    dgvGrilla.Columns("EnMesa").Visible = False
                End If

            End If

            If configuration.gConPedidoParaLlevar = False Then
                If dgvGrilla.Columns.Contains("TipoEnvio") Then
                    dgvGrilla.Columns("TipoEnvio").Visible = False
                End If
            End If

            If configuration.gIdentificadorPersonaRecoge = False Then
                If dgvGrilla.Columns.Contains("Identificador") Then
                    dgvGrilla.Columns("Identificador").Visible = False
                End If
            End If

            dgvGrilla.Columns("ID").Visible = True
            dgvGrilla.Columns("ID").HeaderText = "CuentaID"

            If configuration.gStyleBoliches1 = Boliches.Viva Then
                dgvGrilla.Columns("Factura").Visible = False
                dgvGrilla.Columns("ImprimioCuenta").Visible = False
                dgvGrilla.Columns("Observacion").Visible = False
                dgvGrilla.Columns("Nombre").Visible = False
                dgvGrilla.Columns("Apellidos").Visible = False
                dgvGrilla.Columns("Mesa").Visible = False
            End If

            ' Only one amount column is formatted, Total if present, otherwise Pago. The pattern
            ' groups thousands and keeps up to two decimals, so 1234567.5 shows as 1,234,567.5 and
            ' 0 shows as 0 (separators follow the culture).
            If dgvGrilla.Columns.Contains("Total") Then
                dgvGrilla.Columns("Total").DefaultCellStyle.Format = "###,###,##0.##"
            Else
                If dgvGrilla.Columns.Contains("Pago") Then
                    dgvGrilla.Columns("Pago").DefaultCellStyle.Format = "###,###,##0.##"
                End If
            End If

            dgvGrilla.Columns("Debe").DefaultCellStyle.Format = "###,###,##0.##"

            ' A missing Factura column throws here; the empty Catch ignores that so the row count
            ' below is still set.
            Try
                If dgvGrilla.Columns("Factura").Visible Then dgvGrilla.Columns("Factura").Width = 300
            Catch ex As Exception

            End Try

            ' A Nothing table shows a count of zero instead of failing on Rows.
            If IsNothing(dt) Then
                BindingNavigatorCountItem.Text = " # 0"
            Else
                BindingNavigatorCountItem.Text = "# " & dt.Rows.Count
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        loadGrid()
    End Sub

    Private Sub dgvGrilla_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' Double-click opens the visit in edit mode if modify is allowed, otherwise in view mode,
        ' otherwise refuses.
        If Me.butModificar.Visible Then
            Modificar()
        Else
            If Me.butVer.Visible Then
                Ver()
            Else
                MsgBox("No tiene permisos para entrar aquí")
            End If
        End If
    End Sub
    Public Overrides Sub Modificar()
        ' An empty grid is rejected first because CurrentRow is read next.
        If dgvGrilla.Rows.Count = 0 Then
            MsgBox("No Existen datos registrados.. ")
            Return
        End If
        Dim row As Integer

        row = dgvGrilla.CurrentRow.Index
        If row >= 0 Then
            ' The order form used depends on whether billing is large-invoice-only; both get the
            ' row's ID as the visit to open.
            If configuration.gSoloFacturacionGrande Then
                Dim frm As New frmOrdenesPedidoIndependiente
                frm.ini_(True, dgvGrilla.Rows.Item(row).Cells("ID").Value, Me._MeseroID, Me._MeseroID, Me._TipoUsuarioID, False, False, False)
                ' ShowDialog blocks until the form closes, so the reload below shows any changes
                ' made in it.
                frm.ShowDialog()

            Else
                Dim frm As New frmOrdenesPedido
                frm.ini_(True, dgvGrilla.Rows.Item(row).Cells("ID").Value, Me._MeseroID, Me._MeseroID, Me._TipoUsuarioID, False, False, False)
                frm.ShowDialog()

            End If
            loadGrid()

        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Private Sub chbPedidos_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbPedidos.CheckedChanged
        loadGrid()
    End Sub

    Private Sub dgvGrilla_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvGrilla.MouseDown
        ' A right-click selects only the row under the pointer, so the menu handlers can take
        ' SelectedRows(0) as the clicked visit; clicks on headers or empty space (RowIndex -1)
        ' open no menu.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = dgvGrilla.HitTest(e.X, e.Y)
            If hti.RowIndex < 0 Then Return
            dgvGrilla.ClearSelection()
            dgvGrilla.Rows(hti.RowIndex).Selected = True
            ContextMenuStrip1.Show(sender, e.X, e.Y)
        End If
    End Sub

    Private Sub CambiarCajaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CambiarCajaToolStripMenuItem.Click
        Dim row As Integer
        row = dgvGrilla.SelectedRows(0).Index
        Dim frm As New FrmCambiarCuentaPago

        ' A null Mesa cell is passed as an empty string; Fecha and Pago are passed as read from
        ' the row.
        frm.ini_(dgvGrilla.Rows.Item(row).Cells("ID").Value, ControlConsumoLib.VariableGeneral.NZ(dgvGrilla.Rows.Item(row).Cells("Mesa").Value, ""), dgvGrilla.Rows.Item(row).Cells("Fecha").Value, dgvGrilla.Rows.Item(row).Cells("Pago").Value, Me._MeseroID)
        frm.ShowDialog()
        loadGrid()
    End Sub

    Private Sub DuplicarVentaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmDuplicarVenta.Click

        ' Anything but Yes leaves without changes.
        Dim msgresult = MsgBox("Desea crear una nueva venta con los items de esta otra?", vbYesNo, " Venta ")
        If msgresult = vbYes Then

        Else
            Exit Sub
        End If

        Dim row As Integer
        Dim Dtdetalle As DataTable
        row = dgvGrilla.SelectedRows(0).Index

        ' In large-invoice-only mode a blank independent order form opens modally and no items are
        ' copied.
        If configuration.gSoloFacturacionGrande Then
            Dim frmVenta As New frmOrdenesPedidoIndependiente
            frmVenta.ini_(False, Nothing, Me._MeseroID, Me._MeseroID, Me._TipoUsuarioID, False, False, False)
            frmVenta.ShowDialog()
        Else
            Dim frmVenta As New frmOrdenesPedido
            frmVenta.ini_(False, Nothing, Me._MeseroID, Me._MeseroID, Me._TipoUsuarioID, False, False, False)
            ' Show is non-modal so the new order form stays open while the loop below adds the
            ' source visit's items to it.
            frmVenta.Show()

            Dim ctlDetCuenta As New ControlConsumoLib.ctlDetalleCuenta
            ' Each detail row supplies product, quantity and price to the new sale.
            Dtdetalle = ctlDetCuenta.ToReturnCuentaTotalFromVisitaFacturacion(dgvGrilla.Rows.Item(row).Cells("ID").Value, 0)

            For i = 0 To Dtdetalle.Rows.Count - 1
                frmVenta.DuplicarCuentaAddItem(Dtdetalle.Rows(i).Item("Producto"), Dtdetalle.Rows(i).Item("cantidad"), Dtdetalle.Rows(i).Item("precio"))
            Next

        End If

        ' The grid is reloaded right after the form opens, not when it closes.
        loadGrid()
    End Sub

    Private Sub dgvGrilla_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvGrilla.CellFormatting
        ' Header cells have RowIndex -1 and are skipped.
        If e.RowIndex = -1 Then Return
        Try
            If dgvGrilla.Columns.Contains("EnMesa") Then
                With dgvGrilla
                    If Not .Rows(e.RowIndex).Cells("EnMesa").Value Is Nothing AndAlso Not String.IsNullOrWhiteSpace(.Rows(e.RowIndex).Cells("EnMesa").Value.ToString()) Then
                        ' A visit still at a real table is painted solid red (text and background
                        ' alike). A null mesaID counts as 1 and a null EnMesa as False.
                        If ControlConsumoLib.VariableGeneral.NZ(.Rows(e.RowIndex).Cells("EnMesa").Value, False) And ControlConsumoLib.VariableGeneral.NZ(.Rows(e.RowIndex).Cells("mesaID").Value, 1) <> ControlConsumoLib.ctlMesas.Mesas.SinMesas Then
                            .Rows(e.RowIndex).Cells("EnMesa").Style.ForeColor = Color.Red
                            .Rows(e.RowIndex).Cells("EnMesa").Style.SelectionForeColor = Color.Red
                            .Rows(e.RowIndex).Cells("EnMesa").Style.BackColor = Color.Red
                            .Rows(e.RowIndex).Cells("EnMesa").Style.SelectionBackColor = Color.Red
                        Else
                            ' Otherwise the text takes the background colour, hiding the raw value
                            ' so only the red cells stand out.
                            .Rows(e.RowIndex).Cells("EnMesa").Style.ForeColor = .DefaultCellStyle.BackColor
                            .Rows(e.RowIndex).Cells("EnMesa").Style.SelectionForeColor = .Rows(e.RowIndex).Cells("EnMesa").Style.SelectionBackColor
                        End If
                    Else
                        ' An empty or null EnMesa value gets the grid's default style, with the
                        ' text also hidden.
                        .Rows(e.RowIndex).Cells("EnMesa").Style = .DefaultCellStyle
                        .Rows(e.RowIndex).Cells("EnMesa").Style.ForeColor = .DefaultCellStyle.BackColor
                        .Rows(e.RowIndex).Cells("EnMesa").Style.SelectionForeColor = .DefaultCellStyle.SelectionBackColor
                    End If
                End With
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbRegistrarPropina_Click(sender As Object, e As EventArgs) Handles tsbRegistrarPropina.Click
        Dim row As Integer
        ' Uses the row selected by the right-click; the tip dialog gets the same arguments as the
        ' payment-change dialog and the grid is not reloaded.
        row = dgvGrilla.SelectedRows(0).Index

        Dim frm As New FrmPropinas
        frm.ini_(dgvGrilla.Rows.Item(row).Cells("ID").Value, ControlConsumoLib.VariableGeneral.NZ(dgvGrilla.Rows.Item(row).Cells("Mesa").Value, ""), dgvGrilla.Rows.Item(row).Cells("Fecha").Value, dgvGrilla.Rows.Item(row).Cells("Pago").Value, Me._MeseroID)
        frm.ShowDialog()
    End Sub

    Private Sub tsbDehacerPago_Click(sender As Object, e As EventArgs) Handles tsbDehacerPago.Click

        Dim row As Integer
        row = dgvGrilla.SelectedRows(0).Index


        Dim msgreult = MsgBox("Seguro que desea deshacer el pago?", vbYesNo, " DESHACER ")

        ' The undo is logged first, then every payment of the visit's detail rows is deleted one
        ' detail row at a time.
        If msgreult = vbYes Then
            Dim ctldetCuenta As New ControlConsumoLib.ctlDetalleCuenta
            Dim VisitaID As Integer = dgvGrilla.Rows.Item(row).Cells("ID").Value

            Dim logg As New ControlConsumoLib.clsLogg
            logg.Insertar("Cuentas Visitas", "Se deshizo el pago de la visita Id " & VisitaID, Me._MeseroID)

            ' The detail rows are fetched together with this computer's name.
            Dim dtdetcuenta = ctldetCuenta.ToReturnDetalleCuentaFromVisitaIDparaBorrar1(VisitaID, My.Computer.Name)

            For i = 0 To dtdetcuenta.Rows.Count - 1
                Dim ctlpagos As New ControlConsumoLib.clsPagos
                ctlpagos._DetalleCuentaID = dtdetcuenta.Rows(i).Item("ID")
                ctlpagos.EliminarXDetalleCuentaID1("anular fact 4", Me._MeseroID)
            Next

            ' Debe must absorb Pago before Pago is zeroed; swapping these two updates would lose
            ' the amount. Example: Debe 0 and Pago 150 becomes Debe 150, Pago 0, with the row
            ' reopened (Cerrada false).
            ControlConsumoLib.BD.ConsultaModificar("DetalleCuenta", "debe=debe+Pago", "VisitaID=" & VisitaID)

            ControlConsumoLib.BD.ConsultaModificar("DetalleCuenta", "Pago=0,Cerrada=" & ControlConsumoLib.VariableGeneral.armarBolean(0), "VisitaID=" & VisitaID)

            ' Only visits with ParaLlevarID above 1 are put back on the table automatically; the
            ' discount is cleared for any visit.
            ControlConsumoLib.BD.ConsultaModificar("visitas", "EnMesa =" & ControlConsumoLib.VariableGeneral.armarBolean(1), "id=" & VisitaID & " and ParaLlevarID > 1")
            ControlConsumoLib.BD.ConsultaModificar("visitas", "Descuento=0", "id=" & VisitaID)

            ' The visit is read again to see whether it ended up on a table.
            Dim dt = ControlConsumoLib.BD.ConsultaVer("mesaID, enMesa", "Visitas", "id=" & VisitaID)
            Dim dMesaID As Integer = ControlConsumoLib.VariableGeneral.NZ(dt.Rows(0)(0), 0), dEnmesa As Boolean = ControlConsumoLib.VariableGeneral.NZ(dt.Rows(0)(1), False)
            ' For a real table (ID above 1) the visit is not on, the table is reopened only if no
            ' other visit is active on it and the user agrees.
            If dMesaID > 1 And dEnmesa = False Then
                Dim ctlVisMesa As New ControlConsumoLib.ctlVisitas
                If ctlVisMesa.ToLoadLastVisitaActivaByMesaID(dMesaID) = True Then

                Else
                    Dim msgresult1 = MsgBox("Desea reabrir la mesa?", vbYesNo, " Reabrir ")
                    If msgresult1 = vbYes Then
                        ControlConsumoLib.BD.ConsultaModificar("visitas", "enMesa=" & ControlConsumoLib.VariableGeneral.armarBolean(1), "id=" & VisitaID)
                    End If
                End If

            End If
            MsgBox("Listo!")

            loadGrid()
        End If

    End Sub

    Private Sub VerReporteXMesasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerReporteXMesasToolStripMenuItem.Click
        Dim frm As New frmReportePorVentasMesas
        frm.Show()
    End Sub

    ''' <summary>
    ''' Opens the current row's visit the same way Modificar does and, like it, rejects an empty
    ''' grid, but does not reload the grid afterwards.
    ''' </summary>
    Public Overrides Sub Ver()
        If dgvGrilla.Rows.Count = 0 Then
            MsgBox("No Existen datos registrados.. ")
            Return
        End If
        Dim row As Integer
        Dim col As Integer
        row = dgvGrilla.CurrentRow.Index
        col = dgvGrilla.CurrentCell.ColumnIndex
        If row >= 0 Then
            If configuration.gSoloFacturacionGrande Then
                Dim frm As New frmOrdenesPedidoIndependiente
                frm.ini_(True, dgvGrilla.Rows.Item(row).Cells("ID").Value, Me._MeseroID, Me._MeseroID, Me._TipoUsuarioID, False, False, False)
                frm.ShowDialog()
            Else

                Dim frm As New frmOrdenesPedido
                frm.ini_(True, dgvGrilla.Rows.Item(row).Cells("ID").Value, Me._MeseroID, Me._MeseroID, Me._TipoUsuarioID, False, False, False)
                frm.ShowDialog()
            End If

        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

End Class
