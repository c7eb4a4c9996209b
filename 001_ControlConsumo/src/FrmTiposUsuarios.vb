''' <summary>
''' User types and, through FrmEntTiposUsuarios, the screens each may open, add to, change, list,
''' delete and look up.
''' </summary>
Public Class FrmTiposUsuarios
    Inherits FrmAheredar2

    Private ReadOnly ctlTipUsu As New ctlTiposUsuarios
    ''' <summary>
    ''' loadGrid passes this same table to the controller to fill, so the grid bound once at load
    ''' shows each refresh.
    ''' </summary>
    Private ReadOnly dtsTipUsu As New dtsTiposUsuarios.TiposUsuariosDataTable

    Private Sub FrmTiposUsuarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgvGrilla.DataSource = dtsTipUsu
        loadGrid()
        ' The id column stays in the grid, hidden, because Abrir and Eliminar read it from the
        ' current row.
        dgvGrilla.Columns("TipoUsuarioID").Visible = False
    End Sub

    Public Overrides Sub loadGrid()
        ctlTipUsu.mostrarTodosTiposUsuarios(dtsTipUsu)
        BindingNavigatorCountItem.Text = "# " & dtsTipUsu.Rows.Count
    End Sub

    Public Overrides Sub Insertar()
        Dim frm As New FrmEntTiposUsuarios
        frm.Text = "Insertar Tipo de Usuario"
        ' Row 0, id 0 and an empty description open the entry window blank, for a new type.
        frm.CargarDatos(0, dgvGeneral, 0, "")
        frm.ShowDialog()
        loadGrid()
    End Sub

    Public Overrides Sub Modificar()
        Abrir("Modificar Tipo de Usuario")
        loadGrid()
    End Sub

    Public Overrides Sub Ver()
        Abrir("Ver Tipo de Usuario")
    End Sub

    Private Sub Abrir(titulo As String)
        If dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        Dim frm As New FrmEntTiposUsuarios
        frm.Text = titulo
        ' The entry window gets the row index, the hidden model grid, and the row's id and
        ' description.
        frm.CargarDatos(dgvGrilla.CurrentRow.Index, dgvGeneral, dgvGrilla.CurrentRow.Cells("TipoUsuarioID").Value, dgvGrilla.CurrentRow.Cells("Descripcion").Value)
        frm.ShowDialog()
    End Sub

    Public Overrides Sub Eliminar()
        If dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        If MsgBox(" ¿Realmente desea eliminar este registro? ", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, " Eliminar ") <> MsgBoxResult.Yes Then Exit Sub
        Dim tipo As New clsTiposUsuarios
        tipo._TipoUsuarioID = dgvGrilla.CurrentRow.Cells("TipoUsuarioID").Value
        ' enUso returning 1 blocks the delete. Any other value lets it go ahead.
        If tipo.enUso() = 1 Then
            MsgBox("No se puede eliminar, hay usuarios de este tipo")
        Else
            tipo.Eliminar()
        End If
        loadGrid()
    End Sub

    Private Sub dgvGrilla_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' Double-click follows the toolbar: Modificar when its button shows, otherwise Ver, and
        ' nothing when neither shows.
        If butModificar.Visible Then
            Modificar()
        ElseIf butVer.Visible Then
            Ver()
        End If
    End Sub

End Class
