' Lists product types in a read-only grid filled from the controller. Insertar, Modificar and Ver
' each open the entry form, passing it the current row's id, SKU, name and order, or blanks for a
' new record. Insertar and Modificar reload the grid after the dialog closes, whatever its result.
' Eliminar deletes the selected row after a Yes/No prompt and then moves the selection to a nearby
' row. A double-click calls Modificar or Ver, depending on which of those buttons is visible.
Imports ControlConsumoLib

Public Class frmTiposProductosPY

    Private ReadOnly ctlTip As New ControlConsumoLib.ctlTiposProductosPY

    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer

    Private Sub frmTiposProductosPY_Load(sender As Object, e As EventArgs) Handles Me.Load
        Text = "Tipos Productos PY"
        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)
        loadGrid()
        dgvGrilla.ReadOnly = True

        ' The id column stays in the grid while hidden, because Modificar, Ver and Eliminar read
        ' each row's id from it.
        dgvGrilla.Columns("TipoProductoPYid").Visible = False
        dgvGrilla.Columns("TipoProductoPYid").DefaultCellStyle = PropiedadesGenerales.ColumnaMiles.DefaultCellStyle

        dgvGrilla.Columns("SKU").Visible = True
        dgvGrilla.Columns("SKU").HeaderText = "SKU"

        dgvGrilla.Columns("Nombre").Visible = True

        dgvGrilla.Columns("Orden").Visible = True

        dgvGrilla.Columns("Nombre").HeaderText = "Nombre"
        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)

    End Sub

    Public Overrides Sub loadGrid()
        ' The grid is rebound to a fresh table on each call. Filters are turned off first, and the
        ' counter shows the row total, for example "# 12".
        Dim DT As DataTable = ctlTip.devolverTiposProductosPY()
        filterManager.ActivateAllFilters(False)
        dgvGrilla.DataSource = DT
        BindingNavigatorCountItem.Text = "# " & CStr(DT.Rows.Count)
    End Sub

    Public Overrides Sub Insertar()
        Dim ent As New frmEntTiposProductosPY()
        ent.Text = "Insertar Tipos de Gastos"
        ' Zeros and empty strings mark a new record. The id 0 is handed to the entry form's
        ' controller.
        ent.CargarDatos(0, 0, "", "", 0)
        ent.ShowDialog()
        loadGrid()
    End Sub

    Public Overrides Sub Modificar()
        Dim k As Integer
        Dim i As Integer
        If dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        ' The row index and column index are kept so the same cell can be selected again after the
        ' reload below. This assumes row k still exists at that index afterwards.
        k = dgvGrilla.CurrentRow.Index
        i = dgvGrilla.CurrentCell.ColumnIndex
        If k >= 0 Then
            Dim ent As New frmEntTiposProductosPY()
            ent.Text = "Modificar Tipos de Gastos"
            ent.CargarDatos(k, CInt(dgvGrilla.Rows(k).Cells("TipoProductoPYid").Value), CStr(dgvGrilla.Rows(k).Cells("SKU").Value),
                             CStr(dgvGrilla.Rows(k).Cells("Nombre").Value),
                            CInt(dgvGrilla.Rows(k).Cells("Orden").Value))
            ent.ShowDialog()
            loadGrid()
            dgvGrilla.CurrentCell = dgvGrilla.Rows(k).Cells(i)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub


    ''' <summary>
    ''' Opens the same entry form with the row's values but does not reload the grid afterwards.
    ''' </summary>
    Public Overrides Sub Ver()
        Dim k As Integer
        If dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        k = dgvGrilla.CurrentRow.Index
        If k >= 0 Then
            Dim ent As New frmEntTiposProductosPY()
            ent.Text = "Ver Tipos de Gastos"
            ent.CargarDatos(k, CInt(dgvGrilla.Rows(k).Cells("TipoProductoPYid").Value), CStr(dgvGrilla.Rows(k).Cells("SKU").Value),
                        CStr(dgvGrilla.Rows(k).Cells("Nombre").Value),
                        CInt(dgvGrilla.Rows(k).Cells("Orden").Value))
            ent.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Eliminar()
        Dim k As Integer
        Dim i As Integer
        If dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        k = dgvGrilla.CurrentRow.Index
        i = dgvGrilla.CurrentCell.ColumnIndex
        If k >= 0 Then
            Dim rsp As MsgBoxResult
            rsp = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If rsp = MsgBoxResult.Yes Then
                ' The id is read from column 0 here, not by name. This relies on TipoProductoPYid
                ' being the first column.
                ctlTip.SetTipoProductoPYid(CInt(dgvGrilla.Rows(k).Cells(0).Value))
                ctlTip.EliminarTiposProductosPY()
                loadGrid()
                ' After a delete, selection moves up one row in the same column. Deleting row 3
                ' selects row 2. Deleting row 0 selects the new row 0, but only if any rows
                ' remain.
                If k > 0 Then
                    dgvGrilla.CurrentCell = dgvGrilla.Rows(k - 1).Cells(i)
                ElseIf dgvGrilla.Rows.Count > 0 Then
                    dgvGrilla.CurrentCell = dgvGrilla.Rows(0).Cells(i)
                End If
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If

    End Sub

    Private Sub dgvGrilla_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' If neither button is visible, a double-click does nothing.
        If butModificar.Visible Then
            Modificar()
        ElseIf butVer.Visible Then
            Ver()
        End If
    End Sub

End Class
