<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmQueryLoad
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
        Me.dgvQueries = New System.Windows.Forms.DataGridView()
        Me.butAbrir = New System.Windows.Forms.Button()
        Me.butCancelar = New System.Windows.Forms.Button()
        CType(Me.dgvQueries, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvQueries
        '
        Me.dgvQueries.Name = "dgvQueries"
        Me.dgvQueries.Location = New System.Drawing.Point(12, 12)
        Me.dgvQueries.Size = New System.Drawing.Size(396, 310)
        Me.dgvQueries.TabIndex = 0
        Me.dgvQueries.AllowUserToAddRows = False
        Me.dgvQueries.AllowUserToDeleteRows = False
        Me.dgvQueries.ReadOnly = True
        Me.dgvQueries.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvQueries.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        '
        'butAbrir
        '
        Me.butAbrir.Name = "butAbrir"
        Me.butAbrir.Location = New System.Drawing.Point(218, 334)
        Me.butAbrir.Size = New System.Drawing.Size(92, 36)
        Me.butAbrir.Text = "&Abrir"
        Me.butAbrir.TabIndex = 1
        Me.butAbrir.UseVisualStyleBackColor = True
        '
        'butCancelar
        '
        Me.butCancelar.Name = "butCancelar"
        Me.butCancelar.Location = New System.Drawing.Point(316, 334)
        Me.butCancelar.Size = New System.Drawing.Size(92, 36)
        Me.butCancelar.Text = "&Cancelar"
        Me.butCancelar.TabIndex = 2
        Me.butCancelar.UseVisualStyleBackColor = True
        Me.butCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'frmQueryLoad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgvQueries)
        Me.Controls.Add(Me.butAbrir)
        Me.Controls.Add(Me.butCancelar)
        Me.ClientSize = New System.Drawing.Size(420, 380)
        Me.AcceptButton = Me.butAbrir
        Me.CancelButton = Me.butCancelar
        Me.Text = "Abrir consulta"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmQueryLoad"
        CType(Me.dgvQueries, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents dgvQueries As System.Windows.Forms.DataGridView
    Friend WithEvents butAbrir As System.Windows.Forms.Button
    Friend WithEvents butCancelar As System.Windows.Forms.Button
End Class
