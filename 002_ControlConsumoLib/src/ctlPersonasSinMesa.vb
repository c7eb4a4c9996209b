' Groups waiting without a table (PersonasSinMesa); their account is a visit without a table.
Public Class ctlPersonasSinMesa
    ''' <summary>
    ''' Holds the group being edited; its _PersonaSinMesaID selects insert (0) or update in
    ''' GuardarPersonaSinMesa and the row LlenarClase reads.
    ''' </summary>
    Private ReadOnly clsPer As New clsPersonasSinMesa

    Public Function GetPersonaSinMesaID() As Integer
        Return clsPer._PersonaSinMesaID
    End Function
    Public Sub SetPersonaSinMesaID(id As Integer)
        clsPer._PersonaSinMesaID = id
    End Sub

    Public Function LlenarClase() As clsPersonasSinMesa
        Dim dt As DataTable = BD.ConsultaVer("SELECT NombreFamilia, CantidadPersonas FROM PersonasSinMesa WHERE PersonaSinMesaID=@p0", Prm(clsPer._PersonaSinMesaID))
        ' With no matching row both fields keep their earlier values.
        If dt.Rows.Count > 0 Then
            clsPer._NombreFamilia = VariableGeneral.NZ(dt.Rows(0)(0), "")
            clsPer._CantidadPersonas = VariableGeneral.NZ(dt.Rows(0)(1), 0)
        End If
        Return clsPer
    End Function

    Public Sub GuardarPersonaSinMesa(nombreFamilia As String, cantidad As Integer)
        clsPer._NombreFamilia = nombreFamilia
        clsPer._CantidadPersonas = cantidad
        If clsPer._PersonaSinMesaID = 0 Then
            ' Fecha is stamped with Now only on insert; an update keeps the original date and
            ' changes only name and count.
            BD.ConsultaInsertar3("@p0,@p1,@p2", "PersonasSinMesa(NombreFamilia,CantidadPersonas,Fecha)", clsPer._PersonaSinMesaID, "", Prm(nombreFamilia, cantidad, Now))
        Else
            BD.ConsultWithOutAlerts("UPDATE PersonasSinMesa SET NombreFamilia=@p0, CantidadPersonas=@p1 WHERE PersonaSinMesaID=@p2", Prm(nombreFamilia, cantidad, clsPer._PersonaSinMesaID))
        End If
    End Sub
End Class
