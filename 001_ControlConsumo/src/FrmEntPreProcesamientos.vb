' Records a pre-processing run: products listed in the dgvDe grid are taken out of a chosen
' warehouse and turned into the products listed in dgvPara. CargarDatos has to run before the form
' loads, because the Load handler reads the record ID and warehouse it stores. Load then fills the
' warehouse list and both grids through ctlPrepro. Adding, deleting or editing source rows keeps
' txtCostoTotal equal to the sum of quantity times unit cost. When the title starts with
' "Insertar", Guardar saves the header and both row sets, moves stock and sets production cost,
' then locks the form for viewing.
Imports ControlConsumoLib

Public Class frmEntPreProcesamientos

    Private ReadOnly ctlPrepro As New ControlConsumoLib.ctlPreProcesamientos

    Private ReadOnly ctlProd As New ControlConsumoLib.ctlProductos

    ''' <summary>
    ''' Source ("De") rows bound to dgvDe: Cantidad, ProductoID, Nombre, Presentacion, Costo plus
    ''' hidden IDs.
    ''' </summary>
    Dim tabProducto As DataTable = New DataTable

    ''' <summary>
    ''' Target ("Para") rows bound to dgvPara. They share the source columns, but rows added here
    ''' carry no cost.
    ''' </summary>
    Dim tabProceso As DataTable = New DataTable

    ''' <summary>
    ''' User ID from CargarDatos. It filters the warehouse list for new records and, when non-zero,
    ''' adds the user's name to the observation on save.
    ''' </summary>
    Public _meseroID As Integer = 0
    Private _AlmacenID As Integer = 0

    Public Overrides Sub Guardar()

        Try

            is_Dirty = False

            ' The user's name goes in front of the observation text before the header is stored,
            ' so the saved note reads "name - observation".
            If _meseroID <> 0 Then
                Dim ctlMes As New ctlMeseros
                ctlMes.SetMeseroID(_meseroID)
                ObservacionCuadroDeTexto.Text = ctlMes.devolverNombre & " - " & ObservacionCuadroDeTexto.Text
            End If

            ' Only a title beginning "Insertar" writes anything. Other titles skip the save and
            ' change nothing on the form.
            If Me.Text.Substring(0, 8) = "Insertar" Then

                ctlPrepro.GuardarPreProcesamientos(FechaDateTimePicker.Value, ObservacionCuadroDeTexto.Text, _meseroID, CInt(cboAlmacen.SelectedValue))

                Dim Costo As Single = 0

                For i As Integer = 0 To dgvDe.Rows.Count - 1

                    ' Each source row is tied to the header through
                    ' ctlPrepro.GetPreprocesamientoID, which is read after the header save call
                    ' above.
                    ctlPrepro.GuardarPreProcesamientosDe(dgvDe.Rows(i).Cells("Cantidad").Value, dgvDe.Rows(i).Cells("ProductoID").Value, ctlPrepro.GetPreprocesamientoID, dgvDe.Rows(i).Cells("Cantidad").Value)

                    ctlProd.SetProductoID(CInt(dgvDe.Rows(i).Cells("ProductoID").Value))

                    ' Stock falls by the row quantity: 3 units become -3 in the chosen warehouse.
                    ' The detail ID from GetPreprocesamientoDeID is passed along with it.
                    ctlProd.modificarStock((dgvDe.Rows(i).Cells("Cantidad").Value * -1), 0, 0, ctlPrepro.GetPreprocesamientoDeID(), CInt(cboAlmacen.SelectedValue), Nothing)

                    Costo = Costo + (dgvDe.Rows(i).Cells("Cantidad").Value * dgvDe.Rows(i).Cells("Costo").Value)

                Next

                For i As Integer = 0 To dgvPara.Rows.Count - 1

                    ctlPrepro.GuardarPreProcesamientosPara(dgvPara.Rows(i).Cells("Cantidad").Value, dgvPara.Rows(i).Cells("ProductoID").Value, ctlPrepro.GetPreprocesamientoID)

                    ctlProd.SetProductoID(CInt(dgvPara.Rows(i).Cells("ProductoID").Value))

                    ' The unit cost of each target is the whole source cost divided by that
                    ' target's quantity. For example, a total of 120 and a quantity of 4 give 30.
                    ' The result is shown in the grid and also passed to ModificarCostoProduccion.
                    dgvPara.Rows(i).Cells("Costo").Value = CDbl(txtCostoTotal.Text) / NZ(dgvPara.Rows(i).Cells("Cantidad").Value, 0)

                    ctlProd.ModificarCostoProduccion(NZ(dgvPara.Rows(i).Cells("Cantidad").Value, 0), CDbl(txtCostoTotal.Text) / NZ(dgvPara.Rows(i).Cells("Cantidad").Value, 0), CInt(cboAlmacen.SelectedValue))

                    ctlProd.anhadirStockProducto(dgvPara.Rows(i).Cells("Cantidad").Value, CInt(cboAlmacen.SelectedValue))

                Next

                ' After a save the form switches to read-only view. Save is hidden, print is
                ' shown, and the title becomes "Ver", which is also the title the Load handler
                ' treats as view mode.
                butGuardar.Visible = False

                butPrint.Visible = True

                Me.Text = "Ver"

                is_Dirty = False

                Me.TabControl1.Enabled = False

                Me.TabControl2.Enabled = False

                cboAlmacen.Enabled = False

                ObservacionCuadroDeTexto.Enabled = False

                FechaDateTimePicker.Enabled = False

            End If

            If dgvPara.Rows.Count = 1 Then

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Works out a new unit cost for the first target product only, so dgvPara needs at least one
    ''' row. Costo sums quantity times unit cost over the source rows.
    ''' </summary>
    Public Sub CalcularNuevoCosto()

        Dim NuevoCosto As Double = 0
        Dim Costo As Double = 0
        Dim CostoActual As Double = 0
        Dim CantidadActual As Double = 0

        For i As Integer = 0 To dgvDe.Rows.Count - 1
            Costo = Costo + (dgvDe.Rows(i).Cells("Costo").Value * dgvDe.Rows(i).Cells("Cantidad").Value)
        Next

        ctlProd.SetProductoID(dgvPara.Rows(0).Cells("ProductoID").Value)

        ' Fills CostoActual and CantidadActual with the product's stored cost and quantity.
        ctlProd.DevolverCostoCantidad(CostoActual, CantidadActual)

        If CostoActual * CantidadActual > 0 Then
            NuevoCosto = ((CostoActual * CantidadActual) + Costo) / (CostoActual + dgvPara.Rows(0).Cells("Cantidad").Value)
        Else
            ' When the stored cost times quantity is not positive, the cost is spread over the
            ' target quantity alone. For example, a source total of 50 and a target quantity of 5
            ' give 10.
            NuevoCosto = Costo / dgvPara.Rows(0).Cells("Cantidad").Value
        End If

        ctlProd.modificarCosto(NuevoCosto)

    End Sub
    ''' <summary>
    ''' Builds the view from the state set by CargarDatos. The warehouse list, both grids and view
    ''' mode all depend on the record ID and title.
    ''' </summary>
    Private Sub FrmEntPreProcesamientos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()

        AddDirtyEvent(Me)

        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo

        Dim ctlAlmacen As New ControlConsumoLib.ctlAlmacenes

        ' An existing record lists every internal warehouse (-1) and selects the saved one. A new
        ' record lists only the warehouses filtered by the user ID.
        If ctlPrepro.GetPreprocesamientoID > 0 Then
            PropiedadesGenerales.RellenarComboBox(cboAlmacen, ctlAlmacen.DevolverTodosAlmacenesInternos(-1, Nothing), False, "")

            cboAlmacen.SelectedValue = _AlmacenID
        Else
            PropiedadesGenerales.RellenarComboBox(cboAlmacen, ctlAlmacen.DevolverTodosAlmacenesInternos(_meseroID, Nothing), False, "")
        End If

        tabProducto = ctlPrepro.devolverPreProcesamientosDe(ctlPrepro.GetPreprocesamientoID)

        dgvDe.DataSource = tabProducto

        ' Nombre, Presentacion and Costo are read-only and the ID columns are hidden, so Cantidad
        ' is the only column the user edits.
        dgvDe.ReadOnly = False

        dgvDe.Columns("PreProcesamientoDeID").Visible = False

        dgvDe.Columns("Cantidad").Visible = True
        dgvDe.Columns("Cantidad").HeaderText = "Cantidad"

        dgvDe.Columns("ProductoID").Visible = False
        dgvDe.Columns("ProductoID").HeaderText = "ProductoID"

        dgvDe.Columns("PreProcesamientoID").Visible = False

        dgvDe.Columns("Nombre").Visible = True
        dgvDe.Columns("Nombre").HeaderText = "Producto"
        dgvDe.Columns("Nombre").ReadOnly = True

        dgvDe.Columns("Presentacion").Visible = True
        dgvDe.Columns("Presentacion").ReadOnly = True

        dgvDe.Columns("Costo").HeaderText = "Costo Unit"
        dgvDe.Columns("Costo").ReadOnly = True
        dgvDe.Columns("Costo").Visible = True

        tabProceso = ctlPrepro.devolverPreProcesamientosPara(ctlPrepro.GetPreprocesamientoID)

        dgvPara.DataSource = tabProceso

        dgvPara.ReadOnly = False

        dgvPara.Columns("PreProcesamientoParaID").Visible = False

        dgvPara.Columns("Cantidad").Visible = True
        dgvPara.Columns("Cantidad").HeaderText = "Cantidad"

        dgvPara.Columns("ProductoID").Visible = False
        dgvPara.Columns("ProductoID").HeaderText = "ProductoID"

        dgvPara.Columns("PreProcesamientoID").Visible = False

        dgvPara.Columns("Nombre").Visible = True
        dgvPara.Columns("Nombre").HeaderText = "Producto"
        dgvPara.Columns("Nombre").ReadOnly = True

        dgvPara.Columns("Costo").Visible = True
        dgvPara.Columns("Costo").ReadOnly = True
        dgvPara.Columns("Costo").HeaderText = "Costo Unit"

        dgvPara.Columns("Presentacion").Visible = True
        dgvPara.Columns("Presentacion").ReadOnly = True

        ' A title starting "Ver" disables both tab controls and leaves printing available. Any
        ' other title hides the print button until a save.
        If Me.Text.Substring(0, 3) = "Ver" Then
            Me.TabControl1.Enabled = False
            Me.TabControl2.Enabled = False
            butPrint.Enabled = True
        Else
            butPrint.Visible = False
        End If

        ' Setting the controls above can raise the dirty events hooked by AddDirtyEvent, so the
        ' flag is cleared again at the end.
        is_Dirty = False


    End Sub

    ''' <summary>
    ''' Fills the form fields before it is shown. The warehouse list filled here is filled again by
    ''' the Load handler from the internal-warehouse list.
    ''' </summary>
    Public Sub CargarDatos(ByVal PreprocesamientoID As Integer, ByVal Fecha As String, ByVal Observacion As String, ByVal UsuarioID As Integer, ByVal AlmacenID As Integer)

        _meseroID = UsuarioID

        Dim ctlAlmacen As New ControlConsumoLib.ctlAlmacenes

        If PreprocesamientoID > 0 Then
            PropiedadesGenerales.RellenarComboBox(cboAlmacen, ctlAlmacen.devolverTodosAlmacenes(-1), False, "")
        Else
            PropiedadesGenerales.RellenarComboBox(cboAlmacen, ctlAlmacen.devolverTodosAlmacenes(_meseroID), False, "")
        End If

        ctlPrepro.SetPreprocesamientoID(PreprocesamientoID)
        ' The date arrives as a String and is converted implicitly when it is assigned to the
        ' picker.
        FechaDateTimePicker.Value = Fecha
        ObservacionCuadroDeTexto.Text = Observacion

        _AlmacenID = AlmacenID

        is_Dirty = False
    End Sub

    ''' <summary>
    ''' Opens product search limited to the selected warehouse. The picked product becomes a source
    ''' row with quantity 1 and the cost from the dialog, and then the total is recomputed.
    ''' </summary>
    Private Sub tsbDetalleCompraInsertar_Click(sender As Object, e As EventArgs) Handles tsbDetalleCompraInsertar.Click

        Dim Row As DataRow = tabProducto.NewRow

        Dim frm As New FormBuscarProductos

        frm._desdeVentas = False

        frm._SinPreparacion = False

        frm._AlmacenId = cboAlmacen.SelectedValue

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim aux As DataRow = tabProducto.NewRow

            aux("Cantidad") = 1
            aux("Nombre") = frm.resultadoNombre
            aux("ProductoID") = frm.resultadoID
            aux("Presentacion") = frm.resultadoPresentacion
            aux("Costo") = frm.resultadoCosto

            tabProducto.Rows.Add(aux)

            dgvDe.DataSource = tabProducto

            is_Dirty = True

            recalcularCostoTotal()

        End If

    End Sub

    ''' <summary>
    ''' Sums quantity times unit cost over dgvDe. For example, rows 2×5 and 3×4 give 22, and this is
    ''' the total that Guardar divides among the targets.
    ''' </summary>
    Public Sub recalcularCostoTotal()
        Dim Costo_total As Single = 0
        For i As Integer = 0 To dgvDe.Rows.Count - 1
            Costo_total = Costo_total + (dgvDe.Rows(i).Cells("Cantidad").Value * dgvDe.Rows(i).Cells("Costo").Value)
        Next
        txtCostoTotal.Text = Costo_total
    End Sub

    ''' <summary>
    ''' Adds a target row with no cost and disables this button. Only one target can be added until
    ''' ToolStripButton4 removes a row.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        Dim Row As DataRow = tabProceso.NewRow

        Dim frm As New FormBuscarProductos

        frm._desdeVentas = False

        frm._SinPreparacion = False

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim aux As DataRow = tabProceso.NewRow

            aux("Cantidad") = 1
            aux("Nombre") = frm.resultadoNombre
            aux("ProductoID") = frm.resultadoID
            aux("Presentacion") = frm.resultadoPresentacion

            tabProceso.Rows.Add(aux)

            dgvPara.DataSource = tabProceso

            is_Dirty = True

            ToolStripButton1.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Keystroke filter for grid editing: digits, comma and backspace pass, a period is typed as a
    ''' comma, and any other key is discarded.
    ''' </summary>
    Private Sub CKP(sender As Object, e As KeyPressEventArgs)

        Select Case e.KeyChar
            Case "0"c To "9"c
                Return
            Case ","c
                Return
            Case "."c
                e.KeyChar = ","c
            Case ControlChars.Back
                Return
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub dgvProducto_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvDe.EditingControlShowing

        ' The grid can reuse its editing control, so the handler is removed before it is added.
        ' Without this, CKP would be attached more than once.
        RemoveHandler e.Control.KeyPress, AddressOf CKP

        AddHandler e.Control.KeyPress, AddressOf CKP

    End Sub

    Private Sub dgvProceso_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvPara.EditingControlShowing

        RemoveHandler e.Control.KeyPress, AddressOf CKP

        AddHandler e.Control.KeyPress, AddressOf CKP

    End Sub

    ''' <summary>
    ''' Removes the current source row and recomputes the total so txtCostoTotal matches the
    ''' remaining rows.
    ''' </summary>
    Private Sub tsbDetalleCompraEliminar_Click(sender As Object, e As EventArgs) Handles tsbDetalleCompraEliminar.Click

        If dgvDe.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If

        Dim Fila As Integer = dgvDe.CurrentRow.Index

        Dim Columna As Integer = dgvDe.CurrentCell.ColumnIndex

        If Fila >= 0 Then

            dgvDe.Rows.RemoveAt(Fila)

            recalcularCostoTotal()

        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click

        If dgvPara.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If

        Dim Fila As Integer = dgvPara.CurrentRow.Index

        Dim Columna As Integer = dgvPara.CurrentCell.ColumnIndex

        If Fila >= 0 Then

            ' Removing a target row makes the add button usable again.
            dgvPara.Rows.RemoveAt(Fila)

            ToolStripButton1.Enabled = True

        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    ''' <summary>
    ''' After a cell edit, such as a quantity change, the source total is refreshed.
    ''' </summary>
    Private Sub dgvProducto_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDe.CellEndEdit
        recalcularCostoTotal()
    End Sub

    Private Sub dgvProceso_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPara.CellEndEdit

    End Sub

    ''' <summary>
    ''' Prints both grids one after the other, each with its own title and the record date, and
    ''' shows a wait cursor while printing.
    ''' </summary>
    Private Sub butPrint_Click(sender As Object, e As EventArgs) Handles butPrint.Click
        Me.Cursor = Cursors.WaitCursor
        PrintDGV.Print_DataGridView(dgvDe, "PRE-PROCESAMIENTO DE", FechaDateTimePicker.Value)
        PrintDGV.Print_DataGridView(dgvPara, "PRE-PROCESAMIENTO PARA", FechaDateTimePicker.Value)
        Me.Cursor = Cursors.Default
    End Sub

End Class
