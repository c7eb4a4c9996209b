' Edits one salon (its name, account printer and invoice printer) together with three grids of
' rows linked to it: printer categories, warehouse categories and salon categories. The mode comes
' from the window title prefix: "Insertar", "Modificar" or "Ver". CargarDatos sets the salon id on
' ctlSal first, and every grid query and child dialog then reads that id back through GetSalonId.
' Each "insert child" handler saves the salon first while the title still says "Insertar", so the
' child row gets an id to point at, and it switches the title so the salon is not saved twice.
' After any child dialog or deletion, the affected grid is re-bound from a fresh query.
Imports ControlConsumoLib.clsGenerales

Public Class frmEntSalones
    Private ReadOnly ctlSal As New ControlConsumoLib.ctlSalones
    Private ReadOnly ctlcatImp As New ControlConsumoLib.ctlCategorias_Impresoras
    Private ReadOnly ctlcatAlma As New ControlConsumoLib.ctlCategorias_Almacenes
    Private ReadOnly ctlcatSal As New ControlConsumoLib.ctlCategorias_Salones

    Overrides Sub Guardar()
        Try
            ' The flag is cleared on every path, even when the title matches neither prefix and
            ' nothing is saved.
            is_Dirty = False
            ' The "Modificar" test runs before the "Insertar" test. The Insertar branch renames
            ' the title to "Modificar" only after this test has already failed, so each call saves
            ' at most once.
            If Me.Text.Substring(0, 9) = "Modificar" Then
                ctlSal.GuardarSalon(NombreCuadroDeTexto.Text, Me.cboImpresoraCuenta.Text, Me.cboFactura.Text)
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
            ' In insert mode the title is switched before saving. That way anything that later
            ' reads the title treats the salon as existing.
            If Me.Text.Substring(0, 8) = "Insertar" Then
                Me.Text = "Modificar"
                ctlSal.GuardarSalon(NombreCuadroDeTexto.Text, Me.cboImpresoraCuenta.Text, Me.cboFactura.Text)
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ge As System.Exception
            MsgBox(ge.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Any failure while listing printers is swallowed. The grid colours below are still applied
    ''' because they sit outside the Try.
    ''' </summary>
    Private Sub frmEntSalones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ModificarBindingNavigator()
            ' Only the account printer list gets a blank first entry, so that printer can be left
            ' empty. The invoice list offers installed printers only.
            Me.cboImpresoraCuenta.Items.Add("")
            For Each impresora As String In Printing.PrinterSettings.InstalledPrinters
                Me.cboImpresoraCuenta.Items.Add(impresora)
                Me.cboFactura.Items.Add(impresora)
            Next
            AddDirtyEvent(Me)
        Catch ex As Exception

        End Try

        dgvCategorias_Salones.BackgroundColor = PropiedadesGenerales.ColorFondo
        dgvCategorias_Impresorass.BackgroundColor = PropiedadesGenerales.ColorFondo
        dgvCategorias_Almacenes.BackgroundColor = PropiedadesGenerales.ColorFondo

    End Sub

    ''' <summary>
    ''' The salon id must be set before LlenarClase and the three grid queries, because all of them
    ''' read it back through GetSalonId.
    ''' </summary>
    Public Sub CargarDatos(ByVal SalonId As Integer)

        ctlSal.SetSalonId(SalonId)
        Dim clsSal As ControlConsumoLib.clsSalones
        clsSal = ctlSal.LlenarClase
        NombreCuadroDeTexto.Text = clsSal._Nombre
        ' The name box is given the id of the salon being edited, presumably so it is not compared
        ' against itself.
        NombreCuadroDeTexto.EsUnicoID = SalonId
        cboImpresoraCuenta.Text = clsSal._ImpresoraCuenta
        cboFactura.Text = clsSal._ImpresoraFactura
        dgvCategorias_Impresorass.DataSource = ctlcatImp.devolverCategorias_Impresoras(ctlSal.GetSalonId)
        dgvCategorias_Almacenes.DataSource = ctlcatAlma.devolverCategorias_Almacenes(ctlSal.GetSalonId)
        dgvCategorias_Salones.DataSource = ctlcatSal.devolverCategorias_Salones(ctlSal.GetSalonId)
        ' In view mode the whole tab control is disabled, so none of the child grids or their
        ' toolbars can be used.
        If Me.Text.Substring(0, 3) = "Ver" Then
            Me.TabControl1.Enabled = False
        End If

        ' Columns are looked up by name, so each name must match a column returned by the matching
        ' devolver query, or the indexer throws.
        dgvCategorias_Salones.Columns("categoriaSalonID").Visible = False

        dgvCategorias_Impresorass.Columns("categoriaImpresoraID").Visible = False

        dgvCategorias_Impresorass.Columns("categoriaImpresoraID").HeaderText = "categoriaImpresoraID"
        dgvCategorias_Impresorass.Columns("Categoria").Visible = True
        dgvCategorias_Impresorass.Columns("Categoria").HeaderText = "Categoria"
        dgvCategorias_Impresorass.Columns("Impresoras").Visible = True
        dgvCategorias_Impresorass.Columns("Impresoras").HeaderText = "Impresoras"

        dgvCategorias_Almacenes.Columns("categoriaAlmacenID").Visible = False
        dgvCategorias_Almacenes.Columns("categoriaAlmacenID").HeaderText = "categoriaAlmacenID"
        dgvCategorias_Almacenes.Columns("Categoria").Visible = True
        dgvCategorias_Almacenes.Columns("Categoria").HeaderText = "Categoria"
        dgvCategorias_Almacenes.Columns("Almacenes").Visible = True
        dgvCategorias_Almacenes.Columns("Almacenes").HeaderText = "Almacen"

    End Sub
    ''' <summary>
    ''' If the salon has not been saved yet, it is saved here and the title becomes "Modificar". The
    ''' name box then takes the new id, and the child dialog receives a real salon id.
    ''' </summary>
    Private Sub tsbDetalleCompraInsertar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDetalleCompraInsertar.Click
        is_Dirty = False
        If Me.Text.Substring(0, 8) = "Insertar" Then
            Me.Text = "Modificar"
            ctlSal.GuardarSalon(NombreCuadroDeTexto.Text, Me.cboImpresoraCuenta.Text, Me.cboFactura.Text)
            NombreCuadroDeTexto.EsUnicoID = ctlSal.GetSalonId
        End If
        Dim frmCat As New frmCategorias_Impresoras1()
        frmCat.Text = "Insertar Categoria Impresora"
        ' Passing 0 as the category id opens the dialog for a new row. The two empty strings leave
        ' its fields blank.
        frmCat.CargarDatos(0, ctlSal.GetSalonId, "", "")
        frmCat.ShowDialog()
        ' The grid is re-queried whether the dialog was confirmed or cancelled.
        dgvCategorias_Impresorass.DataSource = ctlcatImp.devolverCategorias_Impresoras(ctlSal.GetSalonId)
    End Sub

    Private Sub tsbDetalleCompraEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDetalleCompraEliminar.Click
        ' With no current row the index becomes -1, which the check below turns into the "select a
        ' cell" message. With no current cell the column defaults to 0.
        Dim filaAEliminar As Integer = If(dgvCategorias_Impresorass.CurrentRow Is Nothing, -1, dgvCategorias_Impresorass.CurrentRow.Index)
        Dim cellAEliminar As Integer = If(dgvCategorias_Impresorass.CurrentCell Is Nothing, 0, dgvCategorias_Impresorass.CurrentCell.ColumnIndex)
        If Not filaAEliminar < 0 Then
            Dim result As MsgBoxResult = MsgBox("Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If result = MsgBoxResult.Yes Then
                ' The id is read from cell 0, so the hidden categoriaImpresoraID column must stay
                ' first in the data source.
                ctlcatImp.SetcategoriaImpresoraID(dgvCategorias_Impresorass.Rows(filaAEliminar).Cells(0).Value)
                ctlcatImp.EliminarCategorias_Impresoras()
                ' The cursor moves to the row above, in the same column. For example, deleting row
                ' 3 with column 2 selected lands on row 2, column 2. Deleting row 0 leaves the
                ' selection where the grid puts it.
                If filaAEliminar > 0 Then
                    dgvCategorias_Impresorass.CurrentCell = dgvCategorias_Impresorass.Rows(filaAEliminar - 1).Cells(cellAEliminar)
                Else
                End If
            End If

        Else
            MsgBox("Seleccione alguna celda")
        End If
        ' The grid is re-bound on every path, including a cancelled confirmation or no selection.
        dgvCategorias_Impresorass.DataSource = ctlcatImp.devolverCategorias_Impresoras(ctlSal.GetSalonId)
    End Sub

    Private Sub tsDetalleCompra_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsDetalleCompra.ItemClicked

    End Sub
    ''' <summary>
    ''' Opens the printer category dialog prefilled from the current row, then refreshes the grid. A
    ''' DBNull id becomes 0. A DBNull Categoria becomes 0 and reaches the dialog as "0", and a
    ''' DBNull Impresoras becomes "".
    ''' </summary>
    Private Sub ModificarCategorias_Impresoras()
        Dim filaAEliminar As Integer = If(dgvCategorias_Impresorass.CurrentRow Is Nothing, -1, dgvCategorias_Impresorass.CurrentRow.Index)
        Dim cellAEliminar As Integer = If(dgvCategorias_Impresorass.CurrentCell Is Nothing, 0, dgvCategorias_Impresorass.CurrentCell.ColumnIndex)
        Dim frmCat As New frmCategorias_Impresoras1
        frmCat.Text = "Modificar Categoria Impresora"
        If Not filaAEliminar < 0 Then
            ' The salon id passed in is the one loaded by CargarDatos or assigned by an earlier
            ' insert.
            frmCat.CargarDatos(IIf(IsDBNull(dgvCategorias_Impresorass.Rows(filaAEliminar).Cells("categoriaImpresoraID").Value), 0, dgvCategorias_Impresorass.Rows(filaAEliminar).Cells("categoriaImpresoraID").Value), ctlSal.GetSalonId, CStr(IIf(IsDBNull(dgvCategorias_Impresorass.Rows(filaAEliminar).Cells("Categoria").Value), 0, dgvCategorias_Impresorass.Rows(filaAEliminar).Cells("Categoria").Value)), CStr(IIf(IsDBNull(dgvCategorias_Impresorass.Rows(filaAEliminar).Cells("Impresoras").Value), "", dgvCategorias_Impresorass.Rows(filaAEliminar).Cells("Impresoras").Value)))
            frmCat.ShowDialog()
            dgvCategorias_Impresorass.DataSource = ctlcatImp.devolverCategorias_Impresoras(ctlSal.GetSalonId)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    ''' <summary>
    ''' This follows the same pattern as the printer version, but a DBNull Categoria becomes "" here
    ''' rather than "0".
    ''' </summary>
    Private Sub ModificarCategorias_Almacenes()
        Dim filaAEliminar As Integer = If(dgvCategorias_Almacenes.CurrentRow Is Nothing, -1, dgvCategorias_Almacenes.CurrentRow.Index)
        Dim cellAEliminar As Integer = If(dgvCategorias_Almacenes.CurrentCell Is Nothing, 0, dgvCategorias_Almacenes.CurrentCell.ColumnIndex)
        Dim frmCat As New frmCategorias_Almacen
        frmCat.Text = "Modificar Categoria Almacenes"
        If Not filaAEliminar < 0 Then
            frmCat.CargarDatos(IIf(IsDBNull(dgvCategorias_Almacenes.Rows(filaAEliminar).Cells("categoriaAlmacenID").Value), 0, dgvCategorias_Almacenes.Rows(filaAEliminar).Cells("categoriaAlmacenID").Value), ctlSal.GetSalonId, CStr(IIf(IsDBNull(dgvCategorias_Almacenes.Rows(filaAEliminar).Cells("Categoria").Value), "", dgvCategorias_Almacenes.Rows(filaAEliminar).Cells("Categoria").Value)), CStr(IIf(IsDBNull(dgvCategorias_Almacenes.Rows(filaAEliminar).Cells("Almacenes").Value), "", dgvCategorias_Almacenes.Rows(filaAEliminar).Cells("Almacenes").Value)))
            frmCat.ShowDialog()
            dgvCategorias_Almacenes.DataSource = ctlcatAlma.devolverCategorias_Almacenes(ctlSal.GetSalonId)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    ''' <summary>
    ''' The toolbar button and a double-click on the grid both go through the same edit routine.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ModificarCategorias_Impresoras()
    End Sub

    Private Sub dgvCategorias_Impresorass_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvCategorias_Impresorass.MouseDoubleClick
        ModificarCategorias_Impresoras()
    End Sub

    ''' <summary>
    ''' Lets the user pick a waiter. Only when the returned id is positive does it set ResponsableID
    ''' to that waiter on every Mesas row whose salonID is this salon.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim FrmSel As New frmSeleccionarMesero
        FrmSel.ShowDialog()
        If FrmSel._MeseroID > 0 Then
            ' The column value and the filter are built by string concatenation. Both ids are
            ' integers, so they appear as plain numbers, for example "ResponsableID=7" and
            ' "salonID=3".
            ControlConsumoLib.BD.ConsultaModificar("  Mesas", "ResponsableID=" & FrmSel._MeseroID, "salonID=" & ctlSal.GetSalonId)
        End If

    End Sub

    ''' <summary>
    ''' This mirrors the printer insert: the salon is saved first when still in insert mode, so the
    ''' new warehouse category has a salon id.
    ''' </summary>
    Private Sub tbsAlamacenesInsertar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbsAlamacenesInsertar.Click
        is_Dirty = False
        If Me.Text.Substring(0, 8) = "Insertar" Then
            Me.Text = "Modificar"
            ctlSal.GuardarSalon(NombreCuadroDeTexto.Text, Me.cboImpresoraCuenta.Text, Me.cboFactura.Text)
            NombreCuadroDeTexto.EsUnicoID = ctlSal.GetSalonId
        End If
        Dim frmCat As New frmCategorias_Almacen()
        frmCat.Text = "Insertar Categoria Almacen"
        ' The last argument is 0 here, where the printer insert passes "". Each value goes to its
        ' own dialog's CargarDatos.
        frmCat.CargarDatos(0, ctlSal.GetSalonId, "", 0)
        frmCat.ShowDialog()
        dgvCategorias_Almacenes.DataSource = ctlcatAlma.devolverCategorias_Almacenes(ctlSal.GetSalonId)
    End Sub

    Private Sub tbsalmacenesModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbsalmacenesModificar.Click
        ModificarCategorias_Almacenes()
    End Sub

    ''' <summary>
    ''' A double-click anywhere on the grid edits the current row, which may not be the row under
    ''' the pointer.
    ''' </summary>
    Private Sub dgvCategorias_Almacenes_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvCategorias_Almacenes.MouseDoubleClick
        ModificarCategorias_Almacenes()
    End Sub

    Private Sub tbsAlmacenesEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbsAlmacenesEliminar.Click
        Dim filaAEliminar As Integer = If(dgvCategorias_Almacenes.CurrentRow Is Nothing, -1, dgvCategorias_Almacenes.CurrentRow.Index)
        Dim cellAEliminar As Integer = If(dgvCategorias_Almacenes.CurrentCell Is Nothing, 0, dgvCategorias_Almacenes.CurrentCell.ColumnIndex)
        If Not filaAEliminar < 0 Then
            Dim result As MsgBoxResult = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If result = MsgBoxResult.Yes Then
                ' As with printers, the id comes from cell 0, so categoriaAlmacenID has to remain
                ' the first column.
                ctlcatAlma.SetcategoriaAlmacenID(dgvCategorias_Almacenes.Rows(filaAEliminar).Cells(0).Value)
                ctlcatAlma.EliminarCategorias_Almacenes()
                If filaAEliminar > 0 Then
                    dgvCategorias_Almacenes.CurrentCell = dgvCategorias_Almacenes.Rows(filaAEliminar - 1).Cells(cellAEliminar)
                Else
                End If
            End If

        Else
            MsgBox("Seleccione alguna celda")
        End If
        ' The refresh runs even when nothing was deleted.
        dgvCategorias_Almacenes.DataSource = ctlcatAlma.devolverCategorias_Almacenes(ctlSal.GetSalonId)
    End Sub

    ''' <summary>
    ''' Saves the salon first if needed, then opens an empty salon category dialog. The 0 id means a
    ''' new row and the "" leaves its field blank.
    ''' </summary>
    Private Sub tsbInseertarCategoria_salon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbInseertarCategoria_salon.Click
        is_Dirty = False
        If Me.Text.Substring(0, 8) = "Insertar" Then
            Me.Text = "Modificar"
            ctlSal.GuardarSalon(NombreCuadroDeTexto.Text, Me.cboImpresoraCuenta.Text, Me.cboFactura.Text)
            NombreCuadroDeTexto.EsUnicoID = ctlSal.GetSalonId
        End If
        Dim frmCat As New frmCategoriasSalones()
        frmCat.Text = "Insertar Categoria Salon"
        frmCat.CargarDatos(0, ctlSal.GetSalonId, "")
        frmCat.ShowDialog()
        dgvCategorias_Salones.DataSource = ctlcatSal.devolverCategorias_Salones(ctlSal.GetSalonId)
    End Sub

    ''' <summary>
    ''' Uses the same delete flow as the other two grids. It needs a current row and a Yes answer,
    ''' takes the id from cell 0 and moves the cursor to the row above when there is one.
    ''' </summary>
    Private Sub tsbEliminarCategoria_salon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminarCategoria_salon.Click
        Dim filaAEliminar As Integer = If(dgvCategorias_Salones.CurrentRow Is Nothing, -1, dgvCategorias_Salones.CurrentRow.Index)
        Dim cellAEliminar As Integer = If(dgvCategorias_Salones.CurrentCell Is Nothing, 0, dgvCategorias_Salones.CurrentCell.ColumnIndex)
        If Not filaAEliminar < 0 Then
            Dim result As MsgBoxResult = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If result = MsgBoxResult.Yes Then
                ctlcatSal.SetCategoriaSalonID(dgvCategorias_Salones.Rows(filaAEliminar).Cells(0).Value)
                ctlcatSal.EliminarCategorias_Salones()
                If filaAEliminar > 0 Then
                    dgvCategorias_Salones.CurrentCell = dgvCategorias_Salones.Rows(filaAEliminar - 1).Cells(cellAEliminar)
                Else
                End If
            End If

        Else
            MsgBox("Seleccione alguna celda")
        End If
        ' Re-querying by the salon id drops the deleted row and reflects any other changes.
        dgvCategorias_Salones.DataSource = ctlcatSal.devolverCategorias_Salones(ctlSal.GetSalonId)
    End Sub


End Class
