''' <summary>
''' Lists production records in a read-only grid and opens frmEntProduccion modally to insert, edit,
''' view or create a kitchen order, refreshing through loadGrid afterward. The two public fields are
''' passed unchanged into every CargarDatos call, so the opener assigns them before any of those
''' actions. The delete button is hidden on load. The categories button opens
''' frmCategoriasProduccion as its own modal list.
''' </summary>
Public Class frmProduccion
    Private ReadOnly ctlAju As New ControlConsumoLib.ctlProduccion

    ''' <summary>
    ''' Set by whoever opens this form and forwarded to frmEntProduccion.CargarDatos with every
    ''' dialog.
    ''' </summary>
    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer

    Private Sub frmProduccion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "Produccion"

        ' Binding comes first so the named columns below exist; AlmacenID stays in the table but
        ' is hidden from view.
        loadGrid()
        dgvGrilla.ReadOnly = True
        dgvGrilla.Columns("ProduccionID").Visible = False
        dgvGrilla.Columns("ProduccionID").HeaderText = "ProduccionID"
        dgvGrilla.Columns("Fecha").Visible = True
        dgvGrilla.Columns("Fecha").HeaderText = "Fecha"
        dgvGrilla.Columns("Observacion").Visible = True
        dgvGrilla.Columns("Observacion").HeaderText = "Observacion"
        dgvGrilla.Columns("AlmacenID").Visible = False

        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)

        ' Hiding the button takes deletion off the form's button bar.
        butEliminar.Visible = False
    End Sub

    Overrides Sub loadGrid()
        Dim resultado As DataTable = ctlAju.devolverProduccion("", "")
        dgvGrilla.DataSource = resultado
        ' A Nothing result shows zero; otherwise the counter reads "# " followed by the row count,
        ' e.g. "# 5".
        If resultado Is Nothing Then
            BindingNavigatorCountItem.Text = " # 0"
        Else
            BindingNavigatorCountItem.Text = "# " & resultado.Rows.Count
        End If
    End Sub

    Overrides Sub Insertar()
        Dim frm As New frmEntProduccion

        frm.Text = "Insertar Produccion"
        frm.CargarDatos(0, _MeseroID, _TipoUsuarioID)
        frm.ShowDialog()
        ' The reload runs even when the dialog was cancelled.
        loadGrid()
    End Sub

    Overrides Sub Modificar()
        Dim FilaIndex As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        Dim ColumnaElegida As Integer = If(dgvGrilla.CurrentCell Is Nothing, -1, dgvGrilla.CurrentCell.ColumnIndex)
        If FilaIndex >= 0 Then
            Dim frm As New frmEntProduccion
            frm.Text = "Modificar Produccion"
            frm.CargarDatos(dgvGrilla.Rows(FilaIndex).Cells("ProduccionID").Value, _MeseroID, _TipoUsuarioID)
            frm.ShowDialog()
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                loadGrid()
            End If
            ' loadGrid rebinds the grid and moves the current cell, so the row and column captured
            ' before the dialog are restored.
            dgvGrilla.CurrentCell = dgvGrilla.Rows.Item(FilaIndex).Cells(ColumnaElegida)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Overrides Sub Ver()
        Dim FilaIndex As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        If FilaIndex >= 0 Then
            Dim frm As New frmEntProduccion
            frm.Text = "Ver Produccion"
            frm.CargarDatos(dgvGrilla.Rows(FilaIndex).Cells("ProduccionID").Value, _MeseroID, _TipoUsuarioID)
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
                ' The id is stored on the controller first because EliminarProduccion takes no
                ' argument.
                ctlAju.SetProduccionID(dgvGrilla.Rows(FilaIndex).Cells(0).Value)
                ctlAju.EliminarProduccion()
                loadGrid()
                ' Selects the row above the deleted one, e.g. deleting row 4 selects row 3;
                ' deleting the top row leaves the default selection.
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
        ' Edit wins over view when both buttons are visible.
        If butModificar.Visible = True Then
            Modificar()
        ElseIf butVer.Visible = True Then
            Ver()
        End If
    End Sub

#End Region

    Private Sub butCategorias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCategorias.Click
        Dim frm As New frmCategoriasProduccion
        frm.ShowDialog()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frm As New frmEntProduccion
        frm.Text = "Pedido a Cocina"
        ' The entry form is put in order mode before CargarDatos loads it with id 0, and the grid
        ' is reloaded after the dialog closes whatever its result.
        frm.SetPedido(True)
        frm.CargarDatos(0, _MeseroID, _TipoUsuarioID)
        frm.ShowDialog()
        loadGrid()
    End Sub
End Class
