''' <summary>
''' Lists Repartidores in a read-only grid and opens frmEntRepartidores to insert, edit or view,
''' choosing the dialog's mode through its title prefix. Insertar passes id 0 and always reloads.
''' Modificar reloads only when the dialog returns OK, then reselects the row and column it started
''' on. Eliminar asks for confirmation, takes the id from the row's first cell, deletes, reloads and
''' selects the row above, so deleting index 3 selects index 2. A double click edits when the
''' Modificar button is visible and otherwise views. Commands run without a current row show a
''' prompt instead.
''' </summary>
Public Class frmRepartidores
    Private ReadOnly ctlRepar As New ctlRepartidores()
    Private Sub frmRepartidores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Repartidores"
        Me.BackColor = PropiedadesGenerales.ColorFondo
        loadGrid()
        dgvGrilla.ReadOnly = True
        dgvGrilla.Columns("RepartidorId").Visible = False
        dgvGrilla.Columns("RepartidorId").HeaderText = "SalonId"
        dgvGrilla.Columns("Nombre").Visible = True
        dgvGrilla.Columns("Nombre").HeaderText = "Nombre"
        dgvGrilla.Columns("Activo").Visible = True
        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)
    End Sub

    Public Overrides Sub loadGrid()
        dgvGrilla.DataSource = ctlRepar.devolverRepartidores
    End Sub

    Public Overrides Sub Insertar()
        Dim frmInsertarEntRepartidores As New frmEntRepartidores()
        frmInsertarEntRepartidores.Text = "Insertar Repartidores"
        frmInsertarEntRepartidores.CargarDatos(0)
        frmInsertarEntRepartidores.ShowDialog()
        loadGrid()
    End Sub

    Public Overrides Sub Modificar()

        Dim ifila As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        Dim icolumna As Integer = If(dgvGrilla.CurrentCell Is Nothing, 0, dgvGrilla.CurrentCell.ColumnIndex)
        If ifila >= 0 Then
            Dim frmModificarEntRepartidores As New frmEntRepartidores()
            frmModificarEntRepartidores.Text = "Modificar Repartidores"
            frmModificarEntRepartidores.CargarDatos(dgvGrilla.Rows(ifila).Cells("RepartidorID").Value)
            frmModificarEntRepartidores.ShowDialog()
            If frmModificarEntRepartidores.DialogResult = Windows.Forms.DialogResult.OK Then
                loadGrid()
            End If
            dgvGrilla.CurrentCell = dgvGrilla.Rows(ifila).Cells(icolumna)
        Else
            MsgBox("Seleccione alguna celda")
        End If

    End Sub

    Public Overrides Sub Ver()
        Dim ifila As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        If ifila >= 0 Then
            Dim frmVerEntRepartidores As New frmEntRepartidores()
            frmVerEntRepartidores.Text = "Ver Repartidores"
            frmVerEntRepartidores.CargarDatos(dgvGrilla.Rows(ifila).Cells("RepartidorID").Value)
            frmVerEntRepartidores.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Eliminar()
        Dim ifila As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        Dim icolumna As Integer = If(dgvGrilla.CurrentCell Is Nothing, 0, dgvGrilla.CurrentCell.ColumnIndex)
        If ifila >= 0 Then
            Dim resp As MsgBoxResult = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If resp = MsgBoxResult.Yes Then
                ctlRepar.SetRepartidorId(dgvGrilla.Rows(ifila).Cells(0).Value)
                ctlRepar.EliminarRepartidor()
                loadGrid()
                If ifila > 0 Then
                    dgvGrilla.CurrentCell = dgvGrilla.Rows(ifila - 1).Cells(icolumna)
                End If
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Private Sub dgvGrilla_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        If butModificar.Visible Then Modificar() Else If butVer.Visible Then Ver()

    End Sub
End Class
