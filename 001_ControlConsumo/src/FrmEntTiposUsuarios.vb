''' <summary>
''' Edit form for a user type and its per-form access permissions. CargarDatos must run before Load:
''' it stores the source grid, row position, id and description. Load binds the access table to
''' dgvAccesos, fills it through ctlTipUsu and names the columns. For titles starting with "Ver",
''' Load makes columns read-only and binds the navigator to all user types. Save stores the
''' description, then each access row.
''' </summary>
Public Class FrmEntTiposUsuarios
    Inherits FrmAHeredarEnt
    ReadOnly ctlTipUsu As New ctlTiposUsuarios
    Public Sub CargarDatos(pos As Integer, gri As DataGridView, id As Integer, desc As String)
        ' Only titles not starting with "Insertar" pass the existing id to the controller; inserts
        ' skip this.
        If Me.Text.Substring(0, 8) <> "Insertar" Then
            ctlTipUsu.setTipoUsuarioID(id)
        End If
        ' Setting this label raises lblTipoUsuarioID_TextChanged, which sets the id again and
        ' reloads the accesses for it.
        lblTipoUsuarioID.Text = id
        txtDescripcion.Text = desc
        grilla = gri
        ' Load uses Posicion in "Ver" mode to place the binding source on the same record.
        Posicion = pos
        txtDescripcion.EsUnicoID = id
    End Sub
    Dim grilla As New DataGridView
    Dim dtsAcc As New dtsAccesos.dtAccesosDataTable
    Dim dtsTipUsu As New dtsTiposUsuarios.TiposUsuariosDataTable
    Private Sub FrmEntTiposUsuarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgvAccesos.DataSource = dtsAcc
        ctlTipUsu.mostrarTodosAccesos(dtsAcc)
        dgvAccesos.Columns(0).Visible = False
        dgvAccesos.Columns(1).ReadOnly = True
        dgvAccesos.Columns(1).HeaderText = "Categoria"
        dgvAccesos.Columns(2).HeaderText = "Formulario"
        dgvAccesos.Columns(3).HeaderText = "  Alta"
        dgvAccesos.Columns(4).HeaderText = "  Modificar"
        dgvAccesos.Columns(5).HeaderText = "  Listar"
        dgvAccesos.Columns(6).HeaderText = "  Eliminar"
        dgvAccesos.Columns(7).HeaderText = "  Consultar"
        ' Marks the freshly loaded rows as unchanged, so only later user edits are pending.
        dtsAcc.AcceptChanges()

        ModifyBindingNavigator()

        If Me.Text.Substring(0, 3) = "Ver" Then
            dgvAccesos.Columns(2).ReadOnly = True
            dgvAccesos.Columns(3).ReadOnly = True
            dgvAccesos.Columns(4).ReadOnly = True
            dgvAccesos.Columns(5).ReadOnly = True
            dgvAccesos.Columns(6).ReadOnly = True
            ctlTipUsu.mostrarTodosTiposUsuarios(dtsTipUsu)
            GeneralBindingSource.DataSource = dtsTipUsu
            GeneralBindingSource.Position = Posicion
        End If


        cargarGrillaPredefinida(grilla, dgvAccesos)
    End Sub

    Private Sub lblTipoUsuarioID_TextChanged(sender As Object, e As EventArgs) Handles lblTipoUsuarioID.TextChanged
        ctlTipUsu.setTipoUsuarioID(CInt(lblTipoUsuarioID.Text))
        ctlTipUsu.mostrarTodosAccesos(dtsAcc)
    End Sub

    Public Overrides Sub Save()
        'Coloco el foco con el currentcell en cada una de las filas para que se fije el estado del CheckBox 
        Dim i As Integer
        For i = 0 To dgvAccesos.RowCount - 1
            dgvAccesos.CurrentCell = dgvAccesos.Rows(i).Cells(1)
        Next
        ' Moving back to the first row also commits the pending checkbox edit of the last row.
        dgvAccesos.CurrentCell = dgvAccesos.Rows(0).Cells(1)
        Try

            i = 0
            ' The description is saved before any access row; each row then sends its column 0 id
            ' and columns 2 to 6 as booleans.
            ctlTipUsu.GuardarTipoUsuario(txtDescripcion.Text)
            While i < dgvAccesos.RowCount
                ctlTipUsu.guardarAccesos(
                                CInt(dgvAccesos.Rows(i).Cells(0).Value),
                                CBool(dgvAccesos.Rows(i).Cells(2).Value), CBool(dgvAccesos.Rows(i).Cells(3).Value),
                                CBool(dgvAccesos.Rows(i).Cells(4).Value), CBool(dgvAccesos.Rows(i).Cells(5).Value),
                                CBool(dgvAccesos.Rows(i).Cells(6).Value))
                i += 1
            End While
            Me.Close()
        Catch ex As Exception
            ' On any failure the form stays open and shows the error text.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
