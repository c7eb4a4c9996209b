' Lets the user check a coupon code typed in txtCodigo and then redeem it. Validating calls
' clsQRupones.Validar. When the coupon is in force, the returned data goes into ResultadoQrupones
' and the redeem button appears. Redeeming calls Canjear with the stored CuponID, so the two
' buttons must run in that order and share ResultadoQrupones as their state. A successful
' redemption closes the form with DialogResult OK.
Imports System.Threading.Thread

Public Class frmQRuponesCanjear

    Public ResultadoQrupones As New clsQRupones.QRuponData

    Private Sub butCanjear_Click(sender As Object, e As EventArgs) Handles butCanjear.Click

        Try

            If txtCodigo.Text.Length = 0 Then Exit Sub
            ' A zero CuponID means no coupon has passed validation, since validating resets it to
            ' zero before each call.
            If ResultadoQrupones.CuponID = 0 Then Exit Sub

            Dim Qrupones As New clsQRupones

            Dim Canje = Qrupones.Canjear(ResultadoQrupones.CuponID)
            If Canje.Item1 Then

                lblResultado.Text = Canje.Item2
                butCanjear.Visible = False

                Delay(3)

                Me.DialogResult = DialogResult.OK
                Me.Close()
            Else
                butCanjear.Visible = False
                lblResultado.Text = Canje.Item2
                ' The error box appears only when the service returned no user message but did
                ' return detail text in Item3.
                If Canje.Item2.Length = 0 And Canje.Item3.Length > 0 Then
                    MessageBox.Show("Error al canjear: " & Canje.Item3)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub frmQRuponesCanjear_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BackColor = ColorFondo
        Dim miIcono As Icon = Icon
        setIcon(miIcono)
        Icon = miIcono
    End Sub

    Private Async Sub butValidar_Click(sender As Object, e As EventArgs) Handles butValidar.Click

        Try

            butCanjear.Visible = False

            ' Clearing the stored coupon first keeps a failed or empty validation from leaving an
            ' earlier coupon redeemable.
            ResultadoQrupones.CuponID = 0
            ResultadoQrupones.ClienteNombre = ""
            ResultadoQrupones.Celular = ""
            ResultadoQrupones.CodigoPais = "591"
            ResultadoQrupones.Nit = ""

            If txtCodigo.Text.Length = 0 Then
                lblResultado.Text = ""
                Exit Try
            End If

            Dim Qrupones As New clsQRupones

            Dim Resultado As (estado As Boolean, mensaje As String, cuerpo As String, tipo As Integer, qrupon As clsQRupones.QRuponData) = Await Qrupones.Validar(txtCodigo.Text)
            If Resultado.estado Then

                ' Only a coupon whose status is exactly "Vigente" may be redeemed; any other
                ' status just shows the message and keeps the redeem button hidden.
                If Resultado.qrupon.EstadoCupon <> "Vigente" Then
                    lblResultado.Text = Resultado.mensaje
                    butCanjear.Visible = False
                    Exit Try
                End If


                Select Case Resultado.qrupon.TipoCampanaID
                    Case 1
                        MsgBox("Recuerde Los QRupones con Descuento se deben canjear despues de escoger todos los items")
                    Case 2
                        MsgBox("Recuerde Los QRupones con Monto Cortesia se deben canjear despues de escoger todos los items")
                End Select

                ResultadoQrupones = Resultado.qrupon

                lblResultado.Text = Resultado.mensaje
                butCanjear.Visible = True

                ResultadoQrupones = Resultado.qrupon

            Else
                butCanjear.Visible = False
                lblResultado.Text = Resultado.mensaje
                If Resultado.mensaje.Length = 0 And Resultado.cuerpo.Length > 0 Then
                    MessageBox.Show("Error al validar: " & Resultado.cuerpo)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
