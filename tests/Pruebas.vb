Imports System.Windows.Forms
Imports ControlConsumo
Imports ControlConsumoLib

' The start's gates: the licence check and the login that the selling and admin jobs begin with.
Public Class Pruebas

    <Fact>
    Public Sub LicenciaRechazaClavesQueNoSonDelNombre()
        Dim lic As New License
        Dim mascara = "&&&&&&&&&&&&&&&&", alfabeto = "0123456789ABCDEFGHJKLMNPQRSTUVWXYZ"
        Assert.False(lic.IsGoodKey(VariableGeneral.ApplicationName, "Cliente", "", mascara, alfabeto))
        Assert.False(lic.IsGoodKey(VariableGeneral.ApplicationName, "Cliente", "0000000000000000", mascara, alfabeto))
        Assert.False(lic.IsGoodKey(VariableGeneral.ApplicationName, "", "0000000000000000", mascara, alfabeto))
    End Sub

    <Fact>
    Public Sub LaContrasenaDevuelveElUsuarioYSuTipo()
        Dim clave As String = Guid.NewGuid.ToString("N").Substring(0, 12)
        Dim id As Integer, err As String = ""
        BD.ConsultaInsertar3("@n, 1, 3, @c, 'x'", "Meseros(Nombre, Activo, TipoUsuarioID, Contrasenha, Codigo)", id, err,
                             New Dictionary(Of String, Object) From {{"n", "Cajero " & clave}, {"c", clave}})
        Assert.True(id > 0, err)

        Using frm As New frmInputBoxPassword
            frm._soloClave = True
            frm.Show()
            frm.Controls("txtClave").Text = clave
            CType(frm.Controls("butAceptar"), Button).PerformClick()
            Assert.Equal(id, frm._MeseroID)
            Assert.Equal(3, frm._TipoUsuarioID)
            Assert.Equal("Cajero " & clave, frm._Nombre)
        End Using
    End Sub

End Class
