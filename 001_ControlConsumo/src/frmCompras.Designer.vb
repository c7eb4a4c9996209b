<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompras
    Inherits ControlConsumo.FrmAheredar2

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompras))
        Me.dgvGrilla = New System.Windows.Forms.DataGridView()
        Me.chbCompras = New System.Windows.Forms.CheckBox()
        Me.chbTodos = New System.Windows.Forms.CheckBox()
        CType(Me.dgvGrilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvGrilla
        '
        Me.dgvGrilla.AllowUserToAddRows = False
        Me.dgvGrilla.AllowUserToDeleteRows = False
        Me.dgvGrilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGrilla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGrilla.Location = New System.Drawing.Point(0, 39)
        Me.dgvGrilla.Name = "dgvGrilla"
        Me.dgvGrilla.ReadOnly = True
        Me.dgvGrilla.Size = New System.Drawing.Size(928, 422)
        Me.dgvGrilla.TabIndex = 12
        '
        'chbCompras
        '
        Me.chbCompras.AutoSize = True
        Me.chbCompras.Location = New System.Drawing.Point(403, 12)
        Me.chbCompras.Name = "chbCompras"
        Me.chbCompras.Size = New System.Drawing.Size(87, 17)
        Me.chbCompras.TabIndex = 13
        Me.chbCompras.Text = "Solo Deudas"
        Me.chbCompras.UseVisualStyleBackColor = True
        '
        'chbTodos
        '
        Me.chbTodos.AutoSize = True
        Me.chbTodos.Location = New System.Drawing.Point(253, 12)
        Me.chbTodos.Name = "chbTodos"
        Me.chbTodos.Size = New System.Drawing.Size(56, 17)
        Me.chbTodos.TabIndex = 14
        Me.chbTodos.Text = "Todos"
        Me.chbTodos.UseVisualStyleBackColor = True
        '
        'frmCompras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(928, 461)
        Me.Controls.Add(Me.chbTodos)
        Me.Controls.Add(Me.chbCompras)
        Me.Controls.Add(Me.dgvGrilla)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "frmCompras"
        Me.Controls.SetChildIndex(Me.dgvGrilla, 0)
        Me.Controls.SetChildIndex(Me.chbCompras, 0)
        Me.Controls.SetChildIndex(Me.chbTodos, 0)
        CType(Me.dgvGrilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvGrilla As System.Windows.Forms.DataGridView
    Friend WithEvents chbCompras As System.Windows.Forms.CheckBox
    Friend WithEvents chbTodos As System.Windows.Forms.CheckBox
End Class
