' Edits one product type. CargarDatos fills the lookup combos and copies into the controls the
' record that ctlPro loads for the given ID. GuardarBoton checks the required combos and passes
' every field back to ctlPro.GuardarTipoProducto. The form's mode comes from the first word of its
' caption (Insertar, Modificar or Ver), and the load handler, the save routine, the toolbar logic
' and the grid double-click each test it with Substring. A grid lists the preparations tied to the
' product type ID held by ctlPro; insert, modify, view and delete open frmEntPreparaciones or call
' ctlPre, then re-query the grid.
Imports ControlConsumoLib
Imports ConfigRennelor.configuration

Public Class frmEntTipoProducto

    ''' <summary>
    ''' Holds the loaded product type; its GetTipoProductoID drives the preparations grid and every
    ''' preparation action.
    ''' </summary>
    Dim ctlPro As New ctlProductos
    Dim ctlImp As New ctlImpresoras
    Dim ctlMes As New ctlMeseros
    ''' <summary>
    ''' Passed on to frmEntPreparaciones when inserting or modifying a preparation, but not when
    ''' viewing one.
    ''' </summary>
    Public _tipoUsuarioId As Integer
    ''' <summary>
    ''' Set only by CargarDatos and passed unchanged to GuardarTipoProducto; it stays False if
    ''' CargarDatos never ran.
    ''' </summary>
    Dim _consolidarSucursales As Boolean = False
    Dim ctlPre As New ctlPreparaciones
    ''' <summary>
    ''' Saves and, on success, closes the form with DialogResult OK.
    ''' </summary>
    Public Overrides Sub Guardar()
        GuardarBoton(True)
    End Sub
    ''' <summary>
    ''' dedeBoton decides whether a successful save closes the form. The preparation insert passes
    ''' False so the form stays open and the new ID can be read back from ctlPro. Any exception is
    ''' shown in a message box and not rethrown.
    ''' </summary>
    Public Sub GuardarBoton(ByVal dedeBoton As Boolean)
        Try
            ' Each failed check shows a message and returns before is_Dirty is touched or anything
            ' is saved.
            If cboFamilia.SelectedValue = 0 Or cboFamilia.SelectedValue Is Nothing Then
                MsgBox("Escoja una familia")
                Exit Sub
            End If
            If cboAlmacen.SelectedValue = 0 Or cboAlmacen.SelectedValue Is Nothing Then
                MsgBox("Escoja un almacen")
                Exit Sub
            End If
            If cboConfiguracion.SelectedValue = 0 Or cboConfiguracion.SelectedValue Is Nothing Then
                MsgBox("Seleccione una configuracion")
                Exit Sub
            End If
            ' The sector defaults to 1 and is read from cboSector only when gTipoFacturacion is 2;
            ' for any other billing type the combo's value is ignored.
            Dim sectorID As Integer = 1
            If gTipoFacturacion = 2 Then
                If cboSector.SelectedValue = 0 Then
                    MsgBox("Escoja un sector de facturación")
                    cboSector.Focus()
                    Exit Sub
                End If
                If cboSector.SelectedValue Is Nothing Then
                    MsgBox("Escoja un sector de facturación")
                    cboSector.Focus()
                    Exit Sub
                End If
                sectorID = cboSector.SelectedValue
            End If

            ' Same test as the earlier configuration check, but here focus also moves to the
            ' combo.
            If cboConfiguracion.SelectedValue = 0 Then
                MsgBox("Escoja una configuración")
                cboConfiguracion.Focus()
                Exit Sub
            End If
            If cboConfiguracion.SelectedValue Is Nothing Then
                MsgBox("Escoja una configuración")
                cboConfiguracion.Focus()
                Exit Sub
            End If

            ' Cleared before the save call, so it stays False even if GuardarTipoProducto throws.
            is_Dirty = False
            ' An empty order becomes "0" so the CInt below does not fail on an empty string; other
            ' non-numeric text still throws and is caught below.
            If Me.txtOrden.Text.Length = 0 Then
                txtOrden.Text = "0"
            End If
            ' Both branches make the identical save call; the caption prefix only decides whether
            ' a save happens at all.
            If Me.Text.Substring(0, 9) = "Modificar" Then
                ctlPro.GuardarTipoProducto(Me.DescripcionCuadroDeTexto.Text, cboImpresora.SelectedValue _
                                           , chbManejador.Checked, txtCodigo.Text, cboFamilia.SelectedValue, CInt(txtOrden.Text), cboAlmacen.SelectedValue, cboTipoUsuario.SelectedValue, cboConfiguracion.SelectedValue, PictureBox1.BackgroundImage, kitchenDisplayIDCombo.SelectedValue, _consolidarSucursales, sectorID)
                If dedeBoton = True Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If


            End If
            If Me.Text.Substring(0, 8) = "Insertar" Then
                ctlPro.GuardarTipoProducto(Me.DescripcionCuadroDeTexto.Text, cboImpresora.SelectedValue, chbManejador.Checked, txtCodigo.Text, cboFamilia.SelectedValue, CInt(txtOrden.Text), cboAlmacen.SelectedValue, cboTipoUsuario.SelectedValue, cboConfiguracion.SelectedValue, PictureBox1.BackgroundImage, kitchenDisplayIDCombo.SelectedValue, _consolidarSucursales, sectorID)
                If dedeBoton = True Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Each combo is filled before its SelectedValue is set, because a value can only select an
    ''' item already in the list. cboSector is not filled here; its items come from cargarSectores,
    ''' which runs when cboConfiguracion's selected value changes, so the configuration is assigned
    ''' before the sector.
    ''' </summary>
    Public Sub CargarDatos(ByVal ProductoID As Integer, consolidarSucursales As Boolean)
        _consolidarSucursales = consolidarSucursales
        Dim ctlAlm = New ControlConsumoLib.ctlAlmacenes
        RellenarComboBox(cboAlmacen, ctlAlm.DevolverTodosAlmacenesInternos(), False)
        RellenarComboBox(cboTipoUsuario, ctlMes.devolverTiposUsuarios(), True, "Todos")
        ' The record for ProductoID is loaded through ctlPro and then read back as a
        ' clsTiposProductos whose fields fill the controls.
        ctlPro.setTipoProductos(ProductoID)
        Dim clsTipProd As clsTiposProductos
        clsTipProd = ctlPro.LlenarClaseTiposProductos()
        DescripcionCuadroDeTexto.Text = clsTipProd._Descripcion
        txtCodigo.Text = clsTipProd._codigo
        chbManejador.Checked = clsTipProd._ManejarStock
        ' Printers and kitchen displays come from separate lists, and each gets an extra "Ninguna"
        ' entry.
        RellenarComboBox(cboImpresora, ctlImp.devolverImpresorasPorDescripcionSinKDS(), True, "Ninguna")
        cboImpresora.SelectedValue = clsTipProd._ImpresoraID

        RellenarComboBox(kitchenDisplayIDCombo, ctlImp.devolverImpresoraskitchenPorDescripcion(), True, "Ninguna")
        kitchenDisplayIDCombo.SelectedValue = clsTipProd._kitchenDisplayID

        RellenarComboBox(cboFamilia, ctlPro.devolverFamiliaPorDescripcion(), False)
        cboFamilia.SelectedValue = clsTipProd._FamiliaID
        cboTipoUsuario.SelectedValue = clsTipProd._TipoUsuarioId
        Dim ctlConfig As New ctlConfiguraciones
        RellenarComboBox(cboConfiguracion, ctlConfig.devolverConfiguraciones, False)

        ' The configuration and sector controls are shown when the billing type is 2 or when more
        ' than one configuration exists; otherwise this code leaves their visibility as designed.
        If gTipoFacturacion = 2 Then
            lblConfig.Visible = True
            cboConfiguracion.Visible = True
            Me.Label8.Visible = True
            Me.cboSector.Visible = True
        Else
            If ctlConfig.devolverCantConfiguraciones > 1 Then
                lblConfig.Visible = True
                cboConfiguracion.Visible = True
                Me.Label8.Visible = True
                Me.cboSector.Visible = True
            End If
        End If
        cboConfiguracion.SelectedValue = clsTipProd._ConfiguracionID
        Me.cboSector.SelectedValue = clsTipProd._DocumentoSector
        cboAlmacen.SelectedValue = clsTipProd._AlmacenID
        ' The image is loaded only for these two styles, matching the load handler, which shows
        ' PictureBox1 only for them.
        If gStyleBoliches1 = styleBolichesId.BoliApoyo Or gStyleBoliches1 = styleBolichesId.Spiderman Then
            Me.PictureBox1.BackgroundImage = clsTipProd.getImage
        End If
        ' In the lite version the stock checkbox is hidden, but its loaded value is still saved.
        If gVersionLite = True Then
            chbManejador.Visible = False
            StockLabel.Visible = False


        End If
        txtOrden.Text = clsTipProd._orden

    End Sub

    ''' <summary>
    ''' After the printer dialog, the list is refilled and its last item selected, whether or not a
    ''' printer was added.
    ''' </summary>
    Private Sub butImpresora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butImpresora.Click
        Dim Frm As New FrmEntImpresoras
        Frm.CargarDato(0)
        Frm.Text = "Insertar Impresoras"
        Frm.ShowDialog()
        RellenarComboBox(cboImpresora, ctlImp.devolverImpresorasPorDescripcionSinKDS(), True, "Ninguna")
        cboImpresora.SelectedIndex = cboImpresora.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Locks only these four controls; family, warehouse and the other inputs stay editable.
    ''' </summary>
    Public Sub deshabilitarComponete()
        cboImpresora.Enabled = False
        chbManejador.Enabled = False
        DescripcionCuadroDeTexto.Enabled = False
        butImpresora.Enabled = False
    End Sub

    ''' <summary>
    ''' Insert mode enables the grid and toolbar and, unless gSupermercado is set, proposes the next
    ''' code from ctlPro. Ver mode disables them but leaves the grid enabled as read-only for
    ''' browsing. Any other caption enables them.
    ''' </summary>
    Private Sub frmEntTipoProductos_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        dgvPreparaciones.BackgroundColor = ColorFondo
        If gStyleBoliches1 = styleBolichesId.BoliApoyo Or gStyleBoliches1 = styleBolichesId.Spiderman Then
            PictureBox1.Visible = True
        Else
            PictureBox1.Visible = False

        End If
        ' The warehouse combo is filled in CargarDatos, so the lone warehouse is auto-selected
        ' only if that ran before the form loaded.
        If Text.Substring(0, 8) = "Insertar" Then
            If cboAlmacen.Items.Count = 1 Then
                cboAlmacen.SelectedIndex = 0
            End If
        End If
        If Text.Substring(0, 6) = "Insert" Then
            Me.HabilitarNiveles(True)
            Me.HabilitarBotonesNivel1()
            If Not gSupermercado Then
                txtCodigo.Text = ctlPro.proximoCodigo
            End If
        Else
            If Text.Substring(0, 3) = "Ver" Then

                Me.HabilitarNiveles(False)
                Me.dgvPreparaciones.Enabled = True
                Me.dgvPreparaciones.ReadOnly = True
            Else

                Me.HabilitarNiveles(True)
            End If
            Me.HabilitarBotonesNivel1()
        End If
        ' Binds the grid for the product type held by ctlPro, then hides PreparacionID, which the
        ' modify and view actions still read from the selected row.
        dgvPreparaciones.DataSource = ctlPre.devolverPreparacionesParaProducto(0, ctlPro.GetTipoProductoID())
        dgvPreparaciones.ReadOnly = True
        Me.dgvPreparaciones.Columns("PreparacionID").Visible = False
        Me.dgvPreparaciones.Columns("PreparacionID").HeaderText = "PreparacionID"
    End Sub
    Public Sub HabilitarNiveles(ByVal habilitar As Boolean)
        Me.dgvPreparaciones.Enabled = habilitar
        Me.tsPreparaciones.Enabled = habilitar
    End Sub
    ''' <summary>
    ''' Outside Ver: with rows, delete, modify and view are enabled and insert is left as it was;
    ''' with no rows, only insert is enabled. In Ver with rows, only view is enabled; in Ver with no
    ''' rows, nothing changes.
    ''' </summary>
    Public Sub HabilitarBotonesNivel1()
        If Text.Substring(0, 3) <> "Ver" Then
            If Me.dgvPreparaciones.RowCount > 0 Then
                Me.tsbPreparacionesEliminar.Enabled = True
                Me.tsbPreparacionesModificar.Enabled = True
                Me.tsbPreparacionesVer.Enabled = True
            Else
                Me.tsbPreparacionesInsertar.Enabled = True
                Me.tsbPreparacionesEliminar.Enabled = False
                Me.tsbPreparacionesModificar.Enabled = False
                Me.tsbPreparacionesVer.Enabled = False
            End If
        Else
            If Me.dgvPreparaciones.RowCount > 0 Then

                Me.tsPreparaciones.Enabled = True
                Me.tsbPreparacionesInsertar.Enabled = False
                Me.tsbPreparacionesEliminar.Enabled = False
                Me.tsbPreparacionesModificar.Enabled = False
                Me.tsbPreparacionesVer.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the printer button: after the family dialog, the list is refilled and its
    ''' last item selected.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFamilia.Click
        Dim frm As New frmEntFamilia
        frm.CargarDatos(0)
        frm.Text = "Insertar Familia"
        frm.ShowDialog()
        RellenarComboBox(cboFamilia, ctlPro.devolverFamiliaPorDescripcion(), False)
        cboFamilia.SelectedIndex = cboFamilia.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Only a Yes answer proceeds; any other answer leaves the products untouched.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbHabilitar.Click
        Dim Result11 As MsgBoxResult = MsgBox("Desea habilitar todos los productos de esta categoria para la venta?", MsgBoxStyle.YesNo, " Habilitar ")
        Select Case Result11
            Case MsgBoxResult.Yes
            Case Else
                Exit Sub
        End Select
        ctlPro.habilitarTodaCategoria(True)
        MsgBox("Listo")
    End Sub

    ''' <summary>
    ''' Mirror of the enable handler, passing False; the dialog title is shared with it.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbDeshabilitar.Click
        Dim Result11 As MsgBoxResult = MsgBox("Desea deshabilitar todos los productos de esta categoria para la venta?", MsgBoxStyle.YesNo, " Habilitar ")
        Select Case Result11
            Case MsgBoxResult.Yes
            Case Else
                Exit Sub
        End Select
        ctlPro.habilitarTodaCategoria(False)
        MsgBox("Listo")
    End Sub

    ''' <summary>
    ''' The picture is replaced only when the dialog's FileName differs from the text
    ''' "OpenFileDialog1".
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        OpenFileDialog1.Filter = "Image Files|*.gif;*.jpg;*.png;*.bmp"
        OpenFileDialog1.ShowDialog()
        If Not OpenFileDialog1.FileName = "OpenFileDialog1" Then
            PictureBox1.BackgroundImage = Image.FromFile(OpenFileDialog1.FileName)
        End If
    End Sub

    ''' <summary>
    ''' A product type with ID 0 is saved first without closing the form. If the ID is still 0
    ''' afterwards, because validation failed or the save threw, the user is told to save first.
    ''' Otherwise, after the dialog the grid is re-queried and the second cell of the last row
    ''' becomes current.
    ''' </summary>
    Private Sub tsbPreparacionesInsertar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPreparacionesInsertar.Click
        If ctlPro.GetTipoProductoID() = 0 Then
            GuardarBoton(False)
        End If
        If ctlPro.GetTipoProductoID() = 0 Then
            MsgBox("Guarde primero")
        Else
            Dim frEntPrep As New frmEntPreparaciones
            frEntPrep._tipoUsuarioId = _tipoUsuarioId
            frEntPrep.Text = "Insertar posibilidades del Combo"
            frEntPrep.CargarDatos(0, 0, ctlPro.GetTipoProductoID(), True)
            frEntPrep.ShowDialog()
            dgvPreparaciones.DataSource = ctlPre.devolverPreparacionesParaProducto(0, ctlPro.GetTipoProductoID())
            If dgvPreparaciones.RowCount > 0 Then
                Me.dgvPreparaciones.CurrentCell = dgvPreparaciones.Rows(dgvPreparaciones.RowCount - 1).Cells(1)
            End If
        End If

    End Sub

    Private Sub tsbPreparacionesModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPreparacionesModificar.Click
        ModificarPreparaciones()
    End Sub
    ''' <summary>
    ''' A DBNull PreparacionID is sent as 0. After the dialog the grid is rebound, and the current
    ''' cell is put back at the saved row and column, which must still exist after the reload.
    ''' </summary>
    Public Sub ModificarPreparaciones()
        Dim intCurrRow As Integer
        Dim intcurrcolum As Integer
        If Me.dgvPreparaciones.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        intCurrRow = Me.dgvPreparaciones.CurrentRow.Index 'Guarda fila actual(hay q usar esta)
        intcurrcolum = Me.dgvPreparaciones.CurrentCell.ColumnIndex

        If intCurrRow >= 0 Then
            Dim frEntPrep As New frmEntPreparaciones
            frEntPrep._tipoUsuarioId = _tipoUsuarioId
            frEntPrep.Text = "Modificar posibilidades del Combo"
            frEntPrep.CargarDatos(If(IsDBNull(dgvPreparaciones.Rows(intCurrRow).Cells("PreparacionID").Value) = True, 0, dgvPreparaciones.Rows(intCurrRow).Cells("PreparacionID").Value), 0, ctlPro.GetTipoProductoID(), True)
            frEntPrep.ShowDialog()
            dgvPreparaciones.DataSource = ctlPre.devolverPreparacionesParaProducto(0, Me.ctlPro.GetTipoProductoID())
            Me.dgvPreparaciones.CurrentCell = Me.dgvPreparaciones.Rows(intCurrRow).Cells(intcurrcolum)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Private Sub tsbPreparacionesVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPreparacionesVer.Click
        VerPreparaciones()
    End Sub
    ''' <summary>
    ''' Opens the preparation read-only in effect: no user type is passed and the grid is not
    ''' reloaded afterwards.
    ''' </summary>
    Public Sub VerPreparaciones()
        Dim intCurrRow As Integer
        If Me.dgvPreparaciones.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        intCurrRow = Me.dgvPreparaciones.CurrentRow.Index 'Guarda fila actual(hay q usar esta)

        If intCurrRow >= 0 Then
            Dim frEntPrep As New frmEntPreparaciones
            frEntPrep.Text = "Ver posibilidades del Combo"
            frEntPrep.CargarDatos(If(IsDBNull(dgvPreparaciones.Rows(intCurrRow).Cells("PreparacionID").Value) = True, 0, dgvPreparaciones.Rows(intCurrRow).Cells("PreparacionID").Value), 0, ctlPro.GetTipoProductoID(), True)
            frEntPrep.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    ''' <summary>
    ''' The preparation ID is read from column 0 by position, whereas modify and view read the
    ''' PreparacionID column by name. After a delete, the current cell moves to the row above; if
    ''' the first row was deleted, the grid keeps its default selection.
    ''' </summary>
    Private Sub tsbPreparacionesEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPreparacionesEliminar.Click
        Dim intCurrRow As Integer
        Dim IntCurrColum As Integer
        intCurrRow = Me.dgvPreparaciones.CurrentRow.Index 'Guarda fila actual(hay q usar esta)
        IntCurrColum = Me.dgvPreparaciones.CurrentCell.ColumnIndex

        If intCurrRow >= 0 Then
            Dim Result11 As MsgBoxResult = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If Result11 = MsgBoxResult.Yes Then
                ctlPre.SetPreparacionID(dgvPreparaciones.Rows(intCurrRow).Cells(0).Value)
                ctlPre.EliminarPreparacion()
                dgvPreparaciones.DataSource = ctlPre.devolverPreparacionesParaProducto(0, ctlPro.GetTipoProductoID())
                If intCurrRow > 0 Then
                    Me.dgvPreparaciones.CurrentCell = Me.dgvPreparaciones.Rows(intCurrRow - 1).Cells(IntCurrColum)
                End If
            End If

        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    ''' <summary>
    ''' Double-click opens the preparation in view mode under a Ver caption, otherwise in modify
    ''' mode.
    ''' </summary>
    Private Sub dgvPreparaciones_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvPreparaciones.MouseDoubleClick
        If Text.Substring(0, 3) = "Ver" Then
            Me.VerPreparaciones()
        Else
            Me.ModificarPreparaciones()
        End If

    End Sub
    ''' <summary>
    ''' Rebinding the grid also raises these row events, so the toolbar buttons follow every reload
    ''' as well as single additions and removals.
    ''' </summary>
    Private Sub dgvPreparaciones_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvPreparaciones.RowsAdded
        HabilitarBotonesNivel1()

    End Sub

    Private Sub dgvPreparaciones_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvPreparaciones.RowsRemoved
        HabilitarBotonesNivel1()

    End Sub

    Private Sub cboConfiguracion_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboConfiguracion.SelectedValueChanged
        cargarSectores()
    End Sub
    ''' <summary>
    ''' Builds a Codigo/Nombre table from the electronic billing settings loaded by
    ''' clsFE.DevolverDatos. Each enabled sector adds one row, in the fixed order shown. If none is
    ''' enabled, Compra Venta with code 1 is added so the combo is never empty. For example, with
    ''' only Tasa Cero and ICE enabled, the table holds codes 8 and 14.
    ''' </summary>
    Sub cargarSectores()
        Dim clsFE As New clsFactElectConfiguracion
        clsFE.DevolverDatos()

        Dim dt As New DataTable
        dt.Columns.Add("Codigo", GetType(Integer))
        dt.Columns.Add("Nombre", GetType(String))
        If clsFE._SectorCompraVenta = True Then
            dt.Rows.Add(1, "Compra Venta")
        End If
        If clsFE._SectorCompraVentaBon = True Then
            dt.Rows.Add(35, "Compra Venta Bonificacion")
        End If
        If clsFE._SectorTasaCEro = True Then
            dt.Rows.Add(8, "Tasa Cero")
        End If
        If clsFE._SectorICE = True Then
            dt.Rows.Add(14, "ICE")
        End If
        If dt.Rows.Count = 0 Then
            dt.Rows.Add(1, "Compra Venta")
        End If
        RellenarComboBox(cboSector, dt, False)

    End Sub
End Class
