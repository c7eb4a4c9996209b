''' <summary>
''' Clicking the button selects all text in the text box and copies it to the clipboard.
''' </summary>
Public Class frmLicenciaEmail

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TextBox1.SelectAll()
        TextBox1.Copy()
    End Sub

    Private Sub frmEmail_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
