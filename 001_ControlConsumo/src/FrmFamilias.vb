' Lists product families in a read-only grid and hands editing to frmEntFamilia dialogs, with
' loading and deletion going through one shared ctlProductos instance. loadGrid fetches the whole
' list by passing empty filters and refreshes the row counter. Insertar, Modificar and Ver open
' the dialog, first loading it with a family ID through CargarDatos, which is 0 for a new family.
' Afterwards the grid is reloaded unconditionally after an insert but only on an OK result after a
' modify. Double-clicking a row runs Modificar or Ver, depending on which button is visible.
Imports System.Data.SqlClient
Imports ControlConsumoLib

Public Class FrmFamilias

    Dim ctlPro As New ControlConsumoLib.ctlProductos
    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer
    Private Sub frmProductosPastillas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Familias"

        ' The grid must be bound before its columns can be looked up by name and their visibility
        ' set.
        loadGrid()
        dgvGrilla.ReadOnly = True
        dgvGrilla.Columns.Item("FamiliaID").Visible = False
        dgvGrilla.Columns.Item("Descripcion").Visible = True
        dgvGrilla.Columns.Item("Codigo").Visible = True
        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)

    End Sub

    Public Overrides Sub loadGrid()
        Dim tblPastillas As DataTable
        tblPastillas = ctlPro.devolverFamilia("", "")

        ' Binds before the null check, so a Nothing result clears the grid and the counter then
        ' shows zero.
        dgvGrilla.DataSource = tblPastillas


        If tblPastillas Is Nothing Then
            Me.BindingNavigatorCountItem.Text = " # 0"
            Exit Sub
        End If
        Me.BindingNavigatorCountItem.Text = "# " & tblPastillas.Rows.Count
    End Sub

    Public Overrides Sub Insertar()
        Dim frmFamilia As New frmEntFamilia

        frmFamilia.Text = "Insertar Familias "
        ' Passing 0 loads the dialog with no existing family to edit.
        frmFamilia.CargarDatos(0)

        frmFamilia.ShowDialog()
        ' Reloads even when the dialog was cancelled, because the dialog result is not checked
        ' here.
        Me.loadGrid()
    End Sub


    Public Overrides Sub Modificar()
        Dim intFila As Integer
        Dim IntColumna As Integer

        If dgvGrilla.CurrentRow Is Nothing OrElse dgvGrilla.CurrentCell Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If

        ' Row and column are captured before the dialog opens so the same cell can be reselected
        ' after the grid is rebound.
        intFila = dgvGrilla.CurrentRow.Index
        IntColumna = dgvGrilla.CurrentCell.ColumnIndex

        If intFila >= 0 Then
            Dim frmFamilia As New frmEntFamilia

            frmFamilia.Text = "Modificar Familias "
            frmFamilia.CargarDatos(dgvGrilla.Rows(intFila).Cells("FamiliaID").Value)

            frmFamilia.ShowDialog()

            ' Guardar sets OK only after a successful save, so a cancelled edit skips the reload.
            If frmFamilia.DialogResult = DialogResult.OK Then
                Me.loadGrid()
            End If

            dgvGrilla.CurrentCell = dgvGrilla.Rows(intFila).Cells(IntColumna)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Ver()
        Dim intFila As Integer

        If dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If

        intFila = dgvGrilla.CurrentRow.Index

        if intFila >= 0 Then
            Dim frmFamilia As New frmEntFamilia
            frmFamilia.Text = "Ver Familias "
            frmFamilia.CargarDatos(dgvGrilla.Rows(intFila).Cells("FamiliaID").Value)
            ' Ver reuses the edit dialog, so only the description box is locked here.
            frmFamilia.deshabilitarComponete()
            frmFamilia.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Eliminar()
        Dim intFila As Integer
        Dim IntColumna As Integer

        If dgvGrilla.CurrentRow Is Nothing OrElse dgvGrilla.CurrentCell Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If

        intFila = dgvGrilla.CurrentRow.Index
        IntColumna = dgvGrilla.CurrentCell.ColumnIndex

        If intFila >= 0 Then
            Select Case MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
                Case MsgBoxResult.Yes
                    ' The ID is taken from the first cell of the row rather than by column name,
                    ' and ctlPro holds it until EliminarFamilia runs.
                    ctlPro.SetFamiliaID(dgvGrilla.Rows(intFila).Cells.Item(0).Value)
                    ctlPro.EliminarFamilia()
                    loadGrid()

                    ' Moves the selection to the row above the deleted one in the same column;
                    ' deleting the first row leaves the selection as the rebind left it.
                    If intFila > 0 Then
                        dgvGrilla.CurrentCell = dgvGrilla.Rows(intFila - 1).Cells(IntColumna)
                    Else

                    End If
            End Select
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Private Sub dgvGrilla_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' Modify takes priority, and view mode is used when only the view button is shown.
        If butModificar.Visible Then
            Modificar()
        ElseIf butVer.Visible Then
            Ver()
        End If
    End Sub

    Private Sub dgvGrilla_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGrilla.CellContentClick

    End Sub
End Class
