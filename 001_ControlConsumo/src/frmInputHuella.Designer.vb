<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmInputHuella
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
        Me.lblConectado = New System.Windows.Forms.Label()
        Me.lblResultado = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblConectado
        '
        Me.lblConectado.Name = "lblConectado"
        Me.lblConectado.Location = New System.Drawing.Point(12, 12)
        Me.lblConectado.AutoSize = True
        Me.lblConectado.Text = ""
        '
        'lblResultado
        '
        Me.lblResultado.Name = "lblResultado"
        Me.lblResultado.Location = New System.Drawing.Point(12, 40)
        Me.lblResultado.Size = New System.Drawing.Size(436, 170)
        Me.lblResultado.Font = New System.Drawing.Font("Microsoft Sans Serif", 18!, System.Drawing.FontStyle.Bold)
        Me.lblResultado.Text = "Ponga el dedo en el lector"
        Me.lblResultado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmInputHuella
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblConectado)
        Me.Controls.Add(Me.lblResultado)
        Me.ClientSize = New System.Drawing.Size(460, 220)
        Me.Text = "Verificar huella"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmInputHuella"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblConectado As System.Windows.Forms.Label
    Friend WithEvents lblResultado As System.Windows.Forms.Label
End Class
