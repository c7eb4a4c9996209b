Public Class frmSalones


    Private ReadOnly ctlSal As New ControlConsumoLib.ctlSalones
    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer

    Private Sub frmSalones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Salones"
        Me.BackColor = PropiedadesGenerales.ColorFondo
        loadGrid()
        dgvGrilla.ReadOnly = True
        ' These column names must match the ones in the data returned by devolverSalones; a
        ' missing name fails here on load.
        dgvGrilla.Columns("SalonId").Visible = False
        dgvGrilla.Columns("SalonId").HeaderText = "SalonId"
        dgvGrilla.Columns("Nombre").Visible = True
        dgvGrilla.Columns("Nombre").HeaderText = "Nombre"
        dgvGrilla.Columns("ImpresoraCuenta").Visible = True

        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)


    End Sub
    ''' <summary>
    ''' Insertar, Modificar and Eliminar call this again to rebuild the grid.
    ''' </summary>
    Public Overrides Sub loadGrid()
        dgvGrilla.DataSource = ctlSal.devolverSalones()

    End Sub

    Public Overrides Sub Insertar()
        Dim ent As New frmEntSalones
        ent.Text = "Insertar Salones"
        ' A new room is opened with Id 0.
        ent.CargarDatos(0)
        ent.ShowDialog()
        ' The list is reloaded after every insert, whatever the dialog returned.
        loadGrid()

    End Sub
    Public Overrides Sub Modificar()
        Dim row As Integer
        Dim col As Integer
        If dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        row = dgvGrilla.CurrentRow.Index
        col = dgvGrilla.CurrentCell.ColumnIndex
        If row >= 0 Then
            Dim ent As New frmEntSalones
            ent.Text = "Modificar Salones"
            ent.CargarDatos(dgvGrilla.Rows(row).Cells("SalonId").Value)
            ent.ShowDialog()
            If ent.DialogResult = Windows.Forms.DialogResult.OK Then
                loadGrid()
            End If
            ' The grid is rebuilt only when the detail window returns OK, and the same row and
            ' column are then selected again so the user keeps their place.
            dgvGrilla.CurrentCell = dgvGrilla.Rows(row).Cells(col)
        Else
            MsgBox("Seleccione alguna celda")
        End If

    End Sub
    Public Overrides Sub Ver()
        Dim row As Integer
        If dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        row = dgvGrilla.CurrentRow.Index


        If row >= 0 Then
            Dim ent As New frmEntSalones
            ent.Text = "Ver Salones"
            ent.CargarDatos(dgvGrilla.Rows(row).Cells("SalonId").Value)
            ent.ShowDialog()

        Else
            MsgBox("Seleccione alguna celda")
        End If

    End Sub
    Public Overrides Sub Eliminar()
        Dim row As Integer
        Dim col As Integer

        If dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        row = dgvGrilla.CurrentRow.Index
        col = dgvGrilla.CurrentCell.ColumnIndex

        If row >= 0 Then
            'Envio el mensaje para la confirmacion de eliminación
            'El resultado me lo dice con una variable tipo MsgBoxResult

            Dim confirma2 As MsgBoxResult = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")

            'Aplico una condicional para saber si se confirmó la eliminación

            If confirma2 = MsgBoxResult.Yes Then

                'Le indico al controlador el Id del registro que deseo eliminar, tomandolo 
                'de la grilla seleccionada

                ctlSal.SetSalonId((dgvGrilla.Rows(row).Cells(0).Value))

                'Elimino el registro usando el Id cargado anteriormente

                ctlSal.EliminarSalon()

                'Refresco la grilla para que ya no figure el registro eliminado 

                loadGrid()

                'Establesco que quede seleccionada una celda arriba del registro borrado,
                'y si no queda más ninguna para seleccionar, no selecciono nada  

                If row > 0 Then
                    ' The row above the deleted one is selected in the same column; at index 0
                    ' nothing is selected, which avoids asking for row -1 after the reload.
                    dgvGrilla.CurrentCell = dgvGrilla.Rows(row - 1).Cells(col)
                Else
                    'No seleccionó nada
                End If

            Else

                'Acá no se eliminó el registro, por lo tanto no hago nada
            End If

        Else

            MsgBox("Seleccione alguna celda")
        End If

    End Sub

    Private Sub dgvGrilla_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' A double-click opens the edit window when that button is shown and otherwise the
        ' read-only view; with neither button visible it does nothing.
        If butModificar.Visible = True Then
            Modificar()
        ElseIf butVer.Visible = True Then
            Ver()
        End If
    End Sub
End Class
