''' <summary>
''' Drives clsQRupones through a coupon flow. butValidar looks up the typed code; only a coupon
''' whose state is "Vigente" fills the customer fields, stores its ID in _CuponID and shows the
''' redeem button. butCanjear then redeems that ID and, on success, records a repurchase sale tied
''' to the coupon, while butCrearVenta records a standalone sale from the same fields. _CuponID
''' enforces the validate-then-redeem order, since redeeming exits silently while it is 0.
''' </summary>
Public Class frmQRuponesTest
    ''' <summary>
    ''' Zero means no validated coupon; it is reset at the start of every validation.
    ''' </summary>
    Private _CuponID As Integer = 0
    Private Sub btnCrearVenta_Click(sender As Object, e As EventArgs) Handles butCrearVenta.Click
        Dim QRupones = New clsQRupones
        Dim Remota As Boolean = False
        ' Remota False and coupon ID 0 record a plain sale not linked to any coupon; the amount is
        ' passed as raw text.
        Dim Result_CrearVenta = QRupones.CrearVenta(txtNombre.Text, txtCel.Text, txtMonto.Text, txtNIT.Text, Remota, 0, txtCodigoPais.Text)
        If Result_CrearVenta.Item1 Then
            MessageBox.Show("Venta creada con éxito")
            txtNombre.Text = ""
            txtCel.Text = ""
            txtMonto.Text = ""
            txtNIT.Text = ""
        Else
            MessageBox.Show("Error al crear venta: " & Result_CrearVenta.Item2)
        End If

    End Sub

    Private Sub butCanjear_Click(sender As Object, e As EventArgs) Handles butCanjear.Click
        If txtCodigo.Text.Length = 0 Then Exit Sub
        If _CuponID = 0 Then Exit Sub
        ' Validation puts "0" here, so this forces the user to type the repurchase amount before
        ' redeeming.
        If txtMonto.Text = "0" Or txtMonto.Text.Length = 0 Then
            MsgBox("Ponga el monto de la recompra")
            txtMonto.Focus()
            Exit Sub
        End If

        Dim QRupones = New clsQRupones
        ' Redemption happens first; if the following repurchase call fails, the redemption already
        ' made is left in place and only an error is shown.
        Dim Result_Canjear = QRupones.Canjear(_CuponID)
        If Result_Canjear.ok Then
            lblResultado.Text = Result_Canjear.mensaje
            butCanjear.Visible = False

            ' Remota True and the coupon ID link this sale to the coupon just redeemed.
            Dim Result_CrearRecompra = QRupones.CrearVenta(txtNombre.Text, txtCel.Text, txtMonto.Text, txtNIT.Text, True, _CuponID, txtCodigoPais.Text)
            If Result_CrearRecompra.Item1 Then

            Else
                MessageBox.Show("Error al crear recompra: " & Result_CrearRecompra.Item2)
            End If

        Else
            butCanjear.Visible = False
            lblResultado.Text = Result_Canjear.mensaje
            ' The technical detail is shown only when the service returned no user-facing message.
            If Result_Canjear.mensaje.Length = 0 And Result_Canjear.detalleError.Length > 0 Then
                MessageBox.Show("Error al canjear: " & Result_Canjear.detalleError)
            End If

        End If


    End Sub

    Private Sub frmQRuponesTest_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Async Sub butValidar_Click(sender As Object, e As EventArgs) Handles butValidar.Click
        ' Clears previous coupon state and customer fields first, so a failed or non-current
        ' lookup never leaves a stale ID that butCanjear could redeem; the country code defaults
        ' to "591".
        butCanjear.Visible = False
        _CuponID = 0
        txtNombre.Text = ""
        txtCel.Text = ""
        txtCodigoPais.Text = "591"
        txtNIT.Text = ""

        If txtCodigo.Text.Length = 0 Then
            lblResultado.Text = ""
            Exit Sub
        End If

        Dim QRupones = New clsQRupones
        Dim Result_Validar = Await QRupones.Validar(txtCodigo.Text)

        If Result_Validar.ok Then
            ' Any state other than "Vigente" shows the message and exits with _CuponID still 0.
            If Result_Validar.QRuponData.EstadoCupon = "Vigente" Then

            Else
                lblResultado.Text = Result_Validar.mensaje
                butCanjear.Visible = False
                Exit Sub
            End If

            _CuponID = Result_Validar.CuponID
            lblResultado.Text = Result_Validar.mensaje
            butCanjear.Visible = True
            txtNombre.Text = Result_Validar.QRuponData.ClienteNombre
            txtCel.Text = Result_Validar.QRuponData.Celular
            txtCodigoPais.Text = Result_Validar.QRuponData.CodigoPais
            txtNIT.Text = Result_Validar.QRuponData.Nit
            txtMonto.Text = "0"
            txtMonto.Focus()
        Else
            butCanjear.Visible = False
            lblResultado.Text = Result_Validar.mensaje
            If Result_Validar.mensaje.Length = 0 And Result_Validar.detalleError.Length > 0 Then
                MessageBox.Show("Error al validar: " & Result_Validar.detalleError)
            End If

        End If

    End Sub
End Class
