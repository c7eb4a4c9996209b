<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZendatec
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.butstop = New System.Windows.Forms.Button()
        Me.butstart = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.butmanual = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'butstop
        '
        Me.butstop.Location = New System.Drawing.Point(133, 47)
        Me.butstop.Name = "butstop"
        Me.butstop.Size = New System.Drawing.Size(95, 35)
        Me.butstop.TabIndex = 40
        Me.butstop.Text = "STOP"
        Me.butstop.UseVisualStyleBackColor = True
        '
        'butstart
        '
        Me.butstart.Location = New System.Drawing.Point(19, 47)
        Me.butstart.Name = "butstart"
        Me.butstart.Size = New System.Drawing.Size(95, 35)
        Me.butstart.TabIndex = 39
        Me.butstart.Text = "START"
        Me.butstart.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(243, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Errores:"
        '
        'butmanual
        '
        Me.butmanual.Location = New System.Drawing.Point(83, 106)
        Me.butmanual.Name = "butmanual"
        Me.butmanual.Size = New System.Drawing.Size(80, 26)
        Me.butmanual.TabIndex = 42
        Me.butmanual.Text = "Manual"
        Me.butmanual.UseVisualStyleBackColor = True
        '
        'frmZendatec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(466, 145)
        Me.Controls.Add(Me.butmanual)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.butstop)
        Me.Controls.Add(Me.butstart)
        Me.Name = "frmZendatec"
        Me.Text = "Integracion"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butstop As System.Windows.Forms.Button
    Friend WithEvents butstart As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents butmanual As System.Windows.Forms.Button
End Class
