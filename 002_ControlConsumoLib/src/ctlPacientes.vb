''' <summary>
''' Lists and deletes Pacientes rows for the id set with SetPacienteID. With an empty search,
''' devolverPacientes returns every patient by Nombre; otherwise field and search are appended as
''' raw SQL after WHERE, so search must bring its own operator, as in "like '%a%'". EliminarPaciente
''' shows a message box when the delete call returns 0.
''' </summary>
Public Class ctlPacientes
    Private PacienteID As Integer

    Public Sub SetPacienteID(ByVal ID As Integer)
        PacienteID = ID
    End Sub
    Public Function devolverPacientes(ByVal search As String, ByVal field As String) As DataTable
        Const lista As String = "select PacienteID, Nombre, FechaNacimiento, Edad, Sexo, EstadoCivil, Cant_Hijos, Direccion, Telefono, ActividadLaboral, ActividadFisica, MC, HEA, APP, AlergiaMedicamentos, Cirugias, Tratamientos, Precio, Observaciones from Pacientes"
        If search.Length = 0 Then Return BD.ConsultaVer(lista & " order by Nombre")
        Return BD.ConsultaVer("select * from (" & lista & ") as tab1 where " & field & " " & search & " order by Nombre")
    End Function
    Public Sub EliminarPaciente()
        If BD.ConsultWithOutAlerts("delete from Pacientes where PacienteID = @id", New Dictionary(Of String, Object) From {{"id", PacienteID}}) = 0 Then
            MsgBox("no se puede eliminar el paciente, se encuentra en uso")
        End If
    End Sub
End Class
