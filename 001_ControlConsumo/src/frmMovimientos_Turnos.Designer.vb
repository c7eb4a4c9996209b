<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMovimientos_Turnos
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
        Me.dgvTurnos = New System.Windows.Forms.DataGridView()
        Me.butAgregar = New System.Windows.Forms.Button()
        Me.butCerrar = New System.Windows.Forms.Button()
        CType(Me.dgvTurnos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvTurnos
        '
        Me.dgvTurnos.Name = "dgvTurnos"
        Me.dgvTurnos.Location = New System.Drawing.Point(12, 12)
        Me.dgvTurnos.Size = New System.Drawing.Size(496, 310)
        Me.dgvTurnos.TabIndex = 0
        Me.dgvTurnos.AllowUserToAddRows = False
        Me.dgvTurnos.AllowUserToDeleteRows = False
        Me.dgvTurnos.ReadOnly = True
        Me.dgvTurnos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTurnos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        '
        'butAgregar
        '
        Me.butAgregar.Name = "butAgregar"
        Me.butAgregar.Location = New System.Drawing.Point(318, 334)
        Me.butAgregar.Size = New System.Drawing.Size(92, 36)
        Me.butAgregar.Text = "&Agregar"
        Me.butAgregar.TabIndex = 1
        Me.butAgregar.UseVisualStyleBackColor = True
        '
        'butCerrar
        '
        Me.butCerrar.Name = "butCerrar"
        Me.butCerrar.Location = New System.Drawing.Point(416, 334)
        Me.butCerrar.Size = New System.Drawing.Size(92, 36)
        Me.butCerrar.Text = "&Cerrar"
        Me.butCerrar.TabIndex = 2
        Me.butCerrar.UseVisualStyleBackColor = True
        Me.butCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'frmMovimientos_Turnos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgvTurnos)
        Me.Controls.Add(Me.butAgregar)
        Me.Controls.Add(Me.butCerrar)
        Me.ClientSize = New System.Drawing.Size(520, 380)
        Me.CancelButton = Me.butCerrar
        Me.Text = "Turnos del movimiento"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmMovimientos_Turnos"
        CType(Me.dgvTurnos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents dgvTurnos As System.Windows.Forms.DataGridView
    Friend WithEvents butAgregar As System.Windows.Forms.Button
    Friend WithEvents butCerrar As System.Windows.Forms.Button
End Class
