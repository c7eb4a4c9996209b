''' <summary>
''' Shows error types in a read-only grid and runs the insert, edit, view and delete actions for
''' them. loadGrid fetches the table from ctlTiposErrores and updates the count label. Insertar,
''' Modificar and Ver open frmEntTiposErrores with values taken from the selected row, and the
''' insert and edit paths reload the grid after the dialog closes. Eliminar sets the row's ID on
''' ctlDesc before calling the delete, so that order matters.
''' </summary>
Public Class frmTiposErrores
    Private ReadOnly ctlDesc As New ControlConsumoLib.ctlTiposErrores

    Private Sub frmTiposErrores_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo

        ' Runs before the column setup below, because the TipoErrorID, Descripcion and Activo
        ' columns exist only once the table is bound.
        loadGrid()

        dgvGrilla.ReadOnly = True
        dgvGrilla.Columns("TipoErrorID").Visible = False
        dgvGrilla.Columns("TipoErrorID").HeaderText = "TipoErrorID"
        dgvGrilla.Columns("Descripcion").Visible = True
        dgvGrilla.Columns("Descripcion").HeaderText = "Descripcion"
        dgvGrilla.Columns("Activo").Visible = True
        dgvGrilla.Columns("Activo").HeaderText = "Activo"
        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)

        ' ValueType can be Nothing, hence the check. Types whose name contains "Int" get a grouped
        ' whole-number format. Double and Decimal get up to two decimals. Because every
        ' placeholder is #, a 0 shows as an empty cell, and 1234567 shows as 1,234,567 under a
        ' comma-grouping culture.
        With dgvGrilla
            For index = 0 To .ColumnCount - 1
                If Not (.Columns(index).ValueType Is Nothing) Then
                    If (.Columns(index).ValueType.Name.ToString.Contains("Int")) Then
                        .Columns(index).DefaultCellStyle.Format = "###,###,###"
                        .Columns(index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Else

                        If .Columns(index).ValueType.Name = "Double" Or .Columns(index).ValueType.Name = "Decimal" Then
                            .Columns(index).DefaultCellStyle.Format = "###,###,###.##"
                            .Columns(index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        End If
                    End If
                End If
            Next
        End With
    End Sub
    Private Sub dgvGrilla_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' Opens the edit dialog when editing is offered, otherwise view mode. If neither button is
        ' visible, nothing happens.
        If butModificar.Visible = True Then
            Modificar()
        ElseIf butVer.Visible = True Then
            Ver()
        End If
    End Sub
    Public Overrides Sub loadGrid()
        Dim Tabla As DataTable = ctlDesc.DevolverTiposErrores()
        dgvGrilla.DataSource = Tabla
        If Tabla Is Nothing Then
            BindingNavigatorCountItem.Text = " # 0"
        Else
            BindingNavigatorCountItem.Text = "# " & Tabla.Rows.Count
        End If
    End Sub
    Public Overrides Sub Insertar()
        Dim ent As New frmEntTiposErrores
        ent.Text = "Insertar"
        ' A new record starts with ID 0, an empty description and active set to True. The grid is
        ' reloaded whatever the dialog result.
        ent.CargarDatos(0, "", True)
        ent.ShowDialog()
        loadGrid()
    End Sub
    Public Overrides Sub Modificar()
        Try
            ' With no selected row, CurrentRow is Nothing, and the exception is absorbed by the
            ' empty Catch.
            Dim fila As Integer = dgvGrilla.CurrentRow.Index
            Dim columna As Integer = dgvGrilla.CurrentCell.ColumnIndex
            If fila >= 0 Then
                Dim ent As New frmEntTiposErrores
                ent.Text = "Modificar"
                ' DBNull cells fall back to 0, an empty string and True before they reach
                ' CargarDatos.
                ent.CargarDatos(If(IsDBNull(dgvGrilla.Rows(fila).Cells("TipoErrorID").Value), 0, dgvGrilla.Rows(fila).Cells("TipoErrorID").Value), If(IsDBNull(dgvGrilla.Rows(fila).Cells("Descripcion").Value), "", dgvGrilla.Rows(fila).Cells("Descripcion").Value), If(IsDBNull(dgvGrilla.Rows(fila).Cells("Activo").Value), True, dgvGrilla.Rows(fila).Cells("Activo").Value))
                ent.ShowDialog()
                loadGrid()
                ' Restores the selection to the same row index and column after the reload.
                dgvGrilla.CurrentCell = dgvGrilla.Rows(fila).Cells(columna)

            Else
                MsgBox("Seleccione alguna celda")
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Overrides Sub Ver()
        ' A missing selection becomes -1 here, so the message is shown instead of an exception
        ' being raised.
        Dim fila As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)

        If fila >= 0 Then
            Dim ent As New frmEntTiposErrores
            ent.Text = "Ver"
            ent.CargarDatos(If(IsDBNull(dgvGrilla.Rows(fila).Cells("TipoErrorID").Value), 0, dgvGrilla.Rows(fila).Cells("TipoErrorID").Value), If(IsDBNull(dgvGrilla.Rows(fila).Cells("Descripcion").Value), "", dgvGrilla.Rows(fila).Cells("Descripcion").Value), If(IsDBNull(dgvGrilla.Rows(fila).Cells("Activo").Value), True, dgvGrilla.Rows(fila).Cells("Activo").Value))
            ent.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Public Overrides Sub Eliminar()
        Dim fila As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        Dim columna As Integer = If(dgvGrilla.CurrentCell Is Nothing, 0, dgvGrilla.CurrentCell.ColumnIndex)
        If fila >= 0 Then
            Dim result As MsgBoxResult = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If result = MsgBoxResult.Yes Then
                ' The ID is read from column 0, not by column name.
                ctlDesc.SetTipoErrorID(dgvGrilla.Rows(fila).Cells(0).Value)
                ctlDesc.EliminarTiposErrores()
                loadGrid()
                ' After the delete, the selection moves to the row above. When row 0 was deleted,
                ' the grid keeps its default selection.
                If (fila > 0) Then
                    dgvGrilla.CurrentCell = dgvGrilla.Rows(fila - 1).Cells(columna)
                Else
                End If
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
End Class
