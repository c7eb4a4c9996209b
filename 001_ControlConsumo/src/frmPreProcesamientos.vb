''' <summary>
''' Lists pre-processing records in a read-only grid and routes insert, view, modify and delete
''' through a modal entry form or the library controller. loadGrid fetches every record with empty
''' filters and binds it, and each action that changes data calls it again afterwards so the grid
''' and its row counter stay current. _meseroID is passed as the user for new records, and for
''' existing rows that have a user, so the caller must set it before actions run. Modify and delete
''' buttons are hidden on load, and double-clicking a row opens the view form.
''' </summary>
Public Class frmPreProcesamientos
    Inherits ControlConsumo.FrmAheredar2

    ''' <summary>
    ''' One controller instance serves both the listing in loadGrid and the deletion in Eliminar.
    ''' </summary>
    Private ReadOnly ctlPreProcesamientos As New ControlConsumoLib.ctlPreProcesamientos
    Public _meseroID As Integer = 0
    Public _TipoUsuarioID As Integer = 0
    Private Sub frmPreProcesamientos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo

        Me.Text = "PreProcesamientos"

        ' The grid must be bound first, because the column settings below look up columns by name
        ' in the bound table.
        loadGrid()


        Me.dgvGrilla.ReadOnly = True
        dgvGrilla.Columns.Item("PreprocesamientoID").Visible = False
        dgvGrilla.Columns.Item("PreprocesamientoID").HeaderText = "PreprocesamientoID"
        dgvGrilla.Columns.Item("Fecha").Visible = True
        dgvGrilla.Columns.Item("Fecha").HeaderText = "Fecha"
        dgvGrilla.Columns.Item("Observacion").Visible = True
        dgvGrilla.Columns.Item("Observacion").HeaderText = "Observacion"
        dgvGrilla.Columns.Item("UsuarioID").Visible = False
        dgvGrilla.Columns.Item("UsuarioID").HeaderText = "UsuarioID"
        dgvGrilla.Columns.Item("AlmacenID").Visible = False

        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)

        With Me.dgvGrilla
            For i = 0 To .ColumnCount - 1


                ' Columns with no value type keep default formatting. Any type whose name contains
                ' Int (Int16, Int32, Int64 and unsigned variants) gets grouped whole numbers, so
                ' 1234567 shows as 1,234,567 under an English culture, while zero renders as an
                ' empty cell because every placeholder is #.
                If Not .Columns(i).ValueType Is Nothing Then
                    If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###"
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                    ' Double and Decimal keep at most two decimals: 1234.567 shows as 1,234.57,
                    ' and 5 shows as 5 with no decimal point.
                    ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###.##"
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                End If
            Next

        End With
        Me.butModificar.Visible = False
        Me.butEliminar.Visible = False
    End Sub
    Public Overrides Sub loadGrid()
        Dim ds As DataTable
        ' Both filters are empty strings. The result may be Nothing, in which case the counter
        ' shows zero.
        ds = ctlPreProcesamientos.devolverPreProcesamientos("", "")
        Me.dgvGrilla.DataSource = ds
        If ds Is Nothing Then
            Me.BindingNavigatorCountItem.Text = " # 0"
        Else
            Me.BindingNavigatorCountItem.Text = "# " & ds.Rows.Count
        End If

    End Sub
    Public Overrides Sub Insertar()
        Dim frmEnt As New frmEntPreProcesamientos
        frmEnt.Text = "Insertar PreProcesamientos"
        ' A new record starts with ID 0, the current time, an empty observation, the current user
        ' and warehouse 1.
        frmEnt.CargarDatos(0, Now, "", _meseroID, 1)

        frmEnt.ShowDialog()

        ' The grid reloads after the dialog closes, whether or not anything was saved.
        Me.loadGrid()
    End Sub

    Public Overrides Sub Modificar()
        ' Row and column are remembered so the same cell can be selected again after the reload.
        Dim i As Integer = Me.dgvGrilla.CurrentRow.Index
        Dim Ic As Integer = Me.dgvGrilla.CurrentCell.ColumnIndex
        If i >= 0 Then
            Dim frmEnt As New frmEntPreProcesamientos
            frmEnt.Text = "Modificar"
            ' Each DBNull cell falls back to a default (0, Now or an empty string). The row's own
            ' UsuarioID is never passed: it becomes _meseroID when present and 0 when null.
            frmEnt.CargarDatos(If(IsDBNull(dgvGrilla.Rows(i).Cells("PreprocesamientoID").Value), 0, dgvGrilla.Rows(i).Cells("PreprocesamientoID").Value), If(IsDBNull(dgvGrilla.Rows(i).Cells("Fecha").Value), Now, dgvGrilla.Rows(i).Cells("Fecha").Value), If(IsDBNull(dgvGrilla.Rows(i).Cells("Observacion").Value), "", dgvGrilla.Rows(i).Cells("Observacion").Value), If(IsDBNull(dgvGrilla.Rows(i).Cells("UsuarioID").Value), 0, _meseroID), If(IsDBNull(dgvGrilla.Rows(i).Cells("AlmacenID").Value), 0, dgvGrilla.Rows(i).Cells("AlmacenID").Value))

            frmEnt.ShowDialog()
            Me.loadGrid()

            ' Selection is restored by index, which assumes the reloaded rows keep their order.
            Me.dgvGrilla.CurrentCell = Me.dgvGrilla.Rows(i).Cells(Ic)
        Else
            MsgBox("Seleccione alguna celda")
        End If

    End Sub
    Public Overrides Sub Ver()
        If Me.dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        Dim i As Integer = Me.dgvGrilla.CurrentRow.Index
        If i >= 0 Then
            Dim frmEnt As New frmEntPreProcesamientos()
            frmEnt.Text = "Ver PreProcesamientos"
            frmEnt.CargarDatos(If(IsDBNull(dgvGrilla.Rows(i).Cells("PreprocesamientoID").Value), 0, dgvGrilla.Rows(i).Cells("PreprocesamientoID").Value), If(IsDBNull(dgvGrilla.Rows(i).Cells("Fecha").Value), Now, dgvGrilla.Rows(i).Cells("Fecha").Value), If(IsDBNull(dgvGrilla.Rows(i).Cells("Observacion").Value), "", dgvGrilla.Rows(i).Cells("Observacion").Value), If(IsDBNull(dgvGrilla.Rows(i).Cells("UsuarioID").Value), 0, _meseroID), If(IsDBNull(dgvGrilla.Rows(i).Cells("AlmacenID").Value), 0, dgvGrilla.Rows(i).Cells("AlmacenID").Value))

            ' Unlike insert and modify, the grid is not reloaded after this dialog closes.
            frmEnt.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If

    End Sub

    Public Overrides Sub Eliminar()
        Dim i As Integer = Me.dgvGrilla.CurrentRow.Index
        Dim Ic As Integer = Me.dgvGrilla.CurrentCell.ColumnIndex

        Dim respuesta As MsgBoxResult


        If i >= 0 Then
            respuesta = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If respuesta = MsgBoxResult.Yes Then
                ' The ID is read from the first column by position, not by name, so it relies on
                ' PreprocesamientoID being column 0 of the controller's table. The controller
                ' keeps it as state, so it must be set before the delete call.
                ctlPreProcesamientos.SetPreprocesamientoID(dgvGrilla.Rows(i).Cells(0).Value)
                ctlPreProcesamientos.EliminarPreprocesamiento()

                Me.loadGrid()
                ' Selection moves to the row above the deleted one, in the same column. Deleting
                ' the first row leaves the grid's default selection.
                If i > 0 Then
                    Me.dgvGrilla.CurrentCell = Me.dgvGrilla.Rows(i - 1).Cells(Ic)
                Else

                End If

            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If

    End Sub
    Private Sub dgvGrilla_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        Ver()
    End Sub


End Class
