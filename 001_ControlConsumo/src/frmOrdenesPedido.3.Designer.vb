Partial Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

    Friend WithEvents txtPedidoTelefono As CuadroDeTexto
    Friend WithEvents txtPedidoNIT As CuadroDeTexto
    Friend WithEvents txtPedidoNombreFactura As CuadroDeTexto
    Friend WithEvents txtPedidoNombre As CuadroDeTexto
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEsperandoCantidad As CuadroDeTexto
    Friend WithEvents txtEsperandoNombre As CuadroDeTexto
    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txtObservaciones As CuadroDeTexto
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dgvDetalle As System.Windows.Forms.DataGridView
    Friend WithEvents LblOrden As System.Windows.Forms.Label
    Friend WithEvents dtpFechaEntrega As DateTimePicker
    Friend WithEvents butUp As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butDown As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butCliente As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butBuscarProducto As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butCalendario As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butenEspera As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butPedidoLlevar As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butFactura As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butImprimirCuenta As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butEnviar As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butAlCredito As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butPagoalcontado As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butPagoTotal As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butCuentaAlcredito As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butSepararCuenta As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butCambiarMesa As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butPagoParcial As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butDireccion As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnMinuto As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnHora As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnTelefono As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnNit As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnNombreFac As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnNombre As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butEsperandoCantidad As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butEsperandoNombre As Syncfusion.Windows.Forms.ButtonAdv
End Class
