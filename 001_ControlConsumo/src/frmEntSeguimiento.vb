''' <summary>
''' Edits one follow-up measurement record for a patient. CargarDatos fills the date picker and text
''' boxes, hands the record id to ctlSeg and keeps the patient id. Guardar then converts each box
''' with CDbl and passes the values, with that patient id, to ctlSeg.GuardarSeguimiento. The form's
''' title picks the mode: titles starting "Modificar" or "Insertar" both save and close the form.
''' For an edit, CargarDatos must run before Guardar so that ctlSeg and IdPaciente hold the record's
''' ids.
''' </summary>
Public Class frmEntSeguimiento
    Inherits ControlConsumo.FrmAHeredarEnt2
    Private ReadOnly ctlSeg As New ControlConsumoLib.ctlSeguimiento
    Private Sexo As Boolean

    Private IdPaciente As Integer

    Public Overrides Sub Guardar()
        Try
            ' The flag is cleared before any conversion, so it stays False even when a later CDbl
            ' throws and nothing is saved.
            is_Dirty = False
            ' A title shorter than nine characters makes Substring throw; the Catch below shows
            ' that message instead of saving.
            If Me.Text.Substring(0, 9) = "Modificar" Then
                ' CDbl parses with the current culture; an empty or non-numeric box throws, and
                ' the error is shown in a message box.
                ctlSeg.GuardarSeguimiento(FechaDateTimePicker.Value, CDbl(PesoCuadroDeTexto.Text), CDbl(EspaldaCuadroDeTexto.Text), CDbl(PechoCuadroDeTexto.Text), CDbl(HombrosCuadroDeTexto.Text),
                                          CDbl(BrazoDCuadroDeTexto.Text), CDbl(BrazoICuadroDeTexto.Text), CDbl(CinturaACuadroDeTexto.Text), CDbl(CinturaMCuadroDeTexto.Text),
                                          CDbl(CinturaBCuadroDeTexto.Text), CDbl(CaderasCuadroDeTexto.Text), CDbl(GluteosCuadroDeTexto.Text),
                                          CDbl(PiernaDCuadroDeTexto.Text), CDbl(PiernaICuadroDeTexto.Text), CDbl(GemeloDCuadroDeTexto.Text), CDbl(GemeloICuadroDeTexto.Text),
                                          ObservacionCuadroDeTexto.Text, IdPaciente)
                Me.Close()
            End If
            If Me.Text.Substring(0, 8) = "Insertar" Then
                ctlSeg.GuardarSeguimiento(FechaDateTimePicker.Value, CDbl(PesoCuadroDeTexto.Text), CDbl(EspaldaCuadroDeTexto.Text), CDbl(PechoCuadroDeTexto.Text), CDbl(HombrosCuadroDeTexto.Text),
                                          CDbl(BrazoDCuadroDeTexto.Text), CDbl(BrazoICuadroDeTexto.Text), CDbl(CinturaACuadroDeTexto.Text), CDbl(CinturaMCuadroDeTexto.Text),
                                          CDbl(CinturaBCuadroDeTexto.Text), CDbl(CaderasCuadroDeTexto.Text), CDbl(GluteosCuadroDeTexto.Text),
                                          CDbl(PiernaDCuadroDeTexto.Text), CDbl(PiernaICuadroDeTexto.Text), CDbl(GemeloDCuadroDeTexto.Text), CDbl(GemeloICuadroDeTexto.Text),
                                          ObservacionCuadroDeTexto.Text, IdPaciente)
                Me.Close()
            End If
            ' This line also runs when neither prefix matches, so the caller gets OK even though
            ' nothing was saved.
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FrmEntSeguimiento_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ModificarBindingNavigator()
        AddDirtyEvent(Me)
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo

    End Sub

    Public Sub CargarDatos(Posicion As Integer, SeguimientoID As Integer, fecha As Date, peso As Double, Espalda As Double, Pecho As Double, hombros As Double,
                           BrazoD As Double, BrazoI As Double, CinturaA As Double, CinturaM As Double, CinturaB As Double, Cadera As Double,
                           Gluteos As Double, PiernaD As Double, PiernaI As Double, GemeloD As Double, GemeloI As Double, Observacion As String, pacienteid As Integer)
        ' The record id is kept inside ctlSeg rather than on the form.
        ctlSeg.SetSeguimientoID(SeguimientoID)
        FechaDateTimePicker.Value = fecha
        ' The Double becomes text in the current culture, which CDbl reads back: 72.5 shows as
        ' "72,5" under a comma-decimal culture and converts back to 72.5.
        PesoCuadroDeTexto.Text = peso
        EspaldaCuadroDeTexto.Text = Espalda
        PechoCuadroDeTexto.Text = Pecho
        HombrosCuadroDeTexto.Text = hombros
        BrazoDCuadroDeTexto.Text = BrazoD
        BrazoICuadroDeTexto.Text = BrazoI
        CinturaACuadroDeTexto.Text = CinturaA
        CinturaMCuadroDeTexto.Text = CinturaM
        CinturaBCuadroDeTexto.Text = CinturaB
        CaderasCuadroDeTexto.Text = Cadera
        GluteosCuadroDeTexto.Text = Gluteos
        PiernaDCuadroDeTexto.Text = PiernaD
        PiernaICuadroDeTexto.Text = PiernaI
        GemeloDCuadroDeTexto.Text = GemeloD
        GemeloICuadroDeTexto.Text = GemeloI
        ObservacionCuadroDeTexto.Text = Observacion
        ' This is the only place IdPaciente is set; without this call it stays 0.
        IdPaciente = pacienteid
    End Sub

    Private Property VerificarRdboton As Boolean

End Class
