' Lists transfers in a read-only grid and overrides the base form's insert, modify, view and
' delete actions. loadGrid asks ctlTraspasos for all transfers when chbTodos is checked and for
' devolverTraspasoParcial otherwise. Insert, modify and delete then refresh the grid through that
' same choice. Insert and view open frmEntTraspasos as a modal dialog, passing _meseroID and
' _TipoUsuarioID, while modify only rewrites a transfer's observation.
Imports ControlConsumoLib
Public Class frmTraspasos
    Dim ctlAju As New ControlConsumoLib.ctlTraspasos
    Public _meseroID As Integer = 0
    Public _TipoUsuarioID As Integer = 0

    Private Sub frmTraspasos_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Text = "Traspasos"

        ' Loads data before the column setup below, because the columns are looked up by name and
        ' exist only once the grid is bound.
        loadGrid()

        dgvGrilla.ReadOnly = True

        dgvGrilla.Columns("TraspasoID").Visible = True
        dgvGrilla.Columns("TraspasoID").HeaderText = "ID"

        dgvGrilla.Columns("Fecha").Visible = True
        dgvGrilla.Columns("Fecha").HeaderText = "Fecha"

        dgvGrilla.Columns("Observacion").Visible = True
        dgvGrilla.Columns("Observacion").HeaderText = "Observacion"

        dgvGrilla.Columns("AlmacenID").Visible = False
        dgvGrilla.Columns("AlmacenID2").Visible = False

        cargarGrillaPredefinida(dgvGeneral, Me.dgvGrilla)

        ' Only user type 1 keeps the modify button; delete is hidden for every type.
        If _TipoUsuarioID <> 1 Then
            butModificar.Visible = False
        End If

        butEliminar.Visible = False

        dgvGrilla.AllowUserToOrderColumns = True

    End Sub

    Public Overrides Sub loadGrid()
        Dim dt As DataTable

        If chbTodos.Checked Then
            dt = ctlAju.devolverTraspasos1
        Else
            dt = ctlAju.devolverTraspasoParcial
        End If

        Me.dgvGrilla.DataSource = dt

        ' A null table still leaves the counter showing zero instead of failing on Rows.
        If dt Is Nothing Then
            Me.BindingNavigatorCountItem.Text = " # 0"
        Else
            Me.BindingNavigatorCountItem.Text = "# " & dt.Rows.Count
        End If
    End Sub

    Public Overrides Sub Insertar()
        Dim frm As New frmEntTraspasos
        frm.Text = "Insertar Traspasos"
        frm._meseroID = Me._meseroID
        frm._TipoUsuarioID = Me._TipoUsuarioID
        ' Passes 0 as the transfer ID, whereas Ver passes the selected row's ID; the grid reloads
        ' once the dialog closes.
        frm.CargarDatos(0)
        frm.ShowDialog()
        loadGrid()
    End Sub

    Public Overrides Sub Modificar()
        Try
            ' With no current row this raises, and the catch below shows the select-a-cell
            ' message; any other error in the block lands there too.
            Dim fila As Integer = dgvGrilla.CurrentRow.Index
            Dim mdialogoB As MsgBoxResult = MsgBox(" Desea modificar la Observacion del traspaso ? ", MsgBoxStyle.YesNo, " Modificar ")
            If mdialogoB = MsgBoxResult.Yes Then
                Dim observacion As String = InputBox("Escriba la nueva observacion por favor", "Password")

                Dim ctlm As New ControlConsumoLib.ctlMeseros

                ctlm.SetMeseroID(_meseroID)

                ctlAju.SetTraspasoID(dgvGrilla.Rows(fila).Cells("TraspasoID").Value)
                ' The saved text is the name from devolverNombre for _meseroID, then
                ' space-dash-space, then the typed text; for example, name X and input late give X
                ' - late.
                ctlAju.ModificarObservacion(ctlm.devolverNombre() & " - " & observacion)

                If chbTodos.Checked Then
                    dgvGrilla.DataSource = ctlAju.devolverTraspasos1
                Else
                    dgvGrilla.DataSource = ctlAju.devolverTraspasoParcial
                End If

            End If
        Catch exc As Exception
            MsgBox("Seleccione alguna celda antes de editar", MsgBoxStyle.Information, "Traspasos")
        End Try
    End Sub

    Public Overrides Sub Ver()
        ' -1 marks no selection, so the message branch runs instead of reading a row.
        Dim filaCv As Integer = -1
        If dgvGrilla.CurrentRow IsNot Nothing Then
            filaCv = dgvGrilla.CurrentRow.Index
        End If

        If filaCv >= 0 Then
            Dim frm As New frmEntTraspasos
            frm.Text = "Ver Traspasos"
            frm._meseroID = Me._meseroID
            frm._TipoUsuarioID = Me._TipoUsuarioID
            frm.CargarDatos(dgvGrilla.Rows(filaCv).Cells("TraspasoID").Value)
            frm.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Eliminar()
        Dim fila As Integer = -1
        Dim col As Integer = 0
        If dgvGrilla.CurrentRow IsNot Nothing Then
            fila = dgvGrilla.CurrentRow.Index
            col = dgvGrilla.CurrentCell.ColumnIndex
        End If
        If fila >= 0 Then
            Dim mdialogo As MsgBoxResult = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If mdialogo = MsgBoxResult.Yes Then
                ' Takes the ID from the first cell of the row rather than from the named column.
                ctlAju.SetTraspasoID(dgvGrilla.Rows(fila).Cells(0).Value)
                ctlAju.EliminarTraspaso()
                loadGrid()

                ' After the reload, selection moves to the row above in the same column, so
                ' deleting row 3 selects row 2; deleting row 0 leaves the selection to the grid.
                If fila > 0 Then
                    dgvGrilla.CurrentCell = dgvGrilla.Rows(fila - 1).Cells(col)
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

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frm As New frmAlmacenes
        frm._MeseroID = Me._meseroID
        frm._TipoUsuarioID = Me._TipoUsuarioID
        frm.ShowDialog()
    End Sub

    Private Sub chbTodos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbTodos.CheckedChanged
        loadGrid()
    End Sub
End Class
