''' <summary>
''' Edits one preparation record (its concept text, quantity and a "can decrease" flag) together
''' with a grid of candidate products attached to it. CargarDatos loads everything before the form
''' is shown. The title prefix (Insert/Insertar, Modificar, Ver) selects the mode. Load and
''' HabilitarBotonesNivel1 enable controls from that prefix, and Guardar retitles an Insertar form
''' to Modificar after its first save. Child rows are added, edited and viewed through modal
''' frmEntPreparacionesComodines dialogs or deleted through ctlPreCom. After each change the grid is
''' rebound from the combo or plain query chosen by _esCombo, which re-runs the unit check in
''' DataSourceChanged and the toolbar refresh in the row events.
''' </summary>
Public Class frmEntPreparaciones

    ''' <summary>
    ''' Validates the quantity text and saves the preparation through ctlPre, treating an empty box
    ''' as zero. In Modificar mode it saves and then closes with OK only when the grid has at least
    ''' one row. In Insertar mode it saves and retitles the form so that later calls take the
    ''' Modificar path.
    ''' </summary>
    Public Overrides Sub Guardar()
        Try
            ' The dirty flag is cleared first, so it stays cleared even when validation below
            ' exits early.
            is_Dirty = False

            If txtCantidadML.Text.Length = 0 Then
                txtCantidadML.Text = "0"
            End If

            Dim cantidad As Double

            ' TryParse follows the current culture's number format, so the decimal separator
            ' depends on regional settings; text such as "abc" stops the save and returns focus to
            ' the box.
            If Double.TryParse(txtCantidadML.Text, cantidad) Then

            Else
                MsgBox("Por favor, ingrese un número válido para la cantidad.")
                txtCantidadML.Focus()
                Exit Sub
            End If

            ' Upper bound check: 10000000 is rejected, while 9999999 and any negative number pass.
            If cantidad > 9999999 Then
                MsgBox("Por favor, ingrese un número válido para la cantidad.")
                txtCantidadML.Focus()
                Exit Sub
            End If

            ' The mode comes from the title prefix, so Me.Text must be set before Guardar runs.
            If Me.Text.Substring(0, "Modificar".Length) = "Modificar" Then
                ' The preparation is stored before the row-count check, so with an empty grid the
                ' data is saved but the form stays open.
                ctlPre.GuardarPreparacion(cantidad, txtconcepto.Text, _ParaProductoID1, _ParaCategoriaProductoID, chbPuedeDisminuir.Checked, Nothing)

                If dgvPreparaciones.RowCount = 0 Then
                    MsgBox("Debe insertar por lo menos un producto")
                    Exit Sub
                End If

                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If

            ' A title starting with Modificar cannot also start with Insertar, so at most one of
            ' the two branches saves.
            If Me.Text.Substring(0, "Insertar".Length) = "Insertar" Then
                ctlPre.GuardarPreparacion(cantidad, txtconcepto.Text, _ParaProductoID1, _ParaCategoriaProductoID, chbPuedeDisminuir.Checked, Nothing)
                ' After the retitle, the next Guardar call takes the Modificar branch and
                ' Load-style checks on the title no longer see Insert.
                Me.Text = "Modificar Preparacion"

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ' ---- PARA ENCABEZADO GENERAL ----- '
    Private ReadOnly ctlPre As New ControlConsumoLib.ctlPreparaciones
    ''' <summary>
    ''' Owning product; when it is zero or less, CargarDatos treats ParaCategoriaProductoID as the
    ''' owner instead.
    ''' </summary>
    Private _ParaProductoID1 As Integer
    Private _ParaCategoriaProductoID As Integer
    ''' <summary>
    ''' Set only in CargarDatos; chooses the grid query, the labels in Load, the child dialog titles
    ''' and whether the close check runs.
    ''' </summary>
    Private _esCombo As Boolean = False
    ''' <summary>
    ''' Passed to the insert and modify child dialogs; the view dialog does not receive it.
    ''' </summary>
    Public _tipoUsuarioId As Integer
    ''' <summary>
    ''' Supplies the grid rows for both modes and deletes rows; the preparation ID itself is kept by
    ''' ctlPre.
    ''' </summary>
    Private ReadOnly ctlPreCom As New ControlConsumoLib.ctlPreparacionesComodines

    ''' <summary>
    ''' Reads _esCombo, which is set only in CargarDatos, so CargarDatos has to run before the form
    ''' loads for the combo layout to appear.
    ''' </summary>
    Private Sub frmEntPreparaciones_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Esto es para el formulario ModificarBindingNavigator
        ModificarBindingNavigator()

        dgvPreparaciones.BackgroundColor = PropiedadesGenerales.ColorFondo

        If _esCombo Then
            TabPage1.Text = "Opciones"

            lblUnidades.Visible = False
            lblCantidadCombo.Visible = True
            lblCantidadCombo.Text = " X la cantidad que el usuario puede escoger (0 para ilimitadas)"
            chbPuedeDisminuir.Visible = True
        Else
            ' Outside combo mode the flag is forced off, so any save from this form stores False
            ' even if the loaded record had it on.
            chbPuedeDisminuir.Checked = False
            chbPuedeDisminuir.Visible = False
        End If

        ' The prefix "Insert" matches the Insertar titles; only a Ver title disables the grid and
        ' toolbar, and the grid is then re-enabled read-only so rows can still be selected and
        ' double-clicked.
        If Me.Text.Substring(0, "Insert".Length) = "Insert" Then
            HabilitarNiveles(True)
            HabilitarBotonesNivel1()
        Else
            If Me.Text.Substring(0, "Ver".Length) = "Ver" Then
                HabilitarNiveles(False)
                dgvPreparaciones.Enabled = True
                dgvPreparaciones.ReadOnly = True
            Else
                HabilitarNiveles(True)
            End If
            HabilitarBotonesNivel1()
        End If

        AddDirtyEvent(Me)
    End Sub


    ''' <summary>
    ''' Loads the preparation by ID, fills the concept, quantity and flag, fills the owner combo,
    ''' binds the grid and appends the Bajar button column. The ID is handed to ctlPre as given; the
    ''' toolbar and import handlers later treat GetPreparacionID = 0 as not saved yet.
    ''' </summary>
    Public Sub CargarDatos(ByVal PreparacionID As Integer, ByVal ParaProductoID As Integer, ByVal ParaCategoriaProductoID As Integer, ByVal esCombo As Boolean)
        _esCombo = esCombo

        ctlPre.SetPreparacionID(PreparacionID)
        Dim preparacion As ControlConsumoLib.clsPreparaciones
        preparacion = ctlPre.LlenarClase()

        txtconcepto.Text = preparacion._Concepto
        txtCantidadML.Text = preparacion._cantidad

        _ParaProductoID1 = ParaProductoID
        _ParaCategoriaProductoID = ParaCategoriaProductoID
        chbPuedeDisminuir.Checked = preparacion._PuedeDisminuir

        ' A positive product ID lists products and selects it; otherwise the combo lists product
        ' types and selects the category ID.
        If _ParaProductoID1 > 0 Then
            Dim dbProductos As New ControlConsumoLib.ctlProductos
            RellenarComboBox(cboParaProductoID, dbProductos.ToReturnProductos, False, "")
            cboParaProductoID.SelectedValue = ParaProductoID

        Else
            Dim dbProductos As New ControlConsumoLib.ctlProductos
            RellenarComboBox(cboParaProductoID, dbProductos.devolverTipoProductosPorDescripcion, False, "")
            cboParaProductoID.SelectedValue = ParaCategoriaProductoID

        End If


        dgvPreparaciones.DataSource = Nothing

        If _esCombo Then
            dgvPreparaciones.DataSource = ctlPreCom.devolverPreparacionesComodinesParaPreparacionescombos(ctlPre.GetPreparacionID)
            ' Only the combo query's Precio column gets this format; 1234.5 shows as 1,234.5 under
            ' a culture with comma grouping, and 0 as 0.0.
            dgvPreparaciones.Columns("Precio").DefaultCellStyle = New DataGridViewCellStyle() With {.Format = "#,###,##0.0"}
        Else
            dgvPreparaciones.DataSource = ctlPreCom.devolverPreparacionesComodinesParaPreparaciones1(ctlPre.GetPreparacionID)
        End If

        dgvPreparaciones.ReadOnly = True
        ' These column names must exist in the result of whichever query was bound, or the lines
        ' below fail.
        dgvPreparaciones.Columns("PreparacionComodinID").Visible = False
        dgvPreparaciones.Columns("DeProductoID").Visible = False
        dgvPreparaciones.Columns("UnidadContenido").HeaderText = "Unidad"

        ' The button column is added on each CargarDatos call; the CellClick handler recognises it
        ' by the name Bajar.
        Dim b As DataGridViewButtonColumn = New DataGridViewButtonColumn()
        b.Name = "Bajar"
        b.Text = "↓"
        b.UseColumnTextForButtonValue = True
        dgvPreparaciones.Columns.Add(b)
        dgvPreparaciones.Columns("Bajar").HeaderText = "Bajar ↓"
        dgvPreparaciones.Columns("Bajar").Width = 100
    End Sub

    ''' <summary>
    ''' Wired to CellClick. Moves a row down by swapping data between the clicked row and the one
    ''' below while each record keeps its own PreparacionComodinID. Example: rows with ID 5 holding
    ''' product X and ID 8 holding product Y end with ID 5 holding Y and ID 8 holding X; the grid is
    ''' then rebound.
    ''' </summary>
    Private Sub dgvPreparaciones_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvPreparaciones.CellClick
        Try
            Dim miDgv As New DataGridView
            miDgv = sender  ' CType(sender, DataGridView)

            ' Clicks on the column header row arrive with RowIndex -1.
            If e.RowIndex < 0 Then
                Exit Sub
            End If

            Dim colIndex As Integer = e.ColumnIndex

            If Not colIndex > -1 Then Exit Sub  ' exit if you click on a header button

            Dim colName As String = miDgv.Columns(e.ColumnIndex).Name

            Select Case colName

                Case "Bajar"
                    ' The last row has no row below it to swap with.
                    If e.RowIndex = dgvPreparaciones.Rows.Count - 1 Then Exit Sub
                    Dim dbPreparacionesComodines As New ControlConsumoLib.clsPreparacionesComodines
                    Dim dbPreparacionesComodines2 As New ControlConsumoLib.clsPreparacionesComodines
                    dbPreparacionesComodines._PreparacionComodinID = CInt(dgvPreparaciones.Rows(e.RowIndex).Cells("PreparacionComodinID").Value)
                    ' Each record is filled from its stored ID before its fields are copied to the
                    ' other record.
                    dbPreparacionesComodines.llenarclase()
                    dbPreparacionesComodines2._PreparacionComodinID = CInt(dgvPreparaciones.Rows(e.RowIndex + 1).Cells("PreparacionComodinID").Value)
                    dbPreparacionesComodines2.llenarclase()
                    Dim dbPreparacionesComodinesBajar2 As New ControlConsumoLib.clsPreparacionesComodines
                    dbPreparacionesComodinesBajar2._PreparacionComodinID = dbPreparacionesComodines._PreparacionComodinID
                    dbPreparacionesComodinesBajar2._modificaPrecio = dbPreparacionesComodines2._modificaPrecio
                    dbPreparacionesComodinesBajar2._Precio = dbPreparacionesComodines2._Precio
                    dbPreparacionesComodinesBajar2._deProductoID = dbPreparacionesComodines2._deProductoID
                    dbPreparacionesComodinesBajar2._ModificaProductoID = dbPreparacionesComodines2._ModificaProductoID
                    dbPreparacionesComodinesBajar2._PreparacionID = dbPreparacionesComodines2._PreparacionID
                    ' The first write gives the upper ID the lower row's data; the second gives
                    ' the lower ID the upper row's data.
                    dbPreparacionesComodinesBajar2.Modificar(Nothing)
                    Dim dbPreparacionesComodinesBajar3 As New ControlConsumoLib.clsPreparacionesComodines
                    dbPreparacionesComodinesBajar3._PreparacionComodinID = dbPreparacionesComodines2._PreparacionComodinID
                    dbPreparacionesComodinesBajar3._modificaPrecio = dbPreparacionesComodines._modificaPrecio
                    dbPreparacionesComodinesBajar3._Precio = dbPreparacionesComodines._Precio
                    dbPreparacionesComodinesBajar3._deProductoID = dbPreparacionesComodines._deProductoID
                    dbPreparacionesComodinesBajar3._ModificaProductoID = dbPreparacionesComodines._ModificaProductoID
                    dbPreparacionesComodinesBajar3._PreparacionID = dbPreparacionesComodines._PreparacionID
                    dbPreparacionesComodinesBajar3.Modificar(Nothing)
                    ' Rebinding raises DataSourceChanged and the row events again; the cursor does
                    ' not follow the moved row.
                    If _esCombo Then
                        dgvPreparaciones.DataSource = ctlPreCom.devolverPreparacionesComodinesParaPreparacionescombos(ctlPre.GetPreparacionID)
                    Else
                        dgvPreparaciones.DataSource = ctlPreCom.devolverPreparacionesComodinesParaPreparaciones1(ctlPre.GetPreparacionID)
                    End If
            End Select

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Enables or disables the grid and toolbar together; Load passes False only for a Ver title.
    ''' </summary>
    Public Sub HabilitarNiveles(ByVal habilitar As Boolean)
        dgvPreparaciones.Enabled = habilitar
        tsPreparaciones.Enabled = habilitar
    End Sub
    ''' <summary>
    ''' Sets the toolbar buttons from the mode and the row count, and runs on load and on each row
    ''' add or remove. In edit modes, Insertar is only switched on, and only for an empty grid. In
    ''' Ver mode an empty grid leaves every button unchanged.
    ''' </summary>
    Public Sub HabilitarBotonesNivel1()
        If Me.Text.Substring(0, "Ver".Length) <> "Ver" Then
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
            If dgvPreparaciones.RowCount > 0 Then
                ' Re-enables the toolbar that Load disabled for Ver, leaving only the view button
                ' usable.
                tsPreparaciones.Enabled = True
                tsbPreparacionesInsertar.Enabled = False
                tsbPreparacionesEliminar.Enabled = False
                tsbPreparacionesModificar.Enabled = False
                tsbPreparacionesVer.Enabled = True
            End If
        End If
    End Sub

    ' --------- Codigo para dgvPreparaciones ----------- '

    Private Sub tsbPreparacionesInsertar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPreparacionesInsertar.Click
        ' An unsaved preparation is saved first so the new child row can be attached to its ID;
        ' Guardar also retitles the form to Modificar.
        If ctlPre.GetPreparacionID = 0 Then
            Guardar()
        End If

        Try
            ' The row count before the dialog, used below to detect the very first product added.
            Dim cantidadActual As Integer = dgvPreparaciones.RowCount
            Dim frmHija As New frmEntPreparacionesComodines
            frmHija._tipoUsuarioId = _tipoUsuarioId
            If _esCombo Then
                frmHija.Text = "Insertar opciones de productos"
            Else
                frmHija.Text = "Insertar posibles productos"
            End If

            ' A child ID of 0 opens the dialog for a new row under this preparation.
            frmHija.CargarDatos(0, ctlPre.GetPreparacionID, _ParaProductoID1, _esCombo)
            frmHija.ShowDialog()
            If _esCombo Then
                dgvPreparaciones.DataSource = ctlPreCom.devolverPreparacionesComodinesParaPreparacionescombos(ctlPre.GetPreparacionID)
            Else
                dgvPreparaciones.DataSource = ctlPreCom.devolverPreparacionesComodinesParaPreparaciones1(ctlPre.GetPreparacionID)
            End If

            ' Moves the cursor to the last row of the refreshed grid.
            If dgvPreparaciones.RowCount > 0 Then dgvPreparaciones.CurrentCell = dgvPreparaciones.Rows(dgvPreparaciones.RowCount - 1).Cells("Nombre")

            ' When the grid goes from empty to exactly one row and no concept was typed, the
            ' concept takes that product's Nombre; adding a second product later leaves the
            ' concept alone.
            If cantidadActual = 0 And dgvPreparaciones.RowCount = 1 And txtconcepto.Text.Length = 0 Then
                txtconcepto.Text = dgvPreparaciones.Rows(0).Cells("Nombre").Value
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub tsbPreparacionesModificar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPreparacionesModificar.Click
        ModificarPreparaciones()
    End Sub

    Sub ModificarPreparaciones()
        Try
            ' Row and column are captured before the dialog so the same cell can be reselected
            ' after rebinding.
            Dim rowIndex As Integer = dgvPreparaciones.CurrentRow.Index
            Dim cellIndex As Integer = dgvPreparaciones.CurrentCell.ColumnIndex
            If rowIndex < 0 Then
                MsgBox("Seleccione alguna celda")
            Else
                Dim frmHija As New frmEntPreparacionesComodines
                frmHija._tipoUsuarioId = _tipoUsuarioId
                If _esCombo Then
                    frmHija.Text = "Modificar opciones de productos"
                Else
                    frmHija.Text = "Modificar posibles productos"
                End If

                ' A DBNull ID becomes 0 and is passed as the child ID.
                frmHija.CargarDatos(If(IsDBNull(dgvPreparaciones.Rows(rowIndex).Cells("PreparacionComodinID").Value), 0, dgvPreparaciones.Rows(rowIndex).Cells("PreparacionComodinID").Value), ctlPre.GetPreparacionID, _ParaProductoID1, _esCombo)
                frmHija.ShowDialog()

                If _esCombo Then
                    dgvPreparaciones.DataSource = ctlPreCom.devolverPreparacionesComodinesParaPreparacionescombos(ctlPre.GetPreparacionID)
                Else
                    dgvPreparaciones.DataSource = ctlPreCom.devolverPreparacionesComodinesParaPreparaciones1(ctlPre.GetPreparacionID)
                End If

                ' The cursor is restored by the saved row and column indexes, not by record ID.
                dgvPreparaciones.CurrentCell = dgvPreparaciones.Rows(rowIndex).Cells(cellIndex)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub tsbPreparacionesVer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPreparacionesVer.Click
        VerPreparaciones()
    End Sub

    Sub VerPreparaciones()
        ' With no current row the index becomes -1, so the message branch handles it.
        Dim rowIndex As Integer = If(dgvPreparaciones.CurrentRow Is Nothing, -1, dgvPreparaciones.CurrentRow.Index)
        If rowIndex < 0 Then
            MsgBox("Seleccione alguna celda")
        Else
            Dim frmHija As New frmEntPreparacionesComodines
            If _esCombo Then
                frmHija.Text = "Ver opciones de productos"
            Else
                frmHija.Text = "Ver posibles productos"
            End If
            ' Same ID handling as the modify path; the grid is not rebound afterwards because the
            ' dialog is for viewing only.
            frmHija.CargarDatos(If(IsDBNull(dgvPreparaciones.Rows(rowIndex).Cells("PreparacionComodinID").Value), 0, dgvPreparaciones.Rows(rowIndex).Cells("PreparacionComodinID").Value), ctlPre.GetPreparacionID, _ParaProductoID1, _esCombo)
            frmHija.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the current row after a Yes answer, rebinds, and moves the cursor to the row above.
    ''' When the first row is deleted, the cursor stays wherever the grid places it.
    ''' </summary>
    Private Sub tsbPreparacionesEliminar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPreparacionesEliminar.Click
        Try
            Dim rowIndex As Integer = dgvPreparaciones.CurrentRow.Index
            Dim cellIndex As Integer = dgvPreparaciones.CurrentCell.ColumnIndex
            If rowIndex < 0 Then
                MsgBox("Seleccione alguna celda")
            Else
                Dim variable As Microsoft.VisualBasic.MsgBoxResult
                variable = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
                If variable = vbYes Then
                    ' The ID is stored on ctlPreCom first because EliminarPreparacionComodin takes
                    ' no argument.
                    ctlPreCom.SetPreparacionComodinID(dgvPreparaciones.Rows(rowIndex).Cells("PreparacionComodinID").Value)
                    ctlPreCom.EliminarPreparacionComodin()
                    If _esCombo Then
                        dgvPreparaciones.DataSource = ctlPreCom.devolverPreparacionesComodinesParaPreparacionescombos(ctlPre.GetPreparacionID)
                    Else
                        dgvPreparaciones.DataSource = ctlPreCom.devolverPreparacionesComodinesParaPreparaciones1(ctlPre.GetPreparacionID)
                    End If
                    If rowIndex > 0 Then
                        dgvPreparaciones.CurrentCell = dgvPreparaciones.Rows(rowIndex - 1).Cells(cellIndex)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the view dialog in Ver mode and the edit dialog otherwise.
    ''' </summary>
    Private Sub dgvPreparaciones_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles dgvPreparaciones.MouseDoubleClick
        If Me.Text.Substring(0, "Ver".Length) = "Ver" Then
            VerPreparaciones()
        Else
            ModificarPreparaciones()
        End If
    End Sub
    ''' <summary>
    ''' Each rebinding adds or removes rows, so these two handlers keep the toolbar in step with
    ''' every refresh.
    ''' </summary>
    Private Sub dgvPreparaciones_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles dgvPreparaciones.RowsAdded
        HabilitarBotonesNivel1()
    End Sub

    Private Sub dgvPreparaciones_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles dgvPreparaciones.RowsRemoved
        HabilitarBotonesNivel1()
    End Sub

    ''' <summary>
    ''' For plain preparations, closing is cancelled while more than one row has TienePreparacion
    ''' set: two flagged rows block the close, and one or none allows it. Combo mode skips this
    ''' check. An empty grid only shows a warning and the form still closes.
    ''' </summary>
    Private Sub frmEntPreparaciones_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Not _esCombo Then
            Dim cuantasPreparaciones As Integer = 0
            For Iter As Integer = 0 To dgvPreparaciones.Rows.Count - 1
                If CBool(dgvPreparaciones.Rows(Iter).Cells("TienePreparacion").Value) Then
                    cuantasPreparaciones += 1
                End If
            Next
            If cuantasPreparaciones > 1 Then
                MsgBox("No puede tener dos posibles productos con preparacion")
                e.Cancel = True
            End If
        End If

        If dgvPreparaciones.Rows.Count = 0 Then
            MsgBox("No esta especificando ningun producto, deberia por lo menos tener uno")
        End If

    End Sub

    ''' <summary>
    ''' The first row's unit becomes the reference shown in lblUnidades, and the loop warns once if
    ''' any row differs. The comparison trims and ignores case, so "ml " matches "ML". With no rows,
    ''' the label keeps its previous text and nothing is checked.
    ''' </summary>
    Private Sub dgvPreparaciones_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvPreparaciones.DataSourceChanged

        If dgvPreparaciones.Rows.Count > 0 Then
            lblUnidades.Text = ControlConsumoLib.VariableGeneral.NZ(dgvPreparaciones.Rows(0).Cells("UnidadContenido").Value, "")
        End If

        For Iter As Integer = 0 To dgvPreparaciones.Rows.Count - 1
            If lblUnidades.Text.Trim.ToUpper <> dgvPreparaciones.Rows(Iter).Cells("UnidadContenido").Value.ToString.Trim.ToUpper Then
                MsgBox("Alguno de los productos se miden en diferentes unidades, verificar")
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs the import dialog on this preparation's ID, creating the preparation first if needed. A
    ''' returned glosa replaces the concept, and the preparation is saved again before the grid is
    ''' rebound.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' An empty concept is replaced by a single space before the first save.
        If txtconcepto.Text = "" Then
            txtconcepto.Text = " "
        End If
        If ctlPre.GetPreparacionID = 0 Then
            Guardar()
        End If

        Dim frm As New frmImportarPreparaciones
        frm._preparacionID = ctlPre.GetPreparacionID
        frm.ShowDialog()
        ' A Nothing glosa ends the handler with no save or rebind; an empty glosa keeps the
        ' current concept but still saves.
        If frm._glosa Is Nothing Then
            Exit Sub
        End If
        If frm._glosa.Length > 0 Then
            txtconcepto.Text = frm._glosa
        End If
        ' Saves the current box values, so an imported concept is stored right away.
        ctlPre.GuardarPreparacion(CDbl(txtCantidadML.Text), txtconcepto.Text, _ParaProductoID1, _ParaCategoriaProductoID, chbPuedeDisminuir.Checked, Nothing)

        If _esCombo Then
            dgvPreparaciones.DataSource = ctlPreCom.devolverPreparacionesComodinesParaPreparacionescombos(ctlPre.GetPreparacionID)
        Else
            dgvPreparaciones.DataSource = ctlPreCom.devolverPreparacionesComodinesParaPreparaciones1(ctlPre.GetPreparacionID)
        End If


    End Sub
End Class
