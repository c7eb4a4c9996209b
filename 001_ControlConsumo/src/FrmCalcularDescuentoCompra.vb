''' <summary>
''' Works out the discount a paid amount represents against a total, shows it in txtdescuento and
''' keeps it in the public _Descuento for callers; Guardar only closes the form.
''' </summary>
Public Class FrmCalcularDescuentoCompra
    Public _Descuento As Double
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim DescuentoPorcentual As Double
        ' The paid share of the total, as a percentage: paying 80 of 100 gives 80 here, and a
        ' discount of 20 just below.
        DescuentoPorcentual = CDbl(txtMontoPagado.Text) / CDbl(txtMontoTotal.Text) * 100
        _Descuento = 100 - DescuentoPorcentual
        txtdescuento.Text = _Descuento
    End Sub

    Private Sub FrmCalcularDescuentoCompra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
    End Sub

    Public Overrides Sub Guardar()
        Me.Close()
    End Sub
End Class
