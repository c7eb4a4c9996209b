' Declares a Windows Forms form's controls, the ControlConsumoLib controller objects it holds, and
' the flags, amounts and IDs its other code shares. Construction runs the field initializers
' first, which creates the controllers, and then InitializeComponent, which creates the controls.
' Dispose releases the designer's component container and then the base form.
Imports ControlConsumoLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPagoParcial
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True), not
            ' from finalization, and only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblApellido As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents lblMesa As System.Windows.Forms.Label
    Friend WithEvents txtMesa As System.Windows.Forms.TextBox
    Friend WithEvents dgvDetalle As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgvCuenta As System.Windows.Forms.DataGridView
    Friend WithEvents butPagoTotal As System.Windows.Forms.Button
    Friend WithEvents butPagoParcial As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents chb10Porcent As System.Windows.Forms.CheckBox
    Friend WithEvents lblDscto As System.Windows.Forms.Label
    Friend WithEvents txtDescuento As ControlConsumo.CuadroDeTexto
    Friend WithEvents lblDsctoProcentaje As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTotalParcial As System.Windows.Forms.TextBox
    Friend WithEvents butAplicarDscto As System.Windows.Forms.Button
    Friend WithEvents butAbrirCaja As System.Windows.Forms.Button
    Friend WithEvents butImprimirCuenta As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMontoTotal As System.Windows.Forms.TextBox
    Friend WithEvents PagoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTipoCambio As System.Windows.Forms.TextBox
    Friend WithEvents CambioCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chbTodo As System.Windows.Forms.CheckBox
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents butFactura As System.Windows.Forms.Button
    Friend WithEvents cboCuentas As System.Windows.Forms.ComboBox
    Friend WithEvents butDescuento As System.Windows.Forms.Button

    ''' <summary>
    ''' Each form instance gets its own controllers. ReadOnly stops the fields from being reassigned
    ''' but does not stop the objects' state from changing.
    ''' </summary>
    Private ReadOnly ctlVis As New ctlVisitas
    Private ReadOnly ctlDet As New ctlDetalleCuenta
    Private ReadOnly ctlMes As New ctlMesas
    Private ReadOnly ctMesA As New ctlMesaAdicionales
#Region " Connection Access data object "
    Private ReadOnly ctlAnt As New ctlAnticipos
    Private ReadOnly clsAntCuenta As New clsAnticiposCuentas
    ''' <summary>
    ''' This is a second ctlDetalleCuenta instance, separate from ctlDet, so state held in one is
    ''' not seen through the other.
    ''' </summary>
    Private ReadOnly ctlCuen As New ctlDetalleCuenta

    ''' <summary>
    ''' Initial state: fromGrid and DetalleDeuda start False, EstadoServicio starts True, and APagar
    ''' starts at 0.0.
    ''' </summary>
    Private fromGrid As Boolean = False
    Private DetalleDeuda As Boolean = False
    Private EstadoServicio As Boolean = True
    Private APagar As Double = 0.0

    Private _DetCuentas As Integer
    ''' <summary>
    ''' These two fields are Public, so code outside the form can assign them directly on the
    ''' instance.
    ''' </summary>
    Public _TipoUsuarioID1 As Integer
    Public _meseroID1 As Integer
    Private _AgruparID As Integer
    ''' <summary>
    ''' clienteID is set to 0 explicitly. _DetCuentas and _AgruparID also hold 0, as the Integer
    ''' default.
    ''' </summary>
    Private clienteID As Integer = 0
#End Region

    ''' <summary>
    ''' Field initializers run before this body, so the controllers exist already. The control
    ''' fields stay Nothing until InitializeComponent returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
