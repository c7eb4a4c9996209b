''' <summary>
''' A list form that shows every BlackList row in dgvGrilla and opens frmEntBlackList to insert,
''' edit or view a row. Edit, view and delete all act on the grid's current row and take the record
''' ID from that row's cells. The grid is reloaded after inserts, confirmed edits and deletions.
''' </summary>
Public Class frmBlackList
    Inherits FrmAheredar2
    Private ReadOnly ctlBlack As New ctlBlackList
    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer

    Private Sub frmProductosPastillas_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = "Black List"

        ' The grid must be loaded before the column setup, because its columns come from the bound
        ' DataTable.
        loadGrid()

        dgvGrilla.ReadOnly = True

        ' The ID column stays bound but hidden, because Modificar, Ver and Eliminar read it from
        ' the row.
        dgvGrilla.Columns.Item("BlackListID").Visible = False
        dgvGrilla.Columns.Item("BlackListID").HeaderText = "BlackListID"

        dgvGrilla.Columns.Item("Observacion").Visible = True
        dgvGrilla.Columns.Item("Observacion").HeaderText = "Observacion"

        dgvGrilla.Columns.Item("NIT").Visible = True
        dgvGrilla.Columns.Item("NIT").HeaderText = "Nit"

        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)
    End Sub
    Public Overrides Sub loadGrid()
        Dim dtProducto As DataTable

        dtProducto = ctlBlack.devolverBlackList("", "")
        dgvGrilla.DataSource = dtProducto

        ' A Nothing result shows the count as " # 0".
        If dtProducto Is Nothing Then
            BindingNavigatorCountItem.Text = " # 0"
        Else
            BindingNavigatorCountItem.Text = "# " & CStr(dtProducto.Rows.Count)
        End If
    End Sub
    Public Overrides Sub Insertar()
        Dim frm As New frmEntBlackList

        frm.Text = "Insertar Black List "
        ' ID 0 leaves the entry fields empty and makes the later save an insert.
        frm.CargarDatos(0)
        frm.ShowDialog()

        ' Reloads whatever the dialog result is.
        loadGrid()
    End Sub
    Public Overrides Sub Modificar()
        Dim iFIla As Integer
        Dim itemp As Integer

        ' An iFIla of -1 stands for "no row selected".
        If dgvGrilla.CurrentRow Is Nothing Then
            iFIla = -1
        Else
            iFIla = dgvGrilla.CurrentRow.Index
            ' The column is remembered so the same cell can be reselected after the reload.
            itemp = dgvGrilla.CurrentCell.ColumnIndex
        End If

        If iFIla >= 0 Then
            Dim mVentas As New frmEntBlackList

            mVentas.Text = "Modificar Black List"
            ' The title is set before showing the dialog because frmEntBlackList.Guardar picks its
            ' save mode from the "Modificar" prefix.
            mVentas.CargarDatos(dgvGrilla.Rows(iFIla).Cells("BlackListID").Value)
            mVentas.ShowDialog()

            ' Reloads only when the entry form reports OK.
            If mVentas.DialogResult = Windows.Forms.DialogResult.OK Then loadGrid()

            ' Reselects by row index, so after a reload it points at whichever row now sits at
            ' that position.
            dgvGrilla.CurrentCell = dgvGrilla.Rows(iFIla).Cells(itemp)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Public Overrides Sub Ver()
        Dim iFIla As Integer

        If dgvGrilla.CurrentRow Is Nothing Then
            iFIla = -1
        Else
            iFIla = dgvGrilla.CurrentRow.Index
        End If

        If iFIla >= 0 Then
            Dim mVentas As New frmEntBlackList

            mVentas.Text = "Ver Black List "
            mVentas.CargarDatos(dgvGrilla.Rows(iFIla).Cells("BlackListID").Value)
            ' The form opens in view mode with only the observation box disabled.
            mVentas.deshabilitarComponete()
            mVentas.ShowDialog()

        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Public Overrides Sub Eliminar()
        Dim iFIla As Integer
        Dim iRespuesta As Integer
        Dim itemp As Integer

        If dgvGrilla.CurrentRow Is Nothing Then
            iFIla = -1
        Else
            iFIla = dgvGrilla.CurrentRow.Index
            itemp = dgvGrilla.CurrentCell.ColumnIndex
        End If

        If iFIla >= 0 Then
            iRespuesta = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If iRespuesta = MsgBoxResult.Yes Then
                ' Cells(0) holds BlackListID because Devolver selects that column first.
                ctlBlack.setBlackList(dgvGrilla.Rows(iFIla).Cells(0).Value)
                ctlBlack.EliminarBlackList()

                loadGrid()
                ' After the reload the cursor moves to the preceding row. For example, deleting
                ' row 3 selects row 2. Deleting row 0 leaves the default selection.
                If iFIla > 0 Then dgvGrilla.CurrentCell = dgvGrilla.Rows(iFIla - 1).Cells(itemp)
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Private Sub dgvGrilla_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' A double-click edits when the edit button is visible and otherwise views.
        If butModificar.Visible Then
            Modificar()
        ElseIf butVer.Visible Then
            Ver()
        End If
    End Sub
End Class
