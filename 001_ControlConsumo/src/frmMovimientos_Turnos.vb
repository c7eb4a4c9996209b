' Lists every shift, newest first. Agregar inserts a Movimientos_Turnos row linking the selected
' shift to the movement set by cargarDatos. cargarDatos must run before Agregar, or the link uses
' movement ID 0.
Imports ControlConsumoLib
''' <summary>
''' Ties a money movement to a shift: lists the shifts and Agregar records the one selected in
''' Movimientos_Turnos.
''' </summary>
Public Class frmMovimientos_Turnos

    Private _movimientoID As Integer

    Public Sub cargarDatos(movimientoID As Integer)
        _movimientoID = movimientoID
    End Sub

    Private Sub frmMovimientos_Turnos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgvTurnos.DataSource = BD.ConsultaVer("SELECT TurnoID, Nro, FechaIni, FechaFin, PC FROM Turnos ORDER BY TurnoID DESC")
        dgvTurnos.Columns("TurnoID").Visible = False
    End Sub

    Private Sub butAgregar_Click(sender As Object, e As EventArgs) Handles butAgregar.Click
        If dgvTurnos.CurrentRow Is Nothing Then
            MsgBox("Seleccione un turno")
            Exit Sub
        End If
        ' ConsultWithOutAlerts shows no message and returns 1 or 0; the dialog closes with OK
        ' either way.
        BD.ConsultWithOutAlerts("INSERT INTO Movimientos_Turnos(MovimientoID,TurnoID) VALUES (@m,@t)", New Dictionary(Of String, Object) From {{"@m", _movimientoID}, {"@t", dgvTurnos.CurrentRow.Cells("TurnoID").Value}})
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
