Imports ControlConsumoLib

''' <summary>
''' Asks for the licence's user name and key. A key that License.IsGoodKey accepts is stored in
''' the registry, where frmMain's check reads it; this window grants no temporary licence.
''' </summary>
Public Class frmLicense

    Public gLicenceTemporal As Boolean = False

    Private Sub butAceptar_Click(sender As Object, e As EventArgs) Handles butAceptar.Click
        Dim lic As New License
        If lic.IsGoodKey(VariableGeneral.ApplicationName, txtUsuario.Text, txtClave.Text, "&&&&&&&&&&&&&&&&", "0123456789ABCDEFGHJKLMNPQRSTUVWXYZ") Then
            Dim llave As String = "HKEY_CURRENT_USER\" & VariableGeneral.ApplicationName.Replace(" ", "_")
            My.Computer.Registry.SetValue(llave, "Username", txtUsuario.Text.Trim)
            My.Computer.Registry.SetValue(llave, "Key", txtClave.Text.Trim.ToUpper)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MsgBox("La clave de licencia no es valida")
        End If
    End Sub

    Private Sub butCancelar_Click(sender As Object, e As EventArgs) Handles butCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
