<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTurneros
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblTurno = New System.Windows.Forms.Label()
        Me.TimerFlash = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblTurno
        '
        Me.lblTurno.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTurno.Font = New System.Drawing.Font("Microsoft Sans Serif", 100.0!, System.Drawing.FontStyle.Bold)
        Me.lblTurno.ForeColor = System.Drawing.Color.Red
        Me.lblTurno.Location = New System.Drawing.Point(7, 6)
        Me.lblTurno.Name = "lblTurno"
        Me.lblTurno.Size = New System.Drawing.Size(510, 427)
        Me.lblTurno.TabIndex = 0
        Me.lblTurno.Text = "Label1"
        Me.lblTurno.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimerFlash
        '
        Me.TimerFlash.Enabled = True
        Me.TimerFlash.Interval = 1000
        '
        'frmTurneros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(529, 442)
        Me.Controls.Add(Me.lblTurno)
        Me.Name = "frmTurneros"
        Me.Text = "Welravio"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTurno As System.Windows.Forms.Label
    Friend WithEvents TimerFlash As System.Windows.Forms.Timer
End Class
