' Partial form class that holds the form's state fields, builds its designer controls in the
' constructor and releases the designer's component container when the form is disposed.
Imports CapaNegocio
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Management

Partial Public Class frmControlCajaTurnoCiego
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Public _MeseroIDini As Integer = 0
    Private _TipoUsuarioID As Integer = 0
    Public _arqueoID As Integer = 0
    Private cuentaSTRotrasCajas As String = ""
    Private _HayestePCbs As Double = 0.0
    Private _HayesteDolares As Double = 0.0
    Public _montoFinalBsCajero As Double = 0.0
    Public _montoFinalDolaresCajero As Double = 0.0
    Private contadorOtrasCajas As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run first, because the designer-created controls do not exist until
    ''' it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on explicit disposal, not from the finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally, so base form cleanup still runs if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
