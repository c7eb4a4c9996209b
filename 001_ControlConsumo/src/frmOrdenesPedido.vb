' Declares, as one partial class marked designer-generated, the controls and form-level state of a
' Syncfusion Metro form: buttons, text boxes, labels, a grid and context-menu items, plus a
' thread, timing integers, framing constants and links to two other forms. No logic appears here;
' each field starts at its type's default until other parts of the class assign it.
Imports clsFacturaBolivia
Imports ConfigRennelor
Imports ControlConsumoLib
Imports ControlConsumoLib.ctlPedido
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Threading
Imports System.Security.Cryptography
Imports System.Text
Imports ControlConsumo.clsConfigPantallaFacturas
Imports Syncfusion.Windows.Forms.Grid
Imports ThoughtWorks.QRCode.Codec
Imports DgvFilterPopup
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports System.Web.Script.Serialization
Imports System.Net.Http
Imports Syncfusion.Windows.Forms.Tools
Imports System.Data.SqlClient
Imports System.Dynamic
Imports System.Net.Mail
Imports Newtonsoft.Json.Linq

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods declared with Handles clauses attach to these controls
    ''' automatically; Friend exposes them to the rest of the assembly.
    ''' </summary>
    Friend WithEvents butRemoveAll As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butRemoveOne As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butAddOne As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents ButtonAdv1 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Label5 As Label
    Friend WithEvents txtNotas As CuadroDeTexto
    Friend WithEvents dgvFamilia As DataGridView
    Friend WithEvents butFidelizacion As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butCortesia As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butCambiarMontoDelivery As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents txtMontoDelivery As CuadroDeTexto
    Friend WithEvents Label14 As Label
    Friend WithEvents butDehacerPago As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butPedirMoto As Syncfusion.Windows.Forms.ButtonAdv
    ''' <summary>
    ''' Holds a context menu; the ToolStripMenuItem and separator fields that follow are separate
    ''' references and are not tied to this menu by these declarations.
    ''' </summary>
    Friend WithEvents MiMenu As ContextMenuStrip
    Friend WithEvents butOcultarProductos As ToolStripMenuItem
    Friend WithEvents butMostrarProductos As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents butMeterGastos As ToolStripMenuItem
    Friend WithEvents butVerCuentas As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents Label15 As Label
    Friend WithEvents butReporteFacturas As ToolStripMenuItem
    Friend WithEvents Label16 As Label
    Friend WithEvents txtPedidoEmail As CuadroDeTexto
    Friend WithEvents butCorreoHotmail As Button
    Friend WithEvents butcorreoGmail As Button
    Friend WithEvents tsmPonerDescripcion As ToolStripMenuItem
    Friend WithEvents lblTipoEnvio As Label
    Friend WithEvents txtMontoDelivery2 As CuadroDeTexto
    Friend WithEvents lblDelivery2 As Label
    Friend WithEvents butCancelarPedido As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butEnviarMensajeMoto As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butAbrirCaja As ToolStripMenuItem


    ''' <summary>
    ''' Unassigned here, so it holds the default of clsQRupones.QRuponData until code sets it.
    ''' </summary>
    Dim ResultadoQrupones As clsQRupones.QRuponData

    Dim dtCalendario As DataTable

#Region "Banderas & Temporizadores"

    ''' <summary>
    ''' Only a reference; nothing here creates or starts the thread.
    ''' </summary>
    Dim mThreadFic As Thread

    ''' <summary>
    ''' Point is a structure, so this starts at (0,0) rather than Nothing.
    ''' </summary>
    Dim lastMousePosition As System.Drawing.Point

    Dim ScrollBar As GridVScrollBar

    ''' <summary>
    ''' Both integers start at 0 until set.
    ''' </summary>
    Dim hr As Integer
    Dim min As Integer

    ''' <summary>
    ''' ETX (3) and ENQ (5) equal the ASCII end-of-text and enquiry control codes; SNX holds 2.
    ''' </summary>
    Private Const ETX As Integer = 3
    Private Const SNX As Integer = 2
    Private Const ENQ As Integer = 5

    ''' <summary>
    ''' Private references to two other forms, Nothing until another part of the class assigns them.
    ''' </summary>
    Private frmPole As frmPoleDisplay
    Private frmTurnos1 As frmTurneros


#End Region


End Class
