' Lists the dates a package line was used and lets staff add a use stamped with the current moment
' or delete one. The line's used count is kept in step with each change. cargarDatos must run
' first, because it stores the package line ID that Insertar, VerificarPaquete and Eliminar rely
' on.
Imports ConfigRennelor.configuration

Public Class frmUsoPaquetes
    Inherits FrmAheredar2
    Private ReadOnly ctlDetPaq As ctlDetalleCuentas_Paquetes = New ctlDetalleCuentas_Paquetes
    Dim idDetallePaquete As Integer
    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer

    Sub cargarDatos(ByVal iddetalle As Integer)
        idDetallePaquete = iddetalle
        dgvGrilla.DataSource = ctlDetPaq.devolverUsoPaquete(iddetalle)
        dgvGrilla.ReadOnly = True
        dgvGrilla.Columns("DetalleCuenta_PaqueteID").Visible = False
        dgvGrilla.Columns("UsoPaqueteID").Visible = False
        dgvGrilla.Columns("FechaUso").Visible = True

    End Sub
    ''' <summary>
    ''' Resetting the usage ID to 0 makes GuardarUsoPaquete insert rather than update. When the
    ''' check fails, the method exits before the grid is reloaded.
    ''' </summary>
    Public Overrides Sub Insertar()
        ctlDetPaq.SetUsoPaqueteID(0)
        If VerificarPaquete(idDetallePaquete) Then
            ctlDetPaq.GuardarUsoPaquete(Now, idDetallePaquete)
            ctlDetPaq.ActualizarCantidadUsada(idDetallePaquete, 1)
            MsgBox("Sesion Insertada")
        Else : Exit Sub
        End If
        dgvGrilla.DataSource = ctlDetPaq.devolverUsoPaquete(idDetallePaquete)
    End Sub
    ''' <summary>
    ''' Reads the detail row's columns by position, using the field idDetallePaquete rather than the
    ''' id argument. A positive column 1 acts as a limit: with 10 in columns 1 and 2, the sessions
    ''' count as complete. Expiry applies only outside FenreraTecho12, and only a later day fails,
    ''' so the column-3 date itself still passes.
    ''' </summary>
    Function VerificarPaquete(ByVal id As Integer) As Boolean
        Dim dt As DataTable = ctlDetPaq.DevolverDetalleXID(idDetallePaquete)
        If dt.Rows(0)(1) > 0 Then
            If dt.Rows(0)(1) <= dt.Rows(0)(2) Then
                MsgBox("El cliente ya completo sus sesiones")
                Return False
            ElseIf Date.Compare(Date.Today, CDate(dt.Rows(0)(3)).Date) > 0 And gStyleBoliches1 <> styleBolichesId.FenreraTecho12 Then
                MsgBox("El paquete ya esta vencido")
                Return False
            Else : Return True
            End If
        ElseIf Date.Compare(Date.Today, CDate(dt.Rows(0)(3)).Date) > 0 And gStyleBoliches1 <> styleBolichesId.FenreraTecho12 Then
            MsgBox("El paquete ya esta vencido")
            Return False
        Else : Return True
        End If
    End Function
    Public Overrides Sub Eliminar()
        If dgvGrilla.Rows.Count = 0 Then : Exit Sub : End If
        Dim IDRow As Integer
        Dim IDCol As Integer
        IDRow = dgvGrilla.CurrentRow.Index
        IDCol = dgvGrilla.CurrentCell.ColumnIndex
        If IDRow >= 0 Then
            Dim rtn As MsgBoxResult = MsgBox("Desea eliminar el registro? ", MsgBoxStyle.YesNo, " Eliminar ")
            If rtn = MsgBoxResult.Yes Then
                ' Cell 0 holds UsoPaqueteID, the first column returned by Devolver, even though
                ' that column is hidden. The used count drops by one before the row is deleted.
                ctlDetPaq.SetUsoPaqueteID(dgvGrilla.Rows(IDRow).Cells(0).Value)
                ctlDetPaq.ActualizarCantidadUsada(idDetallePaquete, -1)
                ctlDetPaq.EliminarUsoPaquetes()
            End If

            ' Reloaded whether or not the deletion was confirmed.
            dgvGrilla.DataSource = ctlDetPaq.devolverUsoPaquete(idDetallePaquete)
        Else
            MsgBox("Selecione una celda")
        End If
    End Sub
    Sub ActualizarCantidadUsada()
    End Sub
    Private Sub frmUsoPaquetes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        butModificar.visible = false
        butver.visible = false
    End Sub

    Private Sub dgvGrilla_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGrilla.CellContentClick

    End Sub


End Class
