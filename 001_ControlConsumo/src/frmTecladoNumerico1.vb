''' <summary>
''' On-screen numeric keypad. txtCodigo starts with the caller's value; _Observaciones returns the
''' text accepted, or that starting value when the keypad is closed without accepting.
''' </summary>
Public Class frmTecladoNumerico1

    Public _Observaciones As String = ""

    Private Sub frmTecladoNumerico1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _Observaciones = txtCodigo.Text
        For Each tecla As String In {"7", "8", "9", "4", "5", "6", "1", "2", "3", "0", ".", "<"}
            Dim b As New Button With {.Text = tecla, .Size = New Size(60, 50), .Font = New Font(Font.FontFamily, 14)}
            AddHandler b.Click, AddressOf Tecla_Click
            flpTeclas.Controls.Add(b)
        Next
        txtCodigo.Focus()
    End Sub

    Private Sub Tecla_Click(sender As Object, e As EventArgs)
        Dim tecla As String = CType(sender, Button).Text
        If tecla = "<" Then
            If txtCodigo.Text.Length > 0 Then txtCodigo.Text = txtCodigo.Text.Substring(0, txtCodigo.Text.Length - 1)
        Else
            txtCodigo.Text &= tecla
        End If
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        txtCodigo.Text = ""
    End Sub

    Private Sub butAceptar_Click(sender As Object, e As EventArgs) Handles butAceptar.Click
        _Observaciones = txtCodigo.Text
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
