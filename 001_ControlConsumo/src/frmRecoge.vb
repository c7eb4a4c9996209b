' Dialog that collects a name and a cell number into _nombre1 and _celular, which the caller reads
' after DialogResult.OK. For configuration styles 268 and 389 it requires both fields and an
' 8-character number. For other styles it stores the input unchecked.
Imports ConfigRennelor

Public Class frmRecoge
    Public _nombre1 As String
    Public _celular As Integer

    Private Sub butEnviar_Click(sender As Object, e As EventArgs) Handles butEnviar.Click
        If configuration.gStyleBoliches1 = 268 Or configuration.gStyleBoliches1 = 389 Then
            If txtNombre.Text = "" Or txtCelular.Text = "" Then
                MsgBox("No deje los campos sin datos")
            Else
                ' The check counts characters only. CInt then parses the text.
                If txtCelular.Text.Length <> 8 Then
                    MsgBox("El nro de celular debe contener 8 digitos")
                Else
                    _nombre1 = txtNombre.Text
                    _celular = CInt(txtCelular.Text)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()

                End If
            End If
        Else
            _nombre1 = txtNombre.Text
            _celular = CInt(txtCelular.Text)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub frmRecoge_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Style 196 gets the client labels here but not the validation in butEnviar_Click.
        If configuration.gStyleBoliches1 = 268 Or configuration.gStyleBoliches1 = 389 Or configuration.gStyleBoliches1 = 196 Then
            Me.Label1.Text = " Cliente"
            Me.Text = "Registro del Cliente"
        End If
    End Sub

End Class
