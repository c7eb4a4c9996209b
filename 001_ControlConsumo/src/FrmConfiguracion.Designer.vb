<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmConfiguracion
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabSistema = New System.Windows.Forms.TabPage()
        Me.dgvSistema = New System.Windows.Forms.DataGridView()
        Me.tabPrograma = New System.Windows.Forms.TabPage()
        Me.dgvPrograma = New System.Windows.Forms.DataGridView()
        Me.tabEquipo = New System.Windows.Forms.TabPage()
        Me.pgEquipo = New System.Windows.Forms.PropertyGrid()
        Me.butGuardar = New System.Windows.Forms.Button()
        Me.butCerrar = New System.Windows.Forms.Button()
        CType(Me.dgvSistema, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPrograma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tabSistema.SuspendLayout()
        Me.tabPrograma.SuspendLayout()
        Me.tabEquipo.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabSistema)
        Me.TabControl1.Controls.Add(Me.tabPrograma)
        Me.TabControl1.Controls.Add(Me.tabEquipo)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Size = New System.Drawing.Size(616, 446)
        Me.TabControl1.TabIndex = 0
        '
        'tabSistema
        '
        Me.tabSistema.Controls.Add(Me.dgvSistema)
        Me.tabSistema.Name = "tabSistema"
        Me.tabSistema.Text = "Sistema"
        Me.tabSistema.UseVisualStyleBackColor = True
        '
        'dgvSistema
        '
        Me.dgvSistema.Name = "dgvSistema"
        Me.dgvSistema.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSistema.AllowUserToAddRows = False
        Me.dgvSistema.AllowUserToDeleteRows = False
        Me.dgvSistema.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSistema.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'tabPrograma
        '
        Me.tabPrograma.Controls.Add(Me.dgvPrograma)
        Me.tabPrograma.Name = "tabPrograma"
        Me.tabPrograma.Text = "Programa"
        Me.tabPrograma.UseVisualStyleBackColor = True
        '
        'dgvPrograma
        '
        Me.dgvPrograma.Name = "dgvPrograma"
        Me.dgvPrograma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPrograma.AllowUserToAddRows = False
        Me.dgvPrograma.AllowUserToDeleteRows = False
        Me.dgvPrograma.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPrograma.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'tabEquipo
        '
        Me.tabEquipo.Controls.Add(Me.pgEquipo)
        Me.tabEquipo.Name = "tabEquipo"
        Me.tabEquipo.Text = "Este equipo"
        Me.tabEquipo.UseVisualStyleBackColor = True
        '
        'pgEquipo
        '
        Me.pgEquipo.Name = "pgEquipo"
        Me.pgEquipo.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'butGuardar
        '
        Me.butGuardar.Name = "butGuardar"
        Me.butGuardar.Location = New System.Drawing.Point(438, 468)
        Me.butGuardar.Size = New System.Drawing.Size(92, 40)
        Me.butGuardar.Text = "&Guardar"
        Me.butGuardar.TabIndex = 1
        Me.butGuardar.UseVisualStyleBackColor = True
        '
        'butCerrar
        '
        Me.butCerrar.Name = "butCerrar"
        Me.butCerrar.Location = New System.Drawing.Point(536, 468)
        Me.butCerrar.Size = New System.Drawing.Size(92, 40)
        Me.butCerrar.Text = "&Cerrar"
        Me.butCerrar.TabIndex = 2
        Me.butCerrar.UseVisualStyleBackColor = True
        Me.butCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'FrmConfiguracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.butGuardar)
        Me.Controls.Add(Me.butCerrar)
        Me.ClientSize = New System.Drawing.Size(640, 520)
        Me.CancelButton = Me.butCerrar
        Me.Text = "Configuracion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "FrmConfiguracion"
        CType(Me.dgvSistema, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPrograma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tabSistema.ResumeLayout(False)
        Me.tabPrograma.ResumeLayout(False)
        Me.tabEquipo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabSistema As System.Windows.Forms.TabPage
    Friend WithEvents dgvSistema As System.Windows.Forms.DataGridView
    Friend WithEvents tabPrograma As System.Windows.Forms.TabPage
    Friend WithEvents dgvPrograma As System.Windows.Forms.DataGridView
    Friend WithEvents tabEquipo As System.Windows.Forms.TabPage
    Friend WithEvents pgEquipo As System.Windows.Forms.PropertyGrid
    Friend WithEvents butGuardar As System.Windows.Forms.Button
    Friend WithEvents butCerrar As System.Windows.Forms.Button
End Class
