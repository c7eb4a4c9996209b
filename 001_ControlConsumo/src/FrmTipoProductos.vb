' Lists product categories in dgvGrilla and implements the base form's loadGrid, Insertar,
' Modificar, Ver and Eliminar hooks. Insert, edit and view all open FrmEntTipoProducto through
' CargarDatos with a category ID, using 0 for a new one, and the consolidation flag. Delete goes
' through ctlPro, and each changing action reloads the grid. The public fields are set by the
' caller before the form is shown and are passed on to the child forms.
Imports System.Windows.Forms
Imports ControlConsumoLib
Public Class FrmTipoProductos
    ''' <summary>
    ''' Supplies the category table and performs deletes.
    ''' </summary>
    Private ReadOnly ctlPro As New ctlProductos
    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer
    Public _consolidarSucursales As Boolean = False

    ''' <summary>
    ''' loadGrid must run before the column settings, because the columns come from the bound
    ''' DataTable.
    ''' </summary>
    Private Sub frmProductosPastillas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Categorias de Productos"
        loadGrid()
        dgvGrilla.ReadOnly = True
        '=============================
        'NOMBRES DEL GRID
        dgvGrilla.Columns("TipoProductoID").Visible = False
        dgvGrilla.Columns("TipoProductoID").HeaderText = "TipoProductoID"
        dgvGrilla.Columns("Descripcion").Visible = True
        dgvGrilla.Columns("Descripcion").HeaderText = "Descripcion"
        ' In the lite configuration, the stock column is hidden.
        If ConfigToptech.configuration.gVersionLite Then
            dgvGrilla.Columns("ManejarStock").Visible = False
            dgvGrilla.Columns("ManejarStock").HeaderText = "Manejar Stock"
        Else
            dgvGrilla.Columns("ManejarStock").Visible = True
        End If


        dgvGrilla.Columns("Nombre").Visible = True
        dgvGrilla.Columns("Nombre").HeaderText = "Maquinas"
        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)
        '=============================
    End Sub
    Public Overrides Sub loadGrid()
        Dim dtComanda As DataTable = ctlPro.devolverTipoProducto("", "")
        dgvGrilla.DataSource = dtComanda
        ' When ctlPro returns Nothing, the grid stays unbound and the counter shows "# 0".
        If dtComanda Is Nothing Then
            BindingNavigatorCountItem.Text = " # 0"
        Else
            BindingNavigatorCountItem.Text = CStr("# " & dtComanda.Rows.Count)
        End If

    End Sub
    Public Overrides Sub Insertar()
        Dim frmIns As New FrmEntTipoProducto
        frmIns.Text = "Insertar Tipo Productos "
        frmIns._tipoUsuarioId = _TipoUsuarioID
        ' ID 0 opens the entry form for a new category. The grid is reloaded whatever the dialog
        ' result.
        frmIns.CargarDatos(0, _consolidarSucursales)
        frmIns.ShowDialog()
        Me.loadGrid()
    End Sub
    Public Overrides Sub Modificar()
        If dgvGrilla.CurrentRow Is Nothing OrElse dgvGrilla.CurrentCell Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        Dim Indice As Integer = dgvGrilla.CurrentRow.Index
        Dim indiceCol As Integer = dgvGrilla.CurrentCell.ColumnIndex
        If Indice >= 0 Then
            Dim frm As New FrmEntTipoProducto()
            frm._tipoUsuarioId = _TipoUsuarioID
            frm.Text = "Modificar Tipo Productos "
            frm.CargarDatos(CInt(dgvGrilla.Rows(Indice).Cells("TipoProductoID").Value), _consolidarSucursales)
            frm.ShowDialog()
            ' The grid is reloaded only on OK. The same row and column indexes are then selected
            ' again.
            If frm.DialogResult = System.Windows.Forms.DialogResult.OK Then
                Me.loadGrid()
            End If
            dgvGrilla.CurrentCell = dgvGrilla.Rows(Indice).Cells(indiceCol)

        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Public Overrides Sub Ver()
        If dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        Dim Indice As Integer = dgvGrilla.CurrentRow.Index
        If Indice >= 0 Then
            Dim frm As New FrmEntTipoProducto()
            frm.Text = "Ver Tipo Productos "
            frm._tipoUsuarioId = _TipoUsuarioID
            frm.CargarDatos(CInt(dgvGrilla.Rows(Indice).Cells("TipoProductoID").Value), _consolidarSucursales)
            ' The entry form is made read-only before it is shown, and nothing is reloaded
            ' afterwards.
            frm.deshabilitarComponete()
            frm.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Public Overrides Sub Eliminar()
        If dgvGrilla.CurrentRow Is Nothing OrElse dgvGrilla.CurrentCell Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        Dim Indice As Integer = dgvGrilla.CurrentRow.Index
        Dim indiceCol As Integer = dgvGrilla.CurrentCell.ColumnIndex
        If Indice >= 0 Then
            Dim result As MsgBoxResult = MsgBox(" Realmente desea eliminar este registro ? ", _
                MsgBoxStyle.YesNo, " Eliminar ")
            If result = MsgBoxResult.Yes Then
                ' Column 0 is the hidden TipoProductoID. The ID must be set before
                ' EliminarTipoProducto is called.
                ctlPro.setTipoProductos(CInt(dgvGrilla.Rows(Indice).Cells(0).Value))
                ctlPro.EliminarTipoProducto()
                Me.loadGrid()
                ' After deleting row 3, row 2 is selected. When the first row is deleted, the
                ' grid's default selection is kept.
                If Indice > 0 Then
                    dgvGrilla.CurrentCell = dgvGrilla.Rows(Indice - 1).Cells(indiceCol)
                Else

                End If
            End If
        Else
            MsgBox("Seleccione alguna celda")

        End If
    End Sub

  
    Private Sub dgvGrilla_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' A double click edits when editing is offered, otherwise it views. When neither button is
        ' visible, it does nothing.
        If butModificar.Visible Then
            Me.Modificar()
        ElseIf butVer.Visible Then
            Me.Ver()
        End If
    End Sub

    ''' <summary>
    ''' Opens the families form modally with the same waiter and user-type IDs. The grid is not
    ''' reloaded afterwards.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim formFam As New FrmFamilias
        formFam._MeseroID = Me._MeseroID
        formFam._TipoUsuarioID = Me._TipoUsuarioID
        formFam.ShowDialog()
    End Sub

End Class
