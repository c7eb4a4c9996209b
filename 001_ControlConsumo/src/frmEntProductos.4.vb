' Handles field-level events of the product entry form. These adjust labels and visibility as the
' presentation, product type and preparation options change, title-case the product name, pick an
' image, temporarily disable a product and fill SIN codes by activity. The Preparaciones region
' manages the product's preparation grid. Each insert, edit or delete opens frmEntPreparaciones
' modally or calls ctlPre, then sets _modificoPreparacionItems and reloads the grid through
' CargarPreparaciones. Reloading raises the grid's row events, which rerun HabilitarBotonesNivel1
' so the toolbar follows the row count and view mode.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports ControlConsumoLib
Partial Public Class frmEntProductos
    Inherits ControlConsumo.FrmAHeredarEnt2

#Region "Declaraciones"

#End Region

    ''' <summary>
    ''' The min and max quantity labels echo whatever presentation text is typed or chosen, so both
    ''' limits read in that unit.
    ''' </summary>
    Private Sub CboPresentacion_TextChanged(sender As Object, e As EventArgs) Handles cboPresentacion.TextChanged
        lblCantidadMin.Text = cboPresentacion.Text
        lblCantidadMax.Text = cboPresentacion.Text
    End Sub
#Region "Botón Combos"
    Private Sub butCombPYhabilitar_Click(sender As Object, e As EventArgs) Handles butCombPYhabilitar.Click
        ' A PedidosYa code counts as set when it is non-empty and not "0"; only then is a menu
        ' client session required.
        If txtCodigoPY.Text.Length > 0 And txtCodigoPY.Text <> "0" Then
            If ApiClientePedidosYaMenu Is Nothing Then
                MsgBox("Inicie sesion de pedidos ya")
                Exit Sub
            End If

        End If
    End Sub
    ''' <summary>
    ''' Same session check as the enable button: a set code with no PedidosYa menu client asks the
    ''' user to log in first.
    ''' </summary>
    Private Sub ButCombosPEdidosYadisable_Click(sender As Object, e As EventArgs) Handles butCombosPEdidosYadisable.Click
        If txtCodigoPY.Text.Length > 0 And txtCodigoPY.Text <> "0" Then
            If ApiClientePedidosYaMenu Is Nothing Then
                MsgBox("Inicie sesion de pedidos ya")
                Exit Sub
            End If

        End If
    End Sub
#End Region
    ''' <summary>
    ''' Si el tipo de producto manejará Ice , esto para cuando se active el gestor de combustibles, dieseñar por tipo de producto(Solo está para el Gestor de combustibles)
    ''' </summary>
    Private Sub CbotipoProducto_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbotipoProducto.SelectedValueChanged
        ' While the combo is being bound, SelectedValue can still be the bound row view instead of
        ' the ID, and CInt on it would fail, so such calls are skipped.
        If TypeOf cbotipoProducto.SelectedValue Is System.Data.DataRowView Then
            Exit Sub
        End If
        If cbotipoProducto.SelectedValue Is Nothing Then Exit Sub
        Dim ctlProd As New ctlProductos
        ctlProd.SetTipoProductoID(CInt(cbotipoProducto.SelectedValue))
        ' The four ICE fields share one visibility flag, so they are all shown or all hidden
        ' together.
        Dim manejaICE = ctlProd.devolverCategoriaManejaICE
        txtICEFijo.Visible = manejaICE
        txtICEporcent.Visible = manejaICE
        lblCEfijo.Visible = manejaICE
        lblICEporcent.Visible = manejaICE
    End Sub
    Private Sub butDashabilitarTemp_Click(sender As Object, e As EventArgs) Handles butDashabilitarTemp.Click
        ' Both enabled flags are cleared before guardarBoton(False) saves the form, so the save
        ' keeps the disabled state instead of reverting it.
        chbHabilitado.Checked = False
        chbHabilitadoPY.Checked = False
        ctlPro.DeshabilitarTemp(ctlPro.GetProductoID, _MeseroId)
        guardarBoton(False)
        ' Only a Lavanderia administrator gets the log entry, the confirmation and the window
        ' closing; other users stay on the form after the save.
        If ConfigRennelor.configuration.gStyleBoliches1 = clsArticuloStyleBoliches.Lavanderia And _tipoUsuarioId = TipoUsuario.Administrador Then
            Dim cls As New clsLogg
            cls.Insertar("Producto", "Modifico estado del producto " & txtNombre.Text & ", se cambio de habilitado a deshabilitado", _MeseroId)
            MsgBox("Producto deshabilitado temporalmente", vbInformation, "Deshabilitar producto")
            Me.Close()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Me trae las categorias del SIN, el grmer no puede modificar los Codigos del SIN
    ''' </summary>
    Private Sub cboActividad_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboActividad.SelectedValueChanged
        Try
            Dim ctlFact As New ctlFactElectProductosServicios
            ' Any exception from the lookup or the fill is ignored, so CboCodigoSIN can keep its
            ' previous items.
            PropiedadesGenerales.RellenarComboBox(CboCodigoSIN, ctlFact.DevolverXActividad(cboActividad.SelectedValue), True, "")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtNombre_Leave(sender As Object, e As EventArgs) Handles txtNombre.Leave
        ' ExploreAsistencias keeps names exactly as typed.
        If ConfigRennelor.configuration.gStyleBoliches1 = clsArticuloStyleBoliches.ExploreAsistencias Then Exit Sub
        If txtNombre.Text.Length < 2 Then Exit Sub
        ' Names starting with two capitals, such as "PC gamer", are kept as typed; names shorter
        ' than two characters are also left alone.
        If Char.IsUpper(txtNombre.Text.Substring(0, 1)) And Char.IsUpper(txtNombre.Text.Substring(1, 1)) Then Exit Sub
        txtNombre.Text = ToTitleCase(txtNombre.Text)
    End Sub
    ''' <summary>
    ''' Example: "CASA DE la pradera" becomes "casa de la pradera", then "Casa de la Pradera". The
    ''' first word is always capitalised, even when it is in the list, so "de casa" becomes "De
    ''' Casa".
    ''' </summary>
    Public Function ToTitleCase(ByVal input As String) As String
        ' Textinfo nos permitira dar el formato a las letras, le pasamos la cultura que en este caso el español
        Dim ws As System.Globalization.TextInfo = New System.Globalization.CultureInfo("es-ES", False).TextInfo
        ' lista de palabras q quedaran en minúscula, añade y quita según tu necesidad
        Dim wt As HashSet(Of String) = New HashSet(Of String)({"de", "la", "el", "y", "a", "en", "por", "sin", "ni", "porque", "cuando"})
        ' Pasamos todo a minúscula y hacemos un split carácter blanco y retornamos la frase con el formato correspondiente 
        Dim words As String() = input.ToLower().Split(New Char() {" "c})
        ' The flag is captured by the lambda and flips after the first word. Because String.Join
        ' enumerates the words once, in order, only the first word takes that branch.
        Dim v As Boolean = True
        ' Splitting on a single space turns double spaces into empty words, which pass through
        ' unchanged, so the original spacing survives the join.
        Return String.Join(" ", words.Select(Function(word)
                                                  If v Then
                                                      v = False
                                                      Return ws.ToTitleCase(word)
                                                  ElseIf wt.Contains(word) Then
                                                      Return word
                                                  Else
                                                      Return ws.ToTitleCase(word)
                                                  End If
                                              End Function))
    End Function
    Private Sub chbTienePreparacion_CheckedChanged(sender As Object, e As EventArgs) Handles chbTienePreparacion.CheckedChanged
        ' With a preparation the cost fields are hidden, and they are shown again when the box is
        ' cleared.
        If chbTienePreparacion.Checked Then
            txtCosto.Visible = False
            txtCostoBruto.Visible = False
            lblCostoBruto.Visible = False
            lblCosto.Visible = False
        Else
            txtCosto.Visible = True
            txtCostoBruto.Visible = True
            lblCostoBruto.Visible = True
            lblCosto.Visible = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ' Overwrites any code already typed with the next code from ctlPro.
        txtCodigo.Text = ctlPro.proximoCodigo
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
        OpenFileDialog1.Filter = "Image Files|*.gif;*.jpg;*.png;*.bmp"
        OpenFileDialog1.ShowDialog()
        ' The designer presets FileName to "OpenFileDialog1", so an unchanged name means no file
        ' was chosen.
        If Not OpenFileDialog1.FileName = "OpenFileDialog1" Then
            PictureBox1.BackgroundImage = Image.FromFile(OpenFileDialog1.FileName)
        End If
    End Sub

    ''' <summary>
    ''' txtNombre is a plain TextBox, so it takes the focus colours the CuadroDeTexto boxes give
    ''' themselves.
    ''' </summary>
    Private Sub txtNombre_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtNombre.GotFocus
        txtNombre.BackColor = Color.Yellow
    End Sub

    Private Sub txtNombre_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtNombre.LostFocus
        txtNombre.BackColor = Color.White
    End Sub

#Region "Preparaciones"
    Public Sub HabilitarNiveles(ByVal habilitar As Boolean)
        ' Enables or disables the grid and its toolbar together; the individual buttons are set
        ' separately by HabilitarBotonesNivel1.
        dgvPreparaciones.Enabled = habilitar
        tsPreparaciones.Enabled = habilitar
    End Sub

    Public Sub HabilitarBotonesNivel1()
        ' A title starting with "Ver" marks view mode, so the title must be at least three
        ' characters long.
        If Text.Substring(0, 3) <> "Ver" Then
            ' In edit mode Insertar is turned on only when the grid is empty; with rows present
            ' its current state is kept.
            If dgvPreparaciones.RowCount > 0 Then
                tsbPreparacionesEliminar.Enabled = True
                tsbPreparacionesModificar.Enabled = True
                tsbPreparacionesVer.Enabled = True
            Else
                tsbPreparacionesInsertar.Enabled = True
                tsbPreparacionesEliminar.Enabled = False
                tsbPreparacionesModificar.Enabled = False
                tsbPreparacionesVer.Enabled = False
            End If
        Else
            ' In view mode only Ver is enabled, and only when there are rows; an empty grid leaves
            ' the toolbar unchanged.
            If dgvPreparaciones.RowCount > 0 Then
                tsPreparaciones.Enabled = True
                tsbPreparacionesInsertar.Enabled = False
                tsbPreparacionesEliminar.Enabled = False
                tsbPreparacionesModificar.Enabled = False
                tsbPreparacionesVer.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' PreparacionID is hidden, but Modificar, Ver and Eliminar read it by name. A product not yet
    ''' saved asks for category -1, so it lists nothing.
    ''' </summary>
    Sub CargarPreparaciones()
        dgvPreparaciones.DataSource = ctlPre.devolverPreparacionesParaProducto(ctlPro.GetProductoID, -1)
        dgvPreparaciones.Columns("PreparacionID").Visible = False
    End Sub

    ''' <summary>
    ''' The detail window is titled for a combo or a recipe, as chbEsCombo says.
    ''' </summary>
    Function TituloPreparacion(ByVal accion As String) As String
        Return accion & If(chbEsCombo.Checked, " posibilidades del Combo", " Preparacion")
    End Function

    Private Sub tsbPreparacionesInsertar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPreparacionesInsertar.Click
        ' A new product has no ID yet, so it is saved first without closing.
        If ctlPro.GetProductoID = 0 Then
            guardarBoton(False)
        End If
        ' Checked again because the save can fail, for example on validation, and leave the
        ' product without an ID.
        If ctlPro.GetProductoID = 0 Then
            MsgBox("Guarde primero")
            Exit Sub
        End If
        Dim frEntPrep As New frmEntPreparaciones
        frEntPrep._tipoUsuarioId = _tipoUsuarioId
        frEntPrep.Text = TituloPreparacion("Insertar")
        frEntPrep.CargarDatos(0, ctlPro.GetProductoID, 0, chbEsCombo.Checked)
        frEntPrep.ShowDialog()
        ' Set after the dialog whether or not the user saved anything, so the form treats the
        ' preparations as changed.
        _modificoPreparacionItems = True
        CargarPreparaciones()
        ' Selects the last row after the reload.
        If dgvPreparaciones.RowCount > 0 Then
            ' Column 0 is the hidden PreparacionID, which cannot be the current cell.
            dgvPreparaciones.CurrentCell = dgvPreparaciones.Rows(dgvPreparaciones.RowCount - 1).Cells(1)
        End If
    End Sub

    Private Sub tsbPreparacionesModificar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPreparacionesModificar.Click
        ModificarPreparaciones()
    End Sub

    Public Sub ModificarPreparaciones()
        If dgvPreparaciones.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        ' Row and column indexes are kept so the same cell can be selected again after the grid is
        ' rebound.
        Dim intCurrRow As Integer = dgvPreparaciones.CurrentRow.Index
        Dim intCurrColum As Integer = dgvPreparaciones.CurrentCell.ColumnIndex
        Dim frEntPrep As New frmEntPreparaciones
        frEntPrep._tipoUsuarioId = _tipoUsuarioId
        frEntPrep.Text = TituloPreparacion("Modificar")
        frEntPrep.CargarDatos(VariableGeneral.NZ(dgvPreparaciones.Rows(intCurrRow).Cells("PreparacionID").Value, 0), ctlPro.GetProductoID, 0, chbEsCombo.Checked)
        frEntPrep.ShowDialog()
        _modificoPreparacionItems = True
        CargarPreparaciones()
        ' The row is restored only if it still exists. Example: editing row 3 of a list that now
        ' has 3 rows (indexes 0 to 2) leaves the selection to the grid.
        If intCurrRow < dgvPreparaciones.RowCount Then
            dgvPreparaciones.CurrentCell = dgvPreparaciones.Rows(intCurrRow).Cells(intCurrColum)
        End If
    End Sub

    Private Sub tsbPreparacionesVer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPreparacionesVer.Click
        VerPreparaciones()
    End Sub

    Public Sub VerPreparaciones()
        If dgvPreparaciones.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        Dim frEntPrep As New frmEntPreparaciones
        frEntPrep.Text = TituloPreparacion("Ver")
        ' Opens the selected preparation in a window titled "Ver…" without reloading the grid
        ' afterwards.
        frEntPrep.CargarDatos(VariableGeneral.NZ(dgvPreparaciones.CurrentRow.Cells("PreparacionID").Value, 0), ctlPro.GetProductoID, 0, chbEsCombo.Checked)
        frEntPrep.ShowDialog()
    End Sub

    Private Sub tsbPreparacionesEliminar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPreparacionesEliminar.Click
        If dgvPreparaciones.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        Dim intCurrRow As Integer = dgvPreparaciones.CurrentRow.Index
        Dim intCurrColum As Integer = dgvPreparaciones.CurrentCell.ColumnIndex
        If MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ") = MsgBoxResult.Yes Then
            ' The ID must be set on ctlPre before EliminarPreparacion, which removes the
            ' preparation for that ID.
            ctlPre.SetPreparacionID(dgvPreparaciones.Rows(intCurrRow).Cells("PreparacionID").Value)
            ctlPre.EliminarPreparacion()
            _modificoPreparacionItems = True
            CargarPreparaciones()
            ' Moves to the row above the deleted one.
            If intCurrRow > 0 Then
                dgvPreparaciones.CurrentCell = dgvPreparaciones.Rows(intCurrRow - 1).Cells(intCurrColum)
            End If
        End If
    End Sub

    Private Sub dgvPreparaciones_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles dgvPreparaciones.MouseDoubleClick
        ' In view mode a double click opens the preparation read-only instead of editing it.
        If Text.Substring(0, 3) = "Ver" Then
            VerPreparaciones()
        Else
            ModificarPreparaciones()
        End If
    End Sub

    Private Sub dgvPreparaciones_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles dgvPreparaciones.RowsAdded
        ' Rebinding in CargarPreparaciones raises this event, so the buttons follow every reload.
        HabilitarBotonesNivel1()
    End Sub

    Private Sub dgvPreparaciones_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles dgvPreparaciones.RowsRemoved
        ' Clearing or shrinking the grid can leave it empty, which switches the edit-mode buttons
        ' back to Insertar only.
        HabilitarBotonesNivel1()
    End Sub
#End Region
End Class
