Imports ControlConsumoLib

''' <summary>
''' The login: asks for a user's password and returns who it is. _MeseroID, _TipoUsuarioID and
''' _Nombre stay 0 / "" when the password is cancelled or matches no active user. Without
''' _soloClave the user's code is accepted too.
''' </summary>
Public Class frmInputBoxPassword

    Public _MeseroID As Integer = 0
    Public _TipoUsuarioID As Integer = 0
    Public _Nombre As String = ""
    Public _Mesas As Boolean = True
    Public _soloClave As Boolean = False

    Private Sub butAceptar_Click(sender As Object, e As EventArgs) Handles butAceptar.Click
        If txtClave.Text.Length = 0 Then
            txtClave.Focus()
            Exit Sub
        End If
        Dim where As String = "Activo = 1 and (Contrasenha = @clave" & If(_soloClave, "", " or Codigo = @clave") & ")"
        Dim dt As DataTable = BD.ConsultaVer("select MeseroID, TipoUsuarioID, Nombre from Meseros where " & where,
                                             New Dictionary(Of String, Object) From {{"clave", txtClave.Text}})
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            MsgBox("Contraseña incorrecta")
            txtClave.SelectAll()
            txtClave.Focus()
            Exit Sub
        End If
        _MeseroID = dt.Rows(0)("MeseroID")
        _TipoUsuarioID = dt.Rows(0)("TipoUsuarioID")
        _Nombre = dt.Rows(0)("Nombre").ToString
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub butCancelar_Click(sender As Object, e As EventArgs) Handles butCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
