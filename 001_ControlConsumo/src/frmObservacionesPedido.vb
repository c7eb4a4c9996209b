''' <summary>
''' On-screen keyboard for texts such as an order line's kitchen notes. txtCodigo starts with the
''' caller's text; _Observaciones returns the text accepted, or that starting text when closed
''' without accepting.
''' </summary>
Public Class frmObservacionesPedido

    Public _Observaciones As String = ""

    ''' <summary>
    ''' esObservacion: the text is an order line's kitchen note.
    ''' </summary>
    Public Sub ini_(ByVal esObservacion As Boolean)
        If esObservacion Then Me.Text = "Observaciones"
    End Sub

    Private Sub frmObservacionesPedido_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _Observaciones = txtCodigo.Text
        For Each tecla As String In "1234567890QWERTYUIOPASDFGHJKLÑZXCVBNM,.-@"
            Dim b As New Button With {.Text = tecla, .Size = New Size(52, 46), .Font = New Font(Font.FontFamily, 13)}
            AddHandler b.Click, AddressOf Tecla_Click
            flpTeclas.Controls.Add(b)
        Next
        txtCodigo.Focus()
    End Sub

    Private Sub Tecla_Click(sender As Object, e As EventArgs)
        txtCodigo.Text &= CType(sender, Button).Text
    End Sub

    Private Sub butEspacio_Click(sender As Object, e As EventArgs) Handles butEspacio.Click
        txtCodigo.Text &= " "
    End Sub

    Private Sub butBorrar_Click(sender As Object, e As EventArgs) Handles butBorrar.Click
        If txtCodigo.Text.Length > 0 Then txtCodigo.Text = txtCodigo.Text.Substring(0, txtCodigo.Text.Length - 1)
    End Sub

    Private Sub butAceptar_Click(sender As Object, e As EventArgs) Handles butAceptar.Click
        _Observaciones = txtCodigo.Text
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
