' The shifts a money movement belongs to (Movimientos_Turnos).
Public Class ctlMovimientos_Turnos
    ''' <summary>
    ''' Id of the link row that EliminarMovimientos_Turno deletes; it stays 0 until
    ''' SetMovimientos_TurnoID is called.
    ''' </summary>
    Private Movimientos_TurnoID As Integer

    Public Sub SetMovimientos_TurnoID(id As Integer)
        Movimientos_TurnoID = id
    End Sub

    ''' <summary>
    ''' The inner join gives one row per shift linked to the movement; a movement with no links
    ''' gives an empty table.
    ''' </summary>
    Public Function DevolverMovimientosTurnosPorMovimientoID(movimientoID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT Movimientos_Turnos.Movimientos_TurnoID, Turnos.TurnoID, Turnos.Nro, Turnos.FechaIni, Turnos.FechaFin, Turnos.PC FROM Movimientos_Turnos INNER JOIN Turnos ON Turnos.TurnoID = Movimientos_Turnos.TurnoID WHERE Movimientos_Turnos.MovimientoID=@p0",
                              Prm(movimientoID))
    End Function

    Public Sub EliminarMovimientos_Turno()
        BD.ConsultWithOutAlerts("DELETE FROM Movimientos_Turnos WHERE Movimientos_TurnoID=@p0", Prm(Movimientos_TurnoID))
    End Sub
End Class
