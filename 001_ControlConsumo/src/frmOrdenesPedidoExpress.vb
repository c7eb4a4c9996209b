' Declares part of a designer-generated Syncfusion MetroForm: the controls it shows and its plain
' state fields. The WithEvents fields let other parts of the class attach event handlers to these
' controls with Handles clauses.
#Region "Namespace imports and options"
Imports System.Threading
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Net.NetworkInformation
Imports System.Net.Mail
Imports OpenPop.Pop3
Imports OpenPop.Mime
Imports ControlConsumoLib
Imports System.Data
Imports System.Data.SqlClient
Imports RabbitMQ.Client
Imports RabbitMQ.Client.Events
Imports System.ServiceModel.Channels
Imports Microsoft.Office.Interop
Imports System.Net.Http
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOrdenesPedidoExpress
    Inherits Syncfusion.Windows.Forms.MetroForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields raise events only while they hold a control instance, so they must be
    ''' assigned before any handler can fire.
    ''' </summary>
    Friend WithEvents butAddOne As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents ButtonAdv1 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Label1 As Label
    Friend WithEvents txtNotas As CuadroDeTexto
    Friend WithEvents cboMotociclista As ComboSYBEMEX
    Friend WithEvents Label3 As Label
    Friend WithEvents butCambiarMontoDelivery As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents txtMontoDelivery As CuadroDeTexto
    Friend WithEvents Label5 As Label

    ''' <summary>
    ''' Public fields, so code outside the form can set these IDs before showing it.
    ''' </summary>
    Public _meseroID As Integer
    Public _meseroIDlogged As Integer

#Region "Properties"

    Private _metodoPago As String
    Private lastMousePosition As Point
#End Region

    Dim hr As Integer
    Dim min As Integer
    ''' <summary>
    ''' Values 3 and 5 match the ASCII control codes ETX and ENQ; SNX holds 2.
    ''' </summary>
    Private Const ETX As Integer = 3
    Private Const SNX As Integer = 2
    Private Const ENQ As Integer = 5
    ''' <summary>
    ''' Stays Nothing until assigned, so any use must check it first.
    ''' </summary>
    Private frmPole As frmPoleDisplay
End Class
