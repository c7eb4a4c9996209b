Imports Syncfusion.Schedule
Imports Syncfusion.Windows.Forms.Schedule

''' <summary>
''' Calendar of the scheduled payments still pending (expenses and purchases on credit), by the
''' date each is due.
''' </summary>
Public Class frmCalendarioGastos

    Private _fecha As Date

    ''' <summary>The calendar opens on fec; the user is not needed to list the payments.</summary>
    Public Sub ini_(mesero As Integer, fec As Date, tipoUsuario As Integer)
        _fecha = fec
    End Sub

    Private Sub frmCalendarioGastos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim proveedor As New SimpleScheduleDataProviderGastos()
        proveedor.MasterList = SimpleScheduleDataProviderGastos.InitializeData()
        proveedor.FileName = "gastos.schedule"
        ScheduleControl1.DataSource = proveedor
        ScheduleControl1.Calendar.DateValue = _fecha
        ScheduleControl1.ScheduleType = ScheduleViewType.Month
    End Sub

End Class
