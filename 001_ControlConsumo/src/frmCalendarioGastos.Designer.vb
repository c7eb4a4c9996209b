<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCalendarioGastos
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ScheduleControl1 = New Syncfusion.Windows.Forms.Schedule.ScheduleControl()
        Me.SuspendLayout()
        '
        'ScheduleControl1
        '
        Me.ScheduleControl1.Name = "ScheduleControl1"
        Me.ScheduleControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ScheduleControl1.Culture = New System.Globalization.CultureInfo("es-BO")
        Me.ScheduleControl1.NavigationPanelPosition = Syncfusion.Schedule.CalendarNavigationPanelPosition.Right
        Me.ScheduleControl1.TabIndex = 0
        '
        'frmCalendarioGastos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ScheduleControl1)
        Me.ClientSize = New System.Drawing.Size(970, 640)
        Me.Text = "Calendario de pagos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmCalendarioGastos"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ScheduleControl1 As Syncfusion.Windows.Forms.Schedule.ScheduleControl
End Class
