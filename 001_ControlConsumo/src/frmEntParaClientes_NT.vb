' Declares the controls and private fields of a client entry form built on FrmAHeredarEnt2. The
' controls are declared WithEvents so that handler methods can attach to them with Handles
' clauses. Date of birth appears both as a DateTimePicker and as separate day, month and year
' boxes.
Imports ControlConsumoLib.Format
Imports ControlConsumoLib.talrorelTormerix
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEntParaClientes_NT
    Inherits ControlConsumo.FrmAHeredarEnt2

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Meal text boxes. Five of the seven have a same-named check box below, while PostreAlmuerzo
    ''' and Refrescosc have none.
    ''' </summary>
    Friend WithEvents CenaCuadroDeTexto As CuadroDeTexto
    Friend WithEvents MeriendaCuadroDeTexto As CuadroDeTexto
    Friend WithEvents PostreAlmuerzoCuadroDeTexto As CuadroDeTexto
    Friend WithEvents RefrescoscCuadroDeTexto As CuadroDeTexto
    Friend WithEvents AlmuerzoCuadroDeTexto As CuadroDeTexto
    Friend WithEvents MediaMananaCuadroDeTexto As CuadroDeTexto
    Friend WithEvents DesayunoCuadroDeTexto As CuadroDeTexto
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents CenaCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents MeriendaCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents AlmuerzoCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents MediaMananaCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents DesayunoCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents EdadCuadroDeTexto As CuadroDeTexto
    Friend WithEvents Label38 As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite the cbo prefix, these three are CuadroDeTexto fields, not combo boxes.
    ''' </summary>
    Friend WithEvents cboAnsiedad As CuadroDeTexto
    Friend WithEvents cboTEjercicio As CuadroDeTexto
    Friend WithEvents cboFrecuencia As CuadroDeTexto
    ''' <summary>
    ''' These boxes hold date of birth in parts, alongside NacimientoDateTimePicker.
    ''' </summary>
    Friend WithEvents txtAño As CuadroDeTexto
    Friend WithEvents txtMes As CuadroDeTexto
    Friend WithEvents txtDia As CuadroDeTexto
    Friend WithEvents NacimientoDateTimePicker As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' Being ReadOnly, these can be assigned only in their declaration or in a constructor of this
    ''' class.
    ''' </summary>
    Private ReadOnly ctlClient As ctlClientes_NT
    Private ReadOnly ctlReferido As ctlReferencias
    ''' <summary>
    ''' Dim at class level declares a Private field, which is shared by every part of this partial
    ''' class.
    ''' </summary>
    Dim NombrePaquete As String

    ''' <summary>
    ''' Plain Integer fields that start at zero until assigned.
    ''' </summary>
    Dim hora As Integer
    Dim minuto As Integer
End Class
