' Lists inventory adjustments in a read-only grid and plugs them into the base form's list
' operations by overriding loadGrid, Insertar, Modificar, Ver and Eliminar. Rows come from the
' shared ctlAjustes controller. Editing and viewing open frmEntAjustes as a modal dialog, and the
' grid is reloaded afterwards so it reflects any change. The caller must set the user fields and
' _desdeMenu2025 before the form loads, because Load reads them to decide which extra buttons stay
' visible. Extra buttons open the transfer, preprocessing and returns forms modally.
Imports ControlConsumoLib

Public Class frmAjustes
    Inherits ControlConsumo.FrmAheredar2
    ''' <summary>
    ''' One controller instance serves the whole form, so the ID set by SetAjusteID persists until
    ''' EliminarAjuste reads it.
    ''' </summary>
    Private ReadOnly ctlAju As New ctlAjustes
    Public _meseroID As Integer = 0
    Public _TipoUsuarioID As Integer = 0
    Public _desdeMenu2025 As Boolean = False
    Private Sub frmAjustes_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Ajustes de Inventarios"
        ' The grid must be bound before the column settings below run, because the named columns
        ' only exist once a DataSource is set.
        loadGrid()
        dgvGrilla.ReadOnly = True
        dgvGrilla.Columns("AjusteID").Visible = False
        dgvGrilla.Columns("AjusteID").HeaderText = "AjusteID"

        dgvGrilla.Columns("Fecha").Visible = True
        dgvGrilla.Columns("Fecha").HeaderText = "Fecha"

        dgvGrilla.Columns("Observacion").Visible = True
        dgvGrilla.Columns("Observacion").HeaderText = "Observacion"
        dgvGrilla.Columns("AlmacenID").Visible = False
        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)
        Me.butModificar.Visible = False
        Me.butEliminar.Visible = False

        If ConfigRennelor.configuration.gStyleBoliches1 = 460 Then
            If _TipoUsuarioID <> 3 Then
                butPreprocesamiento.Visible = False
                butconsignaciones.Visible = False
            Else
                If _TipoUsuarioID <> 1 Then
                    butTraspsos.Visible = False
                    butPreprocesamiento.Visible = False
                    butconsignaciones.Visible = False
                End If
            End If
        End If
        ' Opened from the newer menu, the three extra buttons are hidden whatever the earlier
        ' user-type checks decided.
        If _desdeMenu2025 Then
            butTraspsos.Visible = False
            butPreprocesamiento.Visible = False
            butconsignaciones.Visible = False
        End If

    End Sub
    Overrides Sub loadGrid()
        Dim dt As DataTable
        ' When chbTodos is checked, empty filters are passed to devolverAjustes. Otherwise
        ' Devolver1mesAtras supplies the rows.
        If chbTodos.Checked Then
            dt = ctlAju.devolverAjustes("", "")
        Else
            dt = ctlAju.Devolver1mesAtras()
        End If
        dgvGrilla.DataSource = dt
        ' A Nothing table leaves the grid unbound and the counter reads " # 0". Otherwise it shows
        ' the row count, for example "# 12".
        If dt Is Nothing Then
            BindingNavigatorCountItem.Text = " # 0"
        Else
            BindingNavigatorCountItem.Text = "# " & dt.Rows.Count
        End If

    End Sub
    Overrides Sub Insertar()
        Dim f As New frmEntAjustes
        f.Text = "Insertar Ajustes"
        f._MeseroID = _meseroID
        f._TipoUsuarioID = _TipoUsuarioID
        ' ID 0 is passed here, while Modificar and Ver pass the selected row's AjusteID.
        f.CargarDatos(0, False)
        f.ShowDialog()
        ' The grid reloads whatever the dialog result was.
        loadGrid()
    End Sub
    Overrides Sub Modificar()
        Try
            ' If there is no current row, the exception is caught and the method does nothing.
            Dim filaActual As Integer = dgvGrilla.CurrentRow.Index
            Dim colActual As Integer = dgvGrilla.CurrentCell.ColumnIndex
            If filaActual >= 0 Then
                Dim f As New frmEntAjustes
                f.Text = "Modificar Ajustes"
                f.CargarDatos(dgvGrilla.Rows(filaActual).Cells("AjusteID").Value, False)
                f.ShowDialog()

                ' The grid reloads only when the dialog returns OK. The cursor then goes back to
                ' the same row index and column.
                If f.DialogResult = DialogResult.OK Then
                    loadGrid()
                End If
                dgvGrilla.CurrentCell = dgvGrilla.Rows(filaActual).Cells(colActual)
            Else
                MsgBox("Seleccione alguna celda")
            End If
        Catch ex As Exception

        End Try

    End Sub
    Overrides Sub Ver()
        Try
            Dim filaActual As Integer = dgvGrilla.CurrentRow.Index
            If filaActual >= 0 Then
                Dim f As New frmEntAjustes
                f._MeseroID = _meseroID
                f._TipoUsuarioID = _TipoUsuarioID
                f.Text = "Ver Ajustes"
                f.CargarDatos(dgvGrilla.Rows(filaActual).Cells("AjusteID").Value, False)
                f.ShowDialog()
            Else
                MsgBox("Seleccione alguna celda")
            End If
        Catch ex As Exception

        End Try
    End Sub
    Overrides Sub Eliminar()
        Dim filaActual As Integer = dgvGrilla.CurrentRow.Index
        Dim colActual As Integer = dgvGrilla.CurrentCell.ColumnIndex
        If filaActual >= 0 Then
            Dim resp As MsgBoxResult = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If resp = MsgBoxResult.Yes Then
                ' The ID is read from column 0 and must be set before EliminarAjuste, which works
                ' on the controller's stored ID.
                ctlAju.SetAjusteID(dgvGrilla.Rows(filaActual).Cells(0).Value)
                ctlAju.EliminarAjuste()
                loadGrid()
                ' After a reload, the row above the deleted one is selected. For example, deleting
                ' row 3 selects row 2. Deleting row 0 leaves the grid's default selection.
                If filaActual > 0 Then
                    dgvGrilla.CurrentCell = dgvGrilla.Rows(filaActual - 1).Cells(colActual)
                Else
                End If
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Private Sub dgvGrilla_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        Me.Ver()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles butTraspsos.Click
        Dim f As New frmTraspasos()
        f._meseroID = _meseroID
        f._TipoUsuarioID = _TipoUsuarioID
        f.ShowDialog()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles butPreprocesamiento.Click
        Dim f As New frmPreProcesamientos()
        f._meseroID = _meseroID
        f._TipoUsuarioID = _TipoUsuarioID
        f.ShowDialog()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles butconsignaciones.Click
        Dim f As New frmEntDevoluciones()
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Any toggle of the checkbox reloads the grid with the matching filter.
    ''' </summary>
    Private Sub chbTodos_CheckedChanged(sender As Object, e As EventArgs) Handles chbTodos.CheckedChanged
        loadGrid()
    End Sub

End Class
