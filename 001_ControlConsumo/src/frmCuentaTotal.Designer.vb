<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCuentaTotal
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
        Me.dgvCuenta = New System.Windows.Forms.DataGridView()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.butImprimir = New System.Windows.Forms.Button()
        Me.butCerrar = New System.Windows.Forms.Button()
        CType(Me.dgvCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvCuenta
        '
        Me.dgvCuenta.Name = "dgvCuenta"
        Me.dgvCuenta.Location = New System.Drawing.Point(12, 12)
        Me.dgvCuenta.Size = New System.Drawing.Size(536, 330)
        Me.dgvCuenta.TabIndex = 0
        Me.dgvCuenta.AllowUserToAddRows = False
        Me.dgvCuenta.AllowUserToDeleteRows = False
        Me.dgvCuenta.ReadOnly = True
        Me.dgvCuenta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCuenta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        '
        'lblTotal
        '
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Location = New System.Drawing.Point(12, 356)
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Text = "Total:"
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        '
        'butImprimir
        '
        Me.butImprimir.Name = "butImprimir"
        Me.butImprimir.Location = New System.Drawing.Point(364, 350)
        Me.butImprimir.Size = New System.Drawing.Size(90, 42)
        Me.butImprimir.Text = "&Imprimir"
        Me.butImprimir.TabIndex = 1
        Me.butImprimir.UseVisualStyleBackColor = True
        '
        'butCerrar
        '
        Me.butCerrar.Name = "butCerrar"
        Me.butCerrar.Location = New System.Drawing.Point(458, 350)
        Me.butCerrar.Size = New System.Drawing.Size(90, 42)
        Me.butCerrar.Text = "&Cerrar"
        Me.butCerrar.TabIndex = 2
        Me.butCerrar.UseVisualStyleBackColor = True
        Me.butCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'frmCuentaTotal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgvCuenta)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.butImprimir)
        Me.Controls.Add(Me.butCerrar)
        Me.ClientSize = New System.Drawing.Size(560, 420)
        Me.CancelButton = Me.butCerrar
        Me.Text = "Cuenta"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmCuentaTotal"
        CType(Me.dgvCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents dgvCuenta As System.Windows.Forms.DataGridView
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents butImprimir As System.Windows.Forms.Button
    Friend WithEvents butCerrar As System.Windows.Forms.Button
End Class
