''' <summary>
''' Lists production categories in a read-only grid and opens frmEntCategoriasProduccion as a modal
''' dialog to insert, edit or view one. Deletion goes through the ctlCategoriasProduccion instance
''' held in ctlCat. Every change path ends in loadGrid, which rebinds the grid to a fresh table and
''' updates the record counter. The dialog's mode is carried only by its title text, which the entry
''' form reads when saving, so the title is set before ShowDialog.
''' </summary>
Public Class frmCategoriasProduccion
    Private ReadOnly ctlCat As New ctlCategoriasProduccion
    Private Sub frmCategoriasProduccion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "Categorias Produccion"
        dgvGrilla.BackgroundColor = PropiedadesGenerales.ColorFondo
        Me.BackColor = PropiedadesGenerales.ColorFondo

        ' The grid is bound first because the by-name Columns lookups below only exist once the
        ' DataTable supplies those columns.
        loadGrid()
        dgvGrilla.ReadOnly = True
        dgvGrilla.Columns("CategoriaProduccionID").Visible = False
        dgvGrilla.Columns("CategoriaProduccionID").HeaderText = "CategoriaProduccionID"
        dgvGrilla.Columns("Nombre").Visible = True
        dgvGrilla.Columns("Nombre").HeaderText = "Nombre"

        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)

    End Sub

    Overrides Sub loadGrid()
        Dim resultado As DataTable = ctlCat.devolverCategoriasProduccion("", "")
        dgvGrilla.DataSource = resultado
        ' A Nothing result leaves the grid unbound and shows zero; otherwise the counter shows the
        ' row count, for example 12 rows give "# 12".
        If resultado Is Nothing Then
            BindingNavigatorCountItem.Text = " # 0"
        Else
            BindingNavigatorCountItem.Text = "# " & resultado.Rows.Count
        End If
    End Sub

    Overrides Sub Insertar()
        Dim frm As New frmEntCategoriasProduccion

        frm.Text = "Insertar Categorias Produccion"
        ' Id 0 loads the entry form for a new record; the grid is reloaded whatever the dialog
        ' result, so a cancelled insert still refetches.
        frm.CargarDatos(0)
        frm.ShowDialog()
        loadGrid()
    End Sub

    Overrides Sub Modificar()
        ' Row and column are captured before the dialog opens, with -1 standing for no selection.
        Dim FilaIndex As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        Dim ColumnaElegida As Integer = If(dgvGrilla.CurrentCell Is Nothing, -1, dgvGrilla.CurrentCell.ColumnIndex)
        If FilaIndex >= 0 Then
            Dim frm As New frmEntCategoriasProduccion
            frm.Text = "Modificar Categorias Produccion"
            frm.CargarDatos(dgvGrilla.Rows(FilaIndex).Cells("CategoriaProduccionID").Value)
            frm.ShowDialog()
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                loadGrid()
            End If
            ' Reassigning DataSource in loadGrid moves the current cell, so the row and column
            ' captured before the dialog are selected again.
            dgvGrilla.CurrentCell = dgvGrilla.Rows.Item(FilaIndex).Cells(ColumnaElegida)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Overrides Sub Ver()
        Dim FilaIndex As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        If FilaIndex >= 0 Then
            Dim frm As New frmEntCategoriasProduccion
            frm.Text = "Ver Categorias Produccion"
            frm.CargarDatos(dgvGrilla.Rows(FilaIndex).Cells("CategoriaProduccionID").Value)
            frm.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If

    End Sub

    Overrides Sub Eliminar()
        Dim FilaIndex As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        Dim ColumnaElegida As Integer = If(dgvGrilla.CurrentCell Is Nothing, -1, dgvGrilla.CurrentCell.ColumnIndex)

        If FilaIndex >= 0 Then
            Dim estaSeguro As MsgBoxResult
            estaSeguro = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If estaSeguro = MsgBoxResult.Yes Then
                ' The controller's id is set first because EliminarCategoriaProduccion takes no
                ' argument and works on that stored id.
                ctlCat.SetCategoriaProduccionID(dgvGrilla.Rows(FilaIndex).Cells(0).Value)
                ctlCat.EliminarCategoriaProduccion()
                loadGrid()
                ' After the reload the selection moves to the row above the deleted one, e.g.
                ' deleting row 3 selects row 2; deleting row 0 keeps the grid's default selection.
                If FilaIndex > 0 Then
                    dgvGrilla.CurrentCell = dgvGrilla.Rows.Item(FilaIndex - 1).Cells(ColumnaElegida)
                End If
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

#Region "Atajos"

    Private Sub dgvGrilla_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' Edit takes priority over view when both buttons are visible; if neither is visible the
        ' double-click does nothing.
        If butModificar.Visible = True Then
            Modificar()
        ElseIf butVer.Visible = True Then
            Ver()
        End If
    End Sub

#End Region

End Class
