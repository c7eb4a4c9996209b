' Declares the designer-generated half of a Windows Forms class: the child controls, a set of
' controller objects, state flags for the current order, and the font settings. The controllers
' and the DataTable are built by field initializers, so they already exist when the constructor
' calls InitializeComponent. The Dispose override releases the designer's component container
' before handing off to the base form.
Imports ControlConsumoLib
Imports System.IO.Ports
Imports System.Threading
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOrdenesPedidoIndependiente
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so the managed components
            ' are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents timSemaforoVentas As System.Windows.Forms.Timer
    Friend WithEvents pbMain As Windows.Forms.PictureBox
    Friend WithEvents CuadroDeTexto1 As CuadroDeTexto
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents txtCambio2 As Windows.Forms.TextBox
    Friend WithEvents txtObs As Windows.Forms.TextBox
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents ButtonAdv1 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents txtNotas As CuadroDeTexto
    Friend WithEvents gbFacturacionElectronica As Windows.Forms.GroupBox
    Friend WithEvents cboActividad As ComboSYBEMEX
    Friend WithEvents cboUnidadSIN As ComboSYBEMEX
    Friend WithEvents CboCodigoSIN As ComboSYBEMEX
    Friend WithEvents butEdit As Windows.Forms.Button
    Friend WithEvents MiMenu As Windows.Forms.ContextMenuStrip
    Friend WithEvents butdelete As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As Windows.Forms.ToolStripSeparator
    Friend WithEvents cboCuentas As Windows.Forms.ComboBox
    Friend WithEvents butDescuento As Windows.Forms.Button

    Private _meseroIDlogged As Integer = 0
    Dim _TipoEnvio As Integer = 0

    Dim ctlPro As New ctlProductos
    Dim ctlDet As New ctlDetalleCuenta
    Dim ctlVis As New ctlVisitas
    Dim ctlMesa1 As New ctlMesas
    Dim ctlMesero1 As New ctlMeseros
    Dim tbPedido As New DataTable()
    Dim ctlMesA As New ctlMesaAdicionales
    Dim ctlDetPaq As New ctlDetalleCuentas_Paquetes
    Dim ctlBorr As New ctlBorrados
    ''' <summary>
    ''' This starts at 1, unlike the other integer state fields, which start at 0.
    ''' </summary>
    Private _pagandoConCuenta As Integer = 1
    Dim _PedidoComidaRapida As Boolean = False
    Dim _pedidoSecundario As Boolean = False
    Dim _pedidoEspera As Boolean = False
    ''' <summary>
    ''' The card number is held as the text "0" rather than as a number.
    ''' </summary>
    Dim _NroTarjeta As String = "0"
    Dim _DescuentoEnFactura As Double = 0
    Dim _laty_num As Double = 0
    Dim _lonx_num As Double = 0
    Dim clsTur As New ControlConsumoLib.clsTurnos
    Dim _tipoUsuarioID As Integer = 0

    Dim _desdeHistorico As Boolean = False
    ''' <summary>
    ''' Because it is ReadOnly and starts as False, it can only change inside a constructor.
    ''' </summary>
    Private ReadOnly flagLoading As Boolean = False
    Private flagAdicionandoProd As Boolean = False
    Dim LastSelectedRow As Integer = 0
    Dim mThreadFic As Thread
    Public ImprimiendoFacturahilos As Boolean = False
    Dim imprimirFactura As Boolean = True

    Private _nroOrden As Integer = 0

    Dim hr, min As Integer

    ''' <summary>
    ''' The three name and size pairs all use Courier New, a fixed-width font, at sizes 10, 8 and
    ''' 14. They are public, so code outside the form can replace them.
    ''' </summary>
    Public gNormalFontName As String = "Courier New"
    Public gNormalFontSize As Integer = 10
    Public gSmallFontName As String = "Courier New"
    Public gSmallFontSize As Integer = 8
    Public gBigFontName As String = "Courier New"
    Public gBigFontSize As Integer = 14

    ''' <summary>
    ''' InitializeComponent must run before any code touches the WithEvents controls, which stay
    ''' Nothing until it runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
