' Declares the control fields of a Windows Forms form: labels, text boxes of the custom
' CuadroDeTexto type, two buttons and one private integer. Every control is declared Friend
' WithEvents, so event handlers with Handles clauses can bind to it, and other code in the same
' assembly can read or set it. The class is Partial, so these fields merge with any other
' declarations of the same class at compile time.
Imports ConfigRennelor
Imports ControlConsumoLib.clsNegDependencia
Imports ControlConsumoLib.clsNegTipoUsuario
Imports ControlConsumoLib.clsNegUsuario
Imports ControlConsumoLib.clsNegMesa
Imports ControlConsumoLib.clsNegCStock
Imports ControlConsumoLib.clsNegArqueoCaja
Imports ControlConsumoLib.clsNegPedido
Imports ControlConsumoLib.clsNegRecibo
Imports ControlConsumoLib.clsNegFacTemp
Imports ControlConsumoLib.clsNegComAbatir
Imports ControlConsumoLib.clsNegFormaPago
Imports ControlConsumoLib.clsNegDetalleAbas
Imports ControlConsumoLib.clsDatGlobal
Imports Microsoft.Office.Interop
Imports ControlConsumoLib
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmControlCajaTurnoCiego
    Inherits System.Windows.Forms.Form

    'Requiere el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    ''' <summary>
    ''' These text boxes use CuadroDeTexto rather than the standard TextBox, so their input and
    ''' display behaviour comes from that class.
    ''' </summary>
    Friend WithEvents txtCobroEstePcbs As CuadroDeTexto
    Friend WithEvents txtHayestePCbs As CuadroDeTexto
    Friend WithEvents txtGastosBs As CuadroDeTexto
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new button to either one moves its
    ''' Handles-bound handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents butAnularFactura As System.Windows.Forms.Button
    Friend WithEvents butCancelarCierre As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label


    'Cuadro de texto
    Friend WithEvents D5CuadroDeTexto As CuadroDeTexto
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents D1CuadroDeTexto As CuadroDeTexto
    Friend WithEvents Label36 As System.Windows.Forms.Label

    'Cuadro de texto
    Friend WithEvents txtTotal As CuadroDeTexto
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    'Cuadro de texto
    Friend WithEvents txtTotalUs As CuadroDeTexto
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    'Cuadro de texto
    Friend WithEvents txtOtrasCajasArqueo As CuadroDeTexto
    Friend WithEvents lblMensajeOtrasCajas As System.Windows.Forms.Label

    'Cuadro de texto
    Friend WithEvents txtAnticiposDol As CuadroDeTexto
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtOtrasCajasBs As CuadroDeTexto
    Friend WithEvents txtOtrasCajasDol As CuadroDeTexto
    Friend WithEvents txtPropinasTarjeta As CuadroDeTexto
    Friend WithEvents lblPropinaTarjeta As Label
    Friend WithEvents lblVoucheTarjeta As Label

    ''' <summary>
    ''' _Nro is the only field that is not a control; as an Integer it holds zero until code assigns
    ''' it.
    ''' </summary>
    Private _Nro As Integer
End Class
