''' <summary>
''' Offers the customer of a sale without a scanned coupon a new loyalty coupon: the sale is sent to
''' QRupones with the customer's name, mobile number, NIT and the amount.
''' </summary>
Public Class frmQRuponesCrear

    Private Sub butCrear_Click(sender As Object, e As EventArgs) Handles butCrear.Click
        If txtCel.Text.Trim.Length = 0 Then
            MsgBox("Ponga el celular del cliente")
            txtCel.Focus()
            Exit Sub
        End If
        Dim QRupones As New clsQRupones
        Dim resultado = QRupones.CrearVenta(txtNombre.Text, txtCel.Text, txtMonto.Text, txtNIT.Text, False, 0, txtCodigoPais.Text)
        If resultado.Item1 Then
            MessageBox.Show("QRupon creado con éxito")
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show("Error al crear QRupon: " & resultado.Item2)
        End If
    End Sub

End Class
