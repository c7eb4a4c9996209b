' Lists the kitchen observations in a read-only grid and opens the entry dialog to insert, modify
' or view a row. loadGrid fetches a DataTable from the controller, binds it and updates the record
' counter. Insertar, Modificar and Eliminar reload the grid after acting, and Modificar and
' Eliminar then restore a nearby selection by index. The load handler binds the data first, then
' hides the id column and formats the numeric columns.
Imports ControlConsumoLib
Public Class frmObservacionesCocina

    Private ReadOnly ctlObs As New ctlObservacionesCocina
    ''Entidad

    Public _MeseroID As Integer

    Public _TipoUsuarioID As Integer

    Public Overrides Sub loadGrid()

        ' A Nothing table leaves the grid unbound and the counter at " # 0". Otherwise the counter
        ' shows the row count, so 12 rows give "# 12".
        Dim dt As DataTable = ctlObs.devolverObservaciones()

        dgvGrilla.DataSource = dt
        If dt Is Nothing Then
            BindingNavigatorCountItem.Text = " # 0"
        Else
            BindingNavigatorCountItem.Text = "# " & dt.Rows.Count
        End If

    End Sub
    Public Overrides Sub Insertar()
        ' Insertion is refused once the grid holds 45 rows or more, so the user must delete an
        ' observation first.
        If dgvGrilla.RowCount >= 45 Then
            MsgBox("Por favor elimine una observacion para insertar una nueva")
            Exit Sub
        End If

        Dim frm As New frmEntObservacionesCocina
        ' The title begins with "Insertar", which Guardar in the entry form tests. Id 0 and empty
        ' boxes mark a new record.
        frm.Text = "Insertar Observacion"
        frm.CargarDatos(0, 0, "")
        frm.ShowDialog()
        ' The grid reloads after the dialog closes, whether or not anything was saved.
        Me.loadGrid()
    End Sub

    Public Overrides Sub Modificar()
        ' A missing current row or cell becomes -1, so nothing opens without a selection.
        Dim rowindex As Integer = If(Me.dgvGrilla.CurrentRow Is Nothing, -1, Me.dgvGrilla.CurrentRow.Index)
        Dim columnindex As Integer = If(Me.dgvGrilla.CurrentCell Is Nothing, -1, Me.dgvGrilla.CurrentCell.ColumnIndex)
        If rowindex >= 0 Then
            Dim frm As New frmEntObservacionesCocina
            frm.Text = "Modificar"
            ' DBNull cells become 0 or an empty string, because CargarDatos takes an Integer, a
            ' Single and a String.
            frm.CargarDatos(IIf(IsDBNull(dgvGrilla.Rows(rowindex).Cells("ObservacionCocinaID").Value), 0, dgvGrilla.Rows(rowindex).Cells("ObservacionCocinaID").Value), _
                             IIf(IsDBNull(dgvGrilla.Rows(rowindex).Cells("Orden").Value), 0, dgvGrilla.Rows(rowindex).Cells("Orden").Value), _
                             IIf(IsDBNull(dgvGrilla.Rows(rowindex).Cells("Descripcion").Value), "", dgvGrilla.Rows(rowindex).Cells("Descripcion").Value))
            frm.ShowDialog()
            Me.loadGrid()
            ' After reloading, the same row and column indexes are reselected. This assumes the
            ' record keeps its position in the reloaded table.
            dgvGrilla.CurrentCell = dgvGrilla.Rows(rowindex).Cells(columnindex)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Ver()
        Dim rowindex As Integer = If(Me.dgvGrilla.CurrentRow Is Nothing, -1, Me.dgvGrilla.CurrentRow.Index)
        If rowindex >= 0 Then
            Dim frm As New frmEntObservacionesCocina()
            ' Ver opens the same dialog but does not reload the grid afterwards.
            frm.Text = "Ver"
            frm.CargarDatos(IIf(IsDBNull(dgvGrilla.Rows(rowindex).Cells("ObservacionCocinaID").Value), 0, dgvGrilla.Rows(rowindex).Cells("ObservacionCocinaID").Value), _
                         IIf(IsDBNull(dgvGrilla.Rows(rowindex).Cells("Orden").Value), 0, dgvGrilla.Rows(rowindex).Cells("Orden").Value), _
                         IIf(IsDBNull(dgvGrilla.Rows(rowindex).Cells("Descripcion").Value), "", dgvGrilla.Rows(rowindex).Cells("Descripcion").Value))
            frm.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Eliminar()
        Dim rowindex As Integer = If(Me.dgvGrilla.CurrentRow Is Nothing, -1, Me.dgvGrilla.CurrentRow.Index)
        Dim columnindex As Integer = If(Me.dgvGrilla.CurrentCell Is Nothing, -1, Me.dgvGrilla.CurrentCell.ColumnIndex)
        If rowindex >= 0 Then
            Dim elim As MsgBoxResult

            elim = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If elim = MsgBoxResult.Yes Then
                ' The id is read from column index 0, whereas Modificar and Ver read the
                ' ObservacionCocinaID column by name.
                ctlObs.SetObservacionCocinaID(dgvGrilla.Rows(rowindex).Cells(0).Value)
                ctlObs.EliminarObservacion()
                Me.loadGrid()
                ' The selection moves to the row above the deleted one. Deleting the first row
                ' leaves the grid's default selection.
                If rowindex > 0 Then
                    dgvGrilla.CurrentCell = dgvGrilla.Rows(rowindex - 1).Cells(columnindex)
                Else

                End If
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Private Sub dgvGrilla_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' A double-click opens Modificar if its button is visible, otherwise Ver if that button is
        ' visible, and otherwise does nothing.
        If Me.butModificar.Visible Then
            Modificar()
        Else
            If Me.butVer.Visible Then
                Ver()
            End If
        End If
    End Sub

    Private Sub frmObservaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        Me.dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo
        Me.Text = "Observaciones"
        ' loadGrid must run before the column settings below, because the ObservacionCocinaID,
        ' Orden and Descripcion columns come from the bound table.
        Me.loadGrid()
        Me.dgvGrilla.ReadOnly = True

        Me.dgvGrilla.Columns("ObservacionCocinaID").Visible = False
        Me.dgvGrilla.Columns("ObservacionCocinaID").HeaderText = "ObservacionCocinaID"
        Me.dgvGrilla.Columns("Orden").Visible = True
        Me.dgvGrilla.Columns("Orden").HeaderText = "Orden"
        Me.dgvGrilla.Columns("Descripcion").Visible = True
        Me.dgvGrilla.Columns("Descripcion").HeaderText = "Descripcion"

        cargarGrillaPredefinida(Me.dgvGeneral, Me.dgvGrilla)


        With Me.dgvGrilla
            ' Columns whose type name contains "Int" get thousands grouping with no decimals, so
            ' 1234 shows as "1,234" under comma grouping and 0 shows blank. Double and Decimal
            ' columns allow up to two decimals. Single columns match neither branch and keep the
            ' default format.
            For c As Integer = 0 To .ColumnCount - 1
                If Not .Columns(c).ValueType Is Nothing Then

                    If .Columns(c).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(c).DefaultCellStyle.Format = "###,###,###"
                        .Columns(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ElseIf .Columns(c).ValueType.Name = "Double" Or .Columns(c).ValueType.Name = "Decimal" Then
                        .Columns(c).DefaultCellStyle.Format = "###,###,###.##"
                        .Columns(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                End If
            Next
        End With
    End Sub
End Class
