Partial Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents PtoSerial As System.IO.Ports.SerialPort
    Friend WithEvents timSemaforoReglas As Timer
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents lbProductos As System.Windows.Forms.ListBox
    Friend WithEvents dgvTiposProductos As System.Windows.Forms.DataGridView
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox

    Friend WithEvents pbWelravio As System.Windows.Forms.PictureBox
    Friend WithEvents cboCliente As ComboSYBEMEX
    Friend WithEvents txtProducto As System.Windows.Forms.TextBox
    Friend WithEvents pbSemaforo As System.Windows.Forms.PictureBox
    Friend WithEvents CuadroDeTexto1 As CuadroDeTexto
    Friend WithEvents chbSopaEnTaper As System.Windows.Forms.CheckBox
    Friend WithEvents chbTodoSeparado As System.Windows.Forms.CheckBox
    Friend WithEvents chbEnMesa As System.Windows.Forms.CheckBox
    Friend WithEvents chbImprimir As System.Windows.Forms.CheckBox
    Friend WithEvents lblMesa As Label
    Friend WithEvents txtMesa As TextBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents dgvPedido As DataGridView
    Friend WithEvents lblCambio As Label
    Friend WithEvents txtCambio As TextBox
    Friend WithEvents lblPagandoCon As Label
    Friend WithEvents lblMontoPedido As Label
    Friend WithEvents txtMontoPedido As TextBox
    Friend WithEvents txtPagandoCon As CuadroDeTexto
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Label1 As Label
    Friend WithEvents txtCambio2 As TextBox
    Friend WithEvents chb10Porcent As CheckBox
    Friend WithEvents lblMontoTotal As Label
    Friend WithEvents txtTotal As TextBox
    Friend WithEvents dgvTotal As DataGridView
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cboMotociclista As ComboSYBEMEX
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtDireccion As CuadroDeTexto
    Friend WithEvents Label13 As Label
    Friend WithEvents txtMin As CuadroDeTexto
    Friend WithEvents txtHrs As CuadroDeTexto
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents dtpPasaraAbuscar As DateTimePicker
End Class
