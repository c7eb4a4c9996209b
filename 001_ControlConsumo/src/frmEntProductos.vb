' Holds the designer-side part of a product entry form that inherits from FrmAHeredarEnt2. It
' declares the form's controls with WithEvents, along with private and public state fields. It
' also overrides Dispose to release the component container before the base form cleans up. The
' constructor runs InitializeComponent before anything else can touch these controls.
Imports ControlConsumoLib
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.Web
Imports System.Math


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEntProductos
    Inherits FrmAHeredarEnt2

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit dispose (disposing True) and only if it
        ' was created, so a finalizer pass or a form without components skips it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the inherited form always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets Handles clauses elsewhere in the class attach to their
    ''' events.
    ''' </summary>
    Friend WithEvents txtCosto As CuadroDeTexto
    Friend WithEvents lblCEfijo As System.Windows.Forms.Label
    Friend WithEvents lblProduccion As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblCantidadMax As System.Windows.Forms.Label
    Friend WithEvents CantidadMinimaCuadroDeTexto As CuadroDeTexto
    Friend WithEvents lblCantidadMin As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CantidadMaximaCuadroDeTexto As CuadroDeTexto
    Friend WithEvents lblICEporcent As System.Windows.Forms.Label
    Friend WithEvents cboCatProd As ComboSYBEMEX
    Friend WithEvents cboUnidades As ComboSYBEMEX
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents butDashabilitarTemp As System.Windows.Forms.Button
    Friend WithEvents CboCodigoSIN As ComboSYBEMEX
    Friend WithEvents txtCodigo As CuadroDeTexto
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents gbFacturacionElectronica As System.Windows.Forms.GroupBox
    Friend WithEvents cboActividad As ComboSYBEMEX
    Friend WithEvents chbManejaSerie As System.Windows.Forms.CheckBox
    Friend WithEvents chbManejaImei As System.Windows.Forms.CheckBox
    Friend WithEvents lblCostoBruto As System.Windows.Forms.Label
    Friend WithEvents lblCosto As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

    ''' <summary>
    ''' This client is not created here and stays Nothing until code assigns it.
    ''' </summary>
    Private ApiClientePedidosYaMenu As ReceptionSdk.ApiClient
    ''' <summary>
    ''' ReadOnly fixes this controller to the instance created along with the form.
    ''' </summary>
    Private ReadOnly ctlPro As New ctlProductos
    Private _modificoPreparacionItems As Boolean = False
    Public _tipoUsuarioId As Integer
    Public _MeseroId As Integer
    Dim _ConsolidarSuc As Boolean = False
    Dim _nombreInicial As String = ""
    Dim teniaPreparacion As Boolean
    Dim lastPrice As Double
    Dim lastHabilitado As Boolean
    Dim lastDiasUtiles As Integer
    Private ReadOnly ctlPre As New ctlPreparaciones
    ''' <summary>
    ''' This flag starts True, unlike the other Boolean flags here, which start False.
    ''' </summary>
    Dim loading1 As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
