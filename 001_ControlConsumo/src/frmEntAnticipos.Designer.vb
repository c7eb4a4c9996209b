<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEntAnticipos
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
        Me.dgvAnticipos = New System.Windows.Forms.DataGridView()
        Me.lblSaldo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMonto = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboCuenta = New System.Windows.Forms.ComboBox()
        Me.butGuardar = New System.Windows.Forms.Button()
        Me.butCerrar = New System.Windows.Forms.Button()
        CType(Me.dgvAnticipos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvAnticipos
        '
        Me.dgvAnticipos.Name = "dgvAnticipos"
        Me.dgvAnticipos.Location = New System.Drawing.Point(12, 12)
        Me.dgvAnticipos.Size = New System.Drawing.Size(496, 250)
        Me.dgvAnticipos.TabIndex = 0
        Me.dgvAnticipos.AllowUserToAddRows = False
        Me.dgvAnticipos.AllowUserToDeleteRows = False
        Me.dgvAnticipos.ReadOnly = True
        Me.dgvAnticipos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAnticipos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        '
        'lblSaldo
        '
        Me.lblSaldo.Name = "lblSaldo"
        Me.lblSaldo.Location = New System.Drawing.Point(12, 272)
        Me.lblSaldo.AutoSize = True
        Me.lblSaldo.Text = "Saldo:"
        Me.lblSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(12, 308)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Monto:"
        '
        'txtMonto
        '
        Me.txtMonto.Name = "txtMonto"
        Me.txtMonto.Location = New System.Drawing.Point(80, 305)
        Me.txtMonto.Size = New System.Drawing.Size(120, 20)
        Me.txtMonto.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(212, 308)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Cuenta:"
        '
        'cboCuenta
        '
        Me.cboCuenta.Name = "cboCuenta"
        Me.cboCuenta.Location = New System.Drawing.Point(262, 305)
        Me.cboCuenta.Size = New System.Drawing.Size(246, 21)
        Me.cboCuenta.TabIndex = 2
        Me.cboCuenta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'butGuardar
        '
        Me.butGuardar.Name = "butGuardar"
        Me.butGuardar.Location = New System.Drawing.Point(318, 348)
        Me.butGuardar.Size = New System.Drawing.Size(92, 40)
        Me.butGuardar.Text = "&Guardar"
        Me.butGuardar.TabIndex = 3
        Me.butGuardar.UseVisualStyleBackColor = True
        '
        'butCerrar
        '
        Me.butCerrar.Name = "butCerrar"
        Me.butCerrar.Location = New System.Drawing.Point(416, 348)
        Me.butCerrar.Size = New System.Drawing.Size(92, 40)
        Me.butCerrar.Text = "&Cerrar"
        Me.butCerrar.TabIndex = 4
        Me.butCerrar.UseVisualStyleBackColor = True
        Me.butCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'frmEntAnticipos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgvAnticipos)
        Me.Controls.Add(Me.lblSaldo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMonto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboCuenta)
        Me.Controls.Add(Me.butGuardar)
        Me.Controls.Add(Me.butCerrar)
        Me.ClientSize = New System.Drawing.Size(520, 400)
        Me.CancelButton = Me.butCerrar
        Me.Text = "Anticipos"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmEntAnticipos"
        CType(Me.dgvAnticipos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents dgvAnticipos As System.Windows.Forms.DataGridView
    Friend WithEvents lblSaldo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMonto As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboCuenta As System.Windows.Forms.ComboBox
    Friend WithEvents butGuardar As System.Windows.Forms.Button
    Friend WithEvents butCerrar As System.Windows.Forms.Button
End Class
