' Cash shifts (Turnos) of each cash PC: open, close, and the figures of the current or last one.
Public Class clsTurnos
    ''' <summary>
    ''' Key of the shift last loaded by Cargar or created by Iniciar, and 0 when none. Finalizar1,
    ''' returnFechasXturno and reabrir act on it, so one of the loaders must run first.
    ''' </summary>
    Public TurnoID As Integer
    ''' <summary>
    ''' Set only by the first getInfoTurnoActual overload.
    ''' </summary>
    Public conTurnoDeAyer As Boolean
    ''' <summary>
    ''' The shift's number within its business day on its PC, set by Cargar or Iniciar and read
    ''' through returnTurno.
    ''' </summary>
    Private Nro As Integer

    ''' <summary>
    ''' Takes the first row of an already ordered result. An empty result resets TurnoID and Nro to
    ''' 0, so a failed lookup also forgets the previously loaded shift.
    ''' </summary>
    Private Function Cargar(dt As DataTable) As Boolean
        If dt.Rows.Count = 0 Then
            TurnoID = 0
            Nro = 0
            Return False
        End If
        TurnoID = dt.Rows(0)("TurnoID")
        Nro = VariableGeneral.NZ(dt.Rows(0)("Nro"), 0)
        Return True
    End Function

    Private Function TurnoAbierto() As DataTable
        ' Returns the open shifts of this PC, newest first, so Cargar picks the latest one.
        Return BD.ConsultaVer("SELECT * FROM Turnos WHERE FechaFin IS NULL AND PC = @p0 ORDER BY TurnoID DESC", Prm(My.Computer.Name))
    End Function

    ' The open shift of this PC; info gets "Turno <Nro> - <opened by>".
    Public Function getInfoTurnoActual(Optional ByRef info As String = "") As Boolean
        Dim dt As DataTable = TurnoAbierto()
        If Not Cargar(dt) Then Return False
        Dim ini As Date = dt.Rows(0)("FechaIni")
        ' Example with a cut-off hour of 6: a shift opened yesterday at 22:00 and checked today at
        ' 07:00 gives True. The same shift checked today at 05:00 gives False, because the cut-off
        ' has not passed yet.
        conTurnoDeAyer = ini < Today.AddHours(VariableGeneral._horaCierreTurno) And Now >= Today.AddHours(VariableGeneral._horaCierreTurno)
        ' The name comes from Meseros through the shift's PersonalID, and is "" when no row
        ' matches.
        info = "Turno " & Nro & " - " & NombrePersonal(VariableGeneral.NZ(dt.Rows(0)("PersonalID"), 0))
        Return True
    End Function

    Public Function getInfoTurnoActual(ByRef fechaIni As Date, ByRef montoIniBs As Double, ByRef montoIniDolares As Double, ByRef personalID As Integer) As Boolean
        Dim dt As DataTable = TurnoAbierto()
        If Not Cargar(dt) Then Return False
        ' Fills the outputs only when an open shift exists; otherwise they keep the caller's
        ' values.
        LeerFila(dt.Rows(0), fechaIni, montoIniBs, montoIniDolares, personalID)
        Return True
    End Function

    Private Sub LeerFila(r As DataRow, ByRef fechaIni As Date, ByRef montoIniBs As Double, ByRef montoIniDolares As Double, ByRef personalID As Integer)
        fechaIni = r("FechaIni")
        montoIniBs = VariableGeneral.NZ(r("MontoIni"), 0)
        montoIniDolares = VariableGeneral.NZ(r("MontoIniDolar"), 0)
        personalID = VariableGeneral.NZ(r("PersonalID"), 0)
    End Sub

    ' Is there an open shift on any PC?
    Public Function getInfoTurnoActualEnCualquierPC() As Boolean
        ' Loads TurnoID and Nro of the newest open shift on any PC, not just this one.
        Return Cargar(BD.ConsultaVer("SELECT * FROM Turnos WHERE FechaFin IS NULL ORDER BY TurnoID DESC"))
    End Function

    Public Function HayTurnosAbiertos() As Boolean
        ' Counts open shifts across all PCs without loading any of them.
        Return BD.ConsultaVer("SELECT count(*) FROM Turnos WHERE FechaFin IS NULL").Rows(0)(0) > 0
    End Function

    ' The last closed shift of this PC: its close, the amounts left in the till and who closed it.
    Public Function getultimaInfo(ByRef fechaFin As Date, ByRef montoFinBs As Double, ByRef montoFinDolares As Double, ByRef personalID As Integer) As Boolean
        ' Ordering by FechaFin picks the most recently closed shift, not the most recently opened.
        ' Cargar also loads its TurnoID, which reabrir relies on.
        Dim dt As DataTable = BD.ConsultaVer("SELECT * FROM Turnos WHERE FechaFin IS NOT NULL AND PC = @p0 ORDER BY FechaFin DESC", Prm(My.Computer.Name))
        If Not Cargar(dt) Then Return False
        Dim r As DataRow = dt.Rows(0)
        fechaFin = r("FechaFin")
        montoFinBs = VariableGeneral.NZ(r("MontoFin"), 0)
        montoFinDolares = VariableGeneral.NZ(r("MontoFinDolar"), 0)
        personalID = VariableGeneral.NZ(r("PersonalID"), 0)
        Return True
    End Function

    ' Shift Nro of PC pc, to print its closing again.
    Public Sub getInfoReimprimir(ByRef fechaIni As Date, ByRef montoIniBs As Double, ByRef montoIniDolares As Double, ByRef personalID As Integer, nroTurno As Integer, meseroID As Integer, pc As String)
        ' One PC reuses the same Nro on different days, so the newest TurnoID wins. When nothing
        ' matches, the outputs stay untouched.
        Dim dt As DataTable = BD.ConsultaVer("SELECT * FROM Turnos WHERE Nro = @p0 AND PC = @p1 ORDER BY TurnoID DESC", Prm(nroTurno, pc))
        If Cargar(dt) Then LeerFila(dt.Rows(0), fechaIni, montoIniBs, montoIniDolares, personalID)
    End Sub

    ' Opens a shift on this PC; hayProgramados tells whether take-away orders wait to be picked up.
    Public Sub Iniciar(personalID As Integer, fecha As Date, montoIniBs As Double, montoIniDolares As Double, esAM As Boolean, ByRef hayProgramados As Boolean)
        ' Start of the business day containing fecha. Example with cut-off 6: an opening at 03:00
        ' on the 10th gives 06:00 on the 9th, and an opening at 14:00 gives 06:00 on the 10th.
        Dim inicioDia As Date = If(fecha.Hour < VariableGeneral._horaCierreTurno, fecha.Date.AddDays(-1), fecha.Date).AddHours(VariableGeneral._horaCierreTurno)
        ' Example: two earlier shifts on this PC since that start make the new one number 3.
        Dim nroSig As Integer = BD.ConsultaVer("SELECT count(*) FROM Turnos WHERE PC = @p0 AND FechaIni >= @p1", Prm(My.Computer.Name, inicioDia)).Rows(0)(0) + 1
        ' The new key comes back in TurnoID, so Finalizar1 can close this shift later. The AM flag
        ' is stored through Bit.
        BD.ConsultaInsertar3("@p0,@p1,@p2,@p3,@p4,@p5,@p6", "Turnos(FechaIni,PersonalID,MontoIni,MontoIniDolar,PC,Nro,AM)", TurnoID, "",
                             Prm(fecha, personalID, montoIniBs, montoIniDolares, My.Computer.Name, nroSig, Bit(esAM)))
        Nro = nroSig
        ' True when any take-away visit has a pickup time later than the opening moment.
        hayProgramados = BD.ConsultaVer("SELECT count(*) FROM ParaLlevar INNER JOIN Visitas ON Visitas.ParaLlevarID = ParaLlevar.ParaLlevarID WHERE ParaLlevar.HoraRecoger > @p0",
                                        Prm(fecha)).Rows(0)(0) > 0
    End Sub

    ' Closes the current shift with the amounts counted in the till.
    Public Function Finalizar1(fecha As Date, observaciones As String, montoFinBs As Double, montoFinDolares As Double) As Boolean
        ' With no loaded shift, it returns False without touching the database. It returns True
        ' only when exactly one row was updated.
        If TurnoID = 0 Then Return False
        Return BD.ConsultWithOutAlerts("UPDATE Turnos SET FechaFin=@p0, Observaciones=@p1, MontoFin=@p2, MontoFinDolar=@p3 WHERE TurnoID=@p4",
                                       Prm(fecha, observaciones, montoFinBs, montoFinDolares, TurnoID)) = 1
    End Function

    Public Function returnTurno() As Integer
        Return Nro
    End Function

    ' Start and end of shift TurnoID (end = now while it is open), who opened it and its opening amounts.
    Public Sub returnFechasXturno(ByRef fechaIni As Date, ByRef fechaFin As Date, ByRef mesero As String, ByRef resumido As String,
                                  ByRef montoIniBs As Double, ByRef montoIniDolares As Double, ByRef cobraEnDolares As Double, ByRef montoActualDolares As Double)
        Dim dt As DataTable = BD.ConsultaVer("SELECT Turnos.*, Meseros.Nombre FROM Turnos LEFT JOIN Meseros ON Meseros.MeseroID = Turnos.PersonalID WHERE TurnoID = @p0", Prm(TurnoID))
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        fechaIni = r("FechaIni")
        ' An open shift has a null FechaFin, so the end reported is the current time.
        fechaFin = VariableGeneral.NZ(r("FechaFin"), Now)
        mesero = VariableGeneral.NZ(r("Nombre"), "")
        resumido = "Turno " & VariableGeneral.NZ(r("Nro"), 0) & " - " & mesero
        montoIniBs = VariableGeneral.NZ(r("MontoIni"), 0)
        montoIniDolares = VariableGeneral.NZ(r("MontoIniDolar"), 0)
        ' cobraEnDolares receives the closing dollar amount, which is 0 while the shift is open.
        ' montoActualDolares is simply the opening dollar amount.
        cobraEnDolares = VariableGeneral.NZ(r("MontoFinDolar"), 0)
        montoActualDolares = montoIniDolares
    End Sub

    ' Puts the start and end of shift TurnoID in date and time pickers' values.
    Public Sub returnFechasXturno(ByRef desdeFecha As Date, ByRef desdeHora As Date, ByRef hastaFecha As Date, ByRef hastaHora As Date)
        Dim ini, fin As Date
        ' The literal arguments take the outputs this overload does not need.
        returnFechasXturno(ini, fin, "", "", 0, 0, 0, 0)
        ' ini keeps the default Date when TurnoID matches no row, and the pickers' values are then
        ' left as they were.
        If ini = Nothing Then Exit Sub
        desdeFecha = ini
        desdeHora = ini
        hastaFecha = fin
        hastaHora = fin
    End Sub

    Public Function DevolverTurnos() As DataTable
        ' Style 103 formats FechaIni as dd/mm/yyyy in the label. The list is newest first, and a
        ' missing staff name shows as "".
        Return BD.ConsultaVer("SELECT Turnos.TurnoID, 'Turno ' + CAST(Turnos.Nro AS varchar) + ' ' + CONVERT(char(10), Turnos.FechaIni, 103) + ' - ' + COALESCE(Meseros.Nombre, '') AS Turno FROM Turnos LEFT JOIN Meseros ON Meseros.MeseroID = Turnos.PersonalID ORDER BY Turnos.FechaIni DESC")
    End Function

    ' Closes shifts of other days left open, at the hour of their last sale.
    Public Sub ActualizarTurnos()
        ' Only shifts opened before yesterday's midnight are closed. Each gets the latest
        ' DetalleCuenta.Hora from its PC since it opened, or its own FechaIni when there was no
        ' sale. A shift opened yesterday afternoon stays open.
        BD.ConsultWithOutAlerts("UPDATE Turnos SET FechaFin = COALESCE((SELECT max(DetalleCuenta.Hora) FROM DetalleCuenta WHERE DetalleCuenta.PC = Turnos.PC AND DetalleCuenta.Hora >= Turnos.FechaIni), Turnos.FechaIni) WHERE FechaFin IS NULL AND FechaIni < @p0",
                                Prm(Today.AddDays(-1)))
    End Sub

    Public Sub ActualizarMontoIniBs(monto As Double, idTurno As Integer)
        ' Acts on the given idTurno, not on the loaded TurnoID.
        BD.ConsultWithOutAlerts("UPDATE Turnos SET MontoIni=@p0 WHERE TurnoID=@p1", Prm(monto, idTurno))
    End Sub

    ' Was the last shift of this PC a morning shift?
    Public Function getultimoTurnoAm() As Boolean
        Dim dt As DataTable = BD.ConsultaVer("SELECT AM FROM Turnos WHERE PC = @p0 ORDER BY TurnoID DESC", Prm(My.Computer.Name))
        ' Reads the newest shift of this PC whether it is open or closed. Only an AM value of 1
        ' counts as morning, and no shifts gives False.
        Return dt.Rows.Count > 0 AndAlso VariableGeneral.NZ(dt.Rows(0)(0), 0) = 1
    End Function

    ' Opens again the shift loaded by getultimaInfo.
    Public Sub reabrir()
        ' Clearing FechaFin makes the shift match the open-shift lookups again. It depends on
        ' TurnoID having been loaded first.
        BD.ConsultWithOutAlerts("UPDATE Turnos SET FechaFin = NULL WHERE TurnoID=@p0", Prm(TurnoID))
    End Sub

    Private Function NombrePersonal(meseroID As Integer) As String
        Dim dt As DataTable = BD.ConsultaVer("SELECT Nombre FROM Meseros WHERE MeseroID=@p0", Prm(meseroID))
        ' Returns "" when no Meseros row matches.
        Return If(dt.Rows.Count > 0, VariableGeneral.NZ(dt.Rows(0)(0), ""), "")
    End Function
End Class
