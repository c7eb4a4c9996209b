''' <summary>
''' Windows form that sends six trimmed text inputs, with the amount rounded, to generar1 and shows
''' the returned code, and also fills the date from a picker, clears the inputs and copies the
''' result.
''' </summary>
Public Class frmCertificacion

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cCon As New ControlConsumoLib.CodigoControl

        Dim monto As Double
        monto = CDbl(txtMonto.Text)
        ' Rounds to a whole number, with halves going up in size, so 12.5 becomes 13 instead of
        ' the default banker's 12.
        monto = Math.Round(monto, MidpointRounding.AwayFromZero)

        txtResultado.Text = cCon.generar1(txtAutorizacion.Text.Trim, txtNroFactura.Text.Trim, txtNit.Text.Trim, txtFecha.Text.Trim, CStr(monto), txtLlave.Text.Trim)
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        ' Keeps the date text in the eight-digit yyyyMMdd form.
        txtFecha.Text = Me.DateTimePicker1.Value.ToString("yyyyMMdd")
    End Sub

    Private Sub frmCertificacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The result box is left untouched.
        txtAutorizacion.Text = ""
        txtNroFactura.Text = ""
        txtNit.Text = ""
        txtFecha.Text = ""
        txtMonto.Text = ""
        txtLlave.Text = ""
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Clipboard.Clear()
        Clipboard.SetText(txtResultado.Text)
    End Sub
End Class
