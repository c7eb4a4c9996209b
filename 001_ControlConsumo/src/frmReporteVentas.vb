' Partial declaration of a Windows Forms form holding its state fields, its designer control
' references and its lifetime methods. The constructor builds the controls through
' InitializeComponent, and Dispose later releases the components container before the base form is
' disposed. The fields start with fixed defaults, and the instance-initialized helpers exist
' before the constructor body runs.
#Region "Imports"
Imports ControlConsumoLib
Imports Syncfusion.Grouping
Imports Syncfusion.GridHelperClasses
Imports System.Data.SqlClient
Imports Syncfusion.Windows.Forms
Imports System.Data.OleDb
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.Windows.Forms.Chart
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports Syncfusion.Drawing
Imports Syncfusion.Runtime.Serialization
Imports Syncfusion.[Shared]
Imports System.Xml.Serialization
Imports Syncfusion.Windows.Forms.Tools

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmReporteVentas
    Inherits System.Windows.Forms.Form

#Region "Variables"
    Public ReportesConsolidados As Boolean = False
    Dim filter As GridOffice2007Filter
    ''' <summary>
    ''' Has no initializer, so it stays 0 until a caller assigns it.
    ''' </summary>
    Public _PersonalID As Integer
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string operations on it do not meet a null
    ''' reference.
    ''' </summary>
    Private _mesero As String = ""
    Private _obs As String = ""
    Private _montoIni As Double = 0
    Private _montoFin As Double = 0
    'Variable Local de Consumo Lib Control de Productos
    Private ReadOnly ctlPro As New ctlProductos
    'Agregado porque no se ha visto el componente en el designer
    Private ReadOnly charthelp As GroupingChartHelper = New GroupingChartHelper()
    Private captionCoverCols As Integer
#End Region

    ''' <summary>
    ''' Field initializers such as ctlPro and charthelp run before this body, so they already exist
    ''' when InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region " Dispose "

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                ' The container stays Nothing if no designer component was ever added, so the
                ' check avoids a null call.
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if releasing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

#Region "Windows Dasigner"
    Private components As System.ComponentModel.IContainer

#End Region

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new control moves
    ''' those bindings to it.
    ''' </summary>
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpHastaDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboCliente As System.Windows.Forms.ComboBox
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents cboTurnos As System.Windows.Forms.ComboBox
    Friend WithEvents LblResultados As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents butIrish As System.Windows.Forms.Button
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents chbCombos As System.Windows.Forms.CheckBox
    Friend WithEvents ButRepGrupal As System.Windows.Forms.Button
    Friend WithEvents butCombos As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents miDelfinet As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents butVentasTotales As System.Windows.Forms.Button
End Class
