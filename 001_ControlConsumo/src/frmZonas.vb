''' <summary>
''' Lists zones in a read-only grid and opens frmEntZonas to insert, edit or view them. On load it
''' binds the joined list, hides the id columns and sets the headers. Insertar opens the dialog with
''' id 0 and always reloads. Modificar reloads only on an OK result and then restores the previous
''' row and column, while Ver never reloads. Eliminar asks for confirmation, deletes the zone whose
''' id is in the row's first cell, reloads, and moves the selection up one row unless the first row
''' was selected. Double-click edits when the Modificar button is visible and views otherwise.
''' </summary>
Public Class frmZonas
    Private ReadOnly ctlZon As New ctlZonas
    Private Sub frmSalones_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = "Zonas"
        BackColor = PropiedadesGenerales.ColorFondo
        loadGrid()
        dgvGrilla.ReadOnly = True
        dgvGrilla.Columns("ZonaId").Visible = False
        dgvGrilla.Columns("ZonaId").HeaderText = "ZonaId"
        dgvGrilla.Columns("Nombre").Visible = True
        dgvGrilla.Columns("Nombre").HeaderText = "Nombre"
        dgvGrilla.Columns("RepartidorId").Visible = False
        dgvGrilla.Columns("RepartidorId").HeaderText = "RepartidorID"
        dgvGrilla.Columns("Repartidor").Visible = True
        dgvGrilla.Columns("Repartidor").HeaderText = "Repartidor"
        dgvGrilla.Columns("Activo").Visible = True
        dgvGrilla.Columns("Activo").HeaderText = "Activo"
        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)
    End Sub

    Public Overrides Sub loadGrid()
        dgvGrilla.DataSource = ctlZon.devolverZonas()
    End Sub
    Public Overrides Sub Insertar()
        Dim f As New frmEntZonas
        f.Text = "Insertar Zonas"

        f.CargarDatos(0)

        f.ShowDialog()
        loadGrid()

    End Sub

    Public Overrides Sub Modificar()
        Dim filaActual As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        Dim columnaActual As Integer = If(dgvGrilla.CurrentCell Is Nothing, 0, dgvGrilla.CurrentCell.ColumnIndex)
        If filaActual >= 0 Then
            Dim f As New frmEntZonas
            f.Text = "Modificar Zonas"
            f.CargarDatos(CInt(dgvGrilla.Rows(filaActual).Cells("ZonaId").Value))
            f.ShowDialog()
            If f.DialogResult = DialogResult.OK Then
                loadGrid()
            End If
            dgvGrilla.CurrentCell = dgvGrilla.Rows(filaActual).Cells(columnaActual)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Ver()
        Dim filaActual As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        If filaActual >= 0 Then
            Dim f As New frmEntZonas
            f.Text = "Ver Zonas"
            f.CargarDatos(CInt(dgvGrilla.Rows(filaActual).Cells("ZonaId").Value))
            f.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Eliminar()
        Dim filaActual As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        Dim col As Integer = If(dgvGrilla.CurrentCell Is Nothing, 0, dgvGrilla.CurrentCell.ColumnIndex)
        If filaActual >= 0 Then
            Dim lngRet As MsgBoxResult
            lngRet = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If lngRet = MsgBoxResult.Yes Then
                ctlZon.SetZonaId(CInt(dgvGrilla.Rows(filaActual).Cells(0).Value))
                ctlZon.EliminarZona()
                loadGrid()
                If filaActual > 0 Then
                    dgvGrilla.CurrentCell = dgvGrilla.Rows(filaActual - 1).Cells(col)
                Else

                End If
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Private Sub dgvGrilla_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        If butModificar.Visible = True Then
            Modificar()
            Exit Sub
        End If
        If butVer.Visible = True Then
            Ver()
        End If
    End Sub
End Class
