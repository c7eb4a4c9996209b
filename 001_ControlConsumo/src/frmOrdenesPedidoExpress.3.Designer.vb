Partial Class frmOrdenesPedidoExpress
    Inherits Syncfusion.Windows.Forms.MetroForm

    Friend WithEvents Label12 As Label
    Friend WithEvents dtpFechaEntrega As DateTimePicker
    Friend WithEvents txtPedidoTelefono As CuadroDeTexto
    Friend WithEvents txtPedidoNIT As CuadroDeTexto
    Friend WithEvents txtPedidoNombreFactura As CuadroDeTexto
    Friend WithEvents txtPedidoNombre As CuadroDeTexto
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txtEsperandoCantidad As CuadroDeTexto
    Friend WithEvents txtEsperandoNombre As CuadroDeTexto
    Friend WithEvents chbRecoge As CheckBox
    Friend WithEvents LbTarjeta As Label
    Friend WithEvents TxtObservacionMesa As TextBox
    Friend WithEvents Button5 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butUnir As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butAnularMesa As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butMesa As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butPagoalcontado As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butenEspera As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butPedidoLlevar As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butCuentas As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butFactura As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butImprimirCuenta As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butCliente As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butEnviar As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button2 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butCuentaAgrupada As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butPagoParcial As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butAlCredito As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butPagoTotal As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button1 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butDireccion As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnMinuto As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnHora As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnTelefono As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnNit As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnNombreFac As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnNombre As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butEsperandoCantidad As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butEsperandoNombre As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butRemoveAll As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butRemoveOne As Syncfusion.Windows.Forms.ButtonAdv

End Class
