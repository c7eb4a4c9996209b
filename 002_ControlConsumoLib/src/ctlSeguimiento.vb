' Body measurements of a gym client over time.
Public Class ctlSeguimiento
    Private SeguimientoID As Integer

    Public Sub SetSeguimientoID(ByVal ID As Integer)
        SeguimientoID = ID
    End Sub
    Public Sub GuardarSeguimiento(ByVal Fecha As Date, ByVal Peso As Double, ByVal Espalda As Double, ByVal Pecho As Double, ByVal Hombros As Double, ByVal BrazoD As Double, ByVal BrazoI As Double, ByVal CinturaA As Double, ByVal CinturaM As Double, ByVal CinturaB As Double, ByVal Caderas As Double, ByVal Gluteos As Double, ByVal PiernaD As Double, ByVal PiernaI As Double, ByVal GemeloD As Double, ByVal GemeloI As Double, ByVal Observacion As String, ByVal PacienteID As Integer)
        ' Each key serves as both column name and parameter name, so it must match a Seguimiento
        ' column exactly.
        Dim p As New Dictionary(Of String, Object) From {{"Fecha", Fecha}, {"Peso", Peso}, {"Espalda", Espalda}, {"Pecho", Pecho}, {"Hombros", Hombros}, {"BrazoD", BrazoD}, {"BrazoI", BrazoI}, {"CinturaA", CinturaA}, {"CinturaM", CinturaM}, {"CinturaB", CinturaB}, {"Caderas", Caderas}, {"Gluteos", Gluteos}, {"PiernaD", PiernaD}, {"PiernaI", PiernaI}, {"GemeloD", GemeloD}, {"GemeloI", GemeloI}, {"Observacion", Observacion}, {"PacienteID", PacienteID}}
        If SeguimientoID = 0 Then
            ' Both joins enumerate the same unchanged dictionary, so names and parameters line up:
            ' "@Fecha, @Peso, ..." against "Seguimiento(Fecha, Peso, ...)".
            BD.ConsultaInsertar3("@" & String.Join(", @", p.Keys), "Seguimiento(" & String.Join(", ", p.Keys) & ")", SeguimientoID, "", p)
        Else
            ' Builds "Fecha = @Fecha, Peso = @Peso, ..."; the ID, an Integer, is written into the
            ' WHERE text rather than bound as a parameter.
            BD.ConsultWithOutAlerts("update Seguimiento set " & String.Join(", ", p.Keys.Select(Function(k) k & " = @" & k)) & " where SeguimientoID = " & SeguimientoID, p)
        End If
    End Sub
End Class
