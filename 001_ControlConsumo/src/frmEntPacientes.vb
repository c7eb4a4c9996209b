' Fills the patient form and saves it as one Pacientes row. CargarDatos copies a stored patient
' into the controls for editing. Guardar reads them back into named parameters, turning numeric
' boxes into numbers with Val, and the window title decides between INSERT and UPDATE. _pacienteID
' is used only by the update; a new patient gets its ID from the database.
Imports ControlConsumoLib

''' <summary>
''' A patient's record: personal data, clinical history (MC, HEA, APP, allergies, surgeries,
''' treatments) and the price of the consultation. The mode comes from the title: "Insertar..." or
''' "Modificar...".
''' </summary>
Public Class frmEntPacientes
    Inherits ControlConsumo.FrmAHeredarEnt2

    Private _pacienteID As Integer

    Public Sub CargarDatos(ByVal PacienteID As Integer, ByVal Nombre As String, ByVal Edad As Integer, ByVal Sexo As Boolean, ByVal Direccion As String, ByVal FechaNacimiento As Date, ByVal Telefono As String,
                           ByVal APP As String, ByVal ActividadLaboral As String, ByVal EstadoCivil As String, ByVal Cant_Hijos As Integer, ByVal AlergiaMedicamentos As String, ByVal Cirugias As String,
                           ByVal ActividadFisica As String, ByVal Observaciones As String, ByVal HEA As String, ByVal MC As String, ByVal Tratamientos As String, ByVal Precio As Double)
        _pacienteID = PacienteID
        NombreCuadroDeTexto.Text = Nombre
        NombreCuadroDeTexto.EsUnicoID = PacienteID
        ' The Integer is converted to text by assignment, and Guardar turns it back with Val.
        txtEdad.Text = Edad
        chbSexo.Checked = Sexo
        txtDireccion.Text = Direccion
        ' Setting Value throws when the date lies outside the picker's MinDate/MaxDate range.
        dtpFechaNacimiento.Value = FechaNacimiento
        txtTelefono.Text = Telefono
        txtAPP.Text = APP
        txtActividadLaboral.Text = ActividadLaboral
        txtEstadoCivil.Text = EstadoCivil
        txtCantHijos.Text = Cant_Hijos
        txtAlergiaMedicamentos.Text = AlergiaMedicamentos
        txtCirugias.Text = Cirugias
        txtActividadFisica.Text = ActividadFisica
        txtObservaciones.Text = Observaciones
        txtHEA.Text = HEA
        txtMC.Text = MC
        txtTratamientos.Text = Tratamientos
        txtPrecio.Text = Precio
    End Sub

    Public Overrides Sub Guardar()
        Try
            Me.is_Dirty = False
            ' Val reads only the leading number and ignores what follows, so "abc" gives 0 and
            ' "1,5" gives 1. CInt then rounds, so "12.7" years is stored as 13. The birth date
            ' drops its time part, and a checked sex box is stored as 1.
            Dim valores As New Dictionary(Of String, Object) From {
                {"@nom", NombreCuadroDeTexto.Text}, {"@fn", dtpFechaNacimiento.Value.Date}, {"@ed", CInt(Val(txtEdad.Text))}, {"@sx", If(chbSexo.Checked, 1, 0)},
                {"@ec", txtEstadoCivil.Text}, {"@hi", CInt(Val(txtCantHijos.Text))}, {"@dir", txtDireccion.Text}, {"@tel", txtTelefono.Text},
                {"@al", txtActividadLaboral.Text}, {"@af", txtActividadFisica.Text}, {"@mc", txtMC.Text}, {"@hea", txtHEA.Text}, {"@app", txtAPP.Text},
                {"@alg", txtAlergiaMedicamentos.Text}, {"@cir", txtCirugias.Text}, {"@tra", txtTratamientos.Text}, {"@pre", Val(txtPrecio.Text)},
                {"@obs", txtObservaciones.Text}, {"@id", _pacienteID}}
            ' As with the other entry forms, a title shorter than 8 characters, or 9 for the
            ' Modificar check, throws and is shown by the Catch.
            If Me.Text.Substring(0, 8) = "Insertar" Then
                ' No PacienteID is written here, so the insert relies on the table to give the new
                ' row its ID.
                BD.ConsultWithOutAlerts("INSERT INTO Pacientes(Nombre,FechaNacimiento,Edad,Sexo,EstadoCivil,Cant_Hijos,Direccion,Telefono,ActividadLaboral,ActividadFisica,MC,HEA,APP,AlergiaMedicamentos,Cirugias,Tratamientos,Precio,Observaciones) " &
                                        "VALUES (@nom,@fn,@ed,@sx,@ec,@hi,@dir,@tel,@al,@af,@mc,@hea,@app,@alg,@cir,@tra,@pre,@obs)", valores)
            ElseIf Me.Text.Substring(0, 9) = "Modificar" Then
                BD.ConsultWithOutAlerts("UPDATE Pacientes SET Nombre=@nom,FechaNacimiento=@fn,Edad=@ed,Sexo=@sx,EstadoCivil=@ec,Cant_Hijos=@hi,Direccion=@dir,Telefono=@tel,ActividadLaboral=@al,ActividadFisica=@af," &
                                        "MC=@mc,HEA=@hea,APP=@app,AlergiaMedicamentos=@alg,Cirugias=@cir,Tratamientos=@tra,Precio=@pre,Observaciones=@obs WHERE PacienteID=@id", valores)
            End If
            ' The dialog returns OK even when the title matched neither mode and nothing was
            ' saved.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
