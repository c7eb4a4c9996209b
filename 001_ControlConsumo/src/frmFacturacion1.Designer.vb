<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFacturacion1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtNit As CuadroDeTexto
    Friend WithEvents lblNit As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMonto As CuadroDeTexto
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents butImprimirFactura As System.Windows.Forms.Button
    Friend WithEvents butClose As System.Windows.Forms.Button
    Friend WithEvents cboNombre As ComboSYBEMEX
    Friend WithEvents btnNitinput As System.Windows.Forms.Button
    Friend WithEvents butNombreInput As System.Windows.Forms.Button
    Friend WithEvents butFindName As System.Windows.Forms.Button
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtCambio As CuadroDeTexto
    Friend WithEvents lblCambio As System.Windows.Forms.Label
    Friend WithEvents butCancelar As System.Windows.Forms.Button
    Friend WithEvents lblCel As System.Windows.Forms.Label
    Friend WithEvents txtCel As CuadroDeTexto
    Friend WithEvents txtComplemento As CuadroDeTexto
    Friend WithEvents butFindNitSIN As System.Windows.Forms.Button
    Friend WithEvents txtCorreo As CuadroDeTexto
    Friend WithEvents lblCorreo As System.Windows.Forms.Label
    Friend WithEvents rbTipoCI As System.Windows.Forms.RadioButton
    Friend WithEvents rbTipoNIT As System.Windows.Forms.RadioButton
    Friend WithEvents rbTipoExtranjero As System.Windows.Forms.RadioButton
    Friend WithEvents rbTipoPAsaporte As System.Windows.Forms.RadioButton
    Friend WithEvents rbTipoOtro As System.Windows.Forms.RadioButton
    Friend WithEvents gbTipos As System.Windows.Forms.GroupBox
    Friend WithEvents chbEnContingencia As System.Windows.Forms.CheckBox
    Friend WithEvents lblDescuento As System.Windows.Forms.Label
    Friend WithEvents gb1 As System.Windows.Forms.GroupBox
    Friend WithEvents butCorreoHotmail As System.Windows.Forms.Button
    Friend WithEvents butcorreoGmail As System.Windows.Forms.Button
    Friend WithEvents BannerTextProvider1 As Syncfusion.Windows.Forms.BannerTextProvider
    Friend WithEvents cboCuentas As ComboBox
    Friend WithEvents chbImprimirFisico As CheckBox
    Friend WithEvents lblNroFact As Label
    Friend WithEvents txtNroFact As CuadroDeTexto
    Friend WithEvents MiMenu As ContextMenuStrip
    Friend WithEvents butIniciarContingencia As ToolStripMenuItem
    Friend WithEvents butPropina As Button
    Friend WithEvents txtPropina As CuadroDeTexto
    Friend WithEvents lblPropina As Label
    Friend WithEvents lblEscape As System.Windows.Forms.Label
    Friend WithEvents lblF5 As System.Windows.Forms.Label
    Friend WithEvents lblF8 As System.Windows.Forms.Label

    Private ReadOnly ctlCodFac As New ControlConsumoLib.ctlCodigosFacturas()
    Private ReadOnly ctlconf As New ControlConsumoLib.ctlConfiguraciones()
    Private visitaID As Integer
    Private ReadOnly ctlclien As New ControlConsumoLib.ctlClientes()
    Private _parallevarID As Integer
    Private _meseroId As Integer
    Private _NroOrden As Integer = 0
    Private _observacion As String = ""
    Private _telefonoRecoge As String = ""
    Private _FacturaXWhatsapp As Boolean = False
    Private _mesaId As Integer = 0
    Private facturandoAnticipadamente As Boolean = False
    Public _NroOrdenCliente As Integer = 0
    Private _AgruparPagoID As Integer
    Public _ClientID As Integer = 0
    Public _tipoUsuarioID As Integer = 0
    Private _nombreCliente As String = ""
    Private pagandoConTarjetaUotro1 As Boolean = False
    Public _fromKiosko As Boolean = False
    Public _fromKioskoNombre As String = ""
    Public _fromKioskoNit As String = ""
    Public _Visitas As String = ""
    Public _idFacturaLavaseco As Integer = 0
    Public _pagandoConCuenta As Integer = 0
    Public _PagandoConNroTarjeta As String = ""
    Private ContingenciaIDini As Integer = 0
    Private motivoEventoContingencia As Integer = 0
    Private fechaInicioContingenciaini As DateTime
    Private _MontoTotal As Double = 0
    Private _MontoPropina As Double = 0
    Private ResultadoQrupones As clsQRupones.QRuponData
    Private descto As Double = 0
    Private desctoVoucher As Double = 0
    Private frmPole As frmPoleDisplay
    Private autorizacion As Long
    Private miNIT As String = ""
    Private codigo1 As String = ""
    Private _fechaLimiteEmision As String
    Private okayToClose_imprimio As Boolean = False
    Private _fromComboNombnre As Boolean = False
    Private _fromtxtNit As Boolean = False
    Private _tipoDocumento As Integer = 1
End Class
