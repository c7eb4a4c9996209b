<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmAHeredarEnt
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
        Me.tsEntrada = New System.Windows.Forms.ToolStrip()
        Me.butGuardar = New System.Windows.Forms.ToolStripButton()
        Me.butSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsEntrada.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsEntrada
        '
        Me.tsEntrada.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butGuardar, Me.butSalir})
        Me.tsEntrada.Location = New System.Drawing.Point(0, 0)
        Me.tsEntrada.Name = "tsEntrada"
        Me.tsEntrada.Size = New System.Drawing.Size(400, 25)
        Me.tsEntrada.TabIndex = 0
        '
        'butGuardar
        '
        Me.butGuardar.Name = "butGuardar"
        Me.butGuardar.Text = "&Guardar"
        '
        'butSalir
        '
        Me.butSalir.Name = "butSalir"
        Me.butSalir.Text = "&Salir"
        '
        'FrmAHeredarEnt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Controls.Add(Me.tsEntrada)
        Me.Name = "FrmAHeredarEnt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.tsEntrada.ResumeLayout(False)
        Me.tsEntrada.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents tsEntrada As System.Windows.Forms.ToolStrip
    Friend WithEvents butGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents butSalir As System.Windows.Forms.ToolStripButton
End Class
