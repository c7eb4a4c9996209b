<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMeseros
    Inherits FrmAheredar2

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvGrilla = New System.Windows.Forms.DataGridView()
        Me.butRepartidores = New System.Windows.Forms.Button()
        Me.chbHabilitados = New System.Windows.Forms.CheckBox()
        Me.butPermisos = New System.Windows.Forms.Button()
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
        Me.dgvGrilla.Size = New System.Drawing.Size(623, 422)
        Me.dgvGrilla.TabIndex = 12
        '
        'butRepartidores
        '
        Me.butRepartidores.Location = New System.Drawing.Point(309, 7)
        Me.butRepartidores.Name = "butRepartidores"
        Me.butRepartidores.Size = New System.Drawing.Size(75, 23)
        Me.butRepartidores.TabIndex = 13
        Me.butRepartidores.Text = "Repartidores"
        Me.butRepartidores.UseVisualStyleBackColor = True
        Me.butRepartidores.Visible = False
        '
        'chbHabilitados
        '
        Me.chbHabilitados.AutoSize = True
        Me.chbHabilitados.Checked = True
        Me.chbHabilitados.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbHabilitados.Location = New System.Drawing.Point(230, 12)
        Me.chbHabilitados.Name = "chbHabilitados"
        Me.chbHabilitados.Size = New System.Drawing.Size(56, 17)
        Me.chbHabilitados.TabIndex = 14
        Me.chbHabilitados.Text = "Activo"
        Me.chbHabilitados.UseVisualStyleBackColor = True
        '
        'butPermisos
        '
        Me.butPermisos.Location = New System.Drawing.Point(406, 7)
        Me.butPermisos.Name = "butPermisos"
        Me.butPermisos.Size = New System.Drawing.Size(75, 23)
        Me.butPermisos.TabIndex = 15
        Me.butPermisos.Text = "Permisos"
        Me.butPermisos.UseVisualStyleBackColor = True
        Me.butPermisos.Visible = False
        '
        'frmMeseros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(623, 461)
        Me.Controls.Add(Me.butPermisos)
        Me.Controls.Add(Me.chbHabilitados)
        Me.Controls.Add(Me.butRepartidores)
        Me.Controls.Add(Me.dgvGrilla)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "frmMeseros"
        Me.Controls.SetChildIndex(Me.dgvGrilla, 0)
        Me.Controls.SetChildIndex(Me.butRepartidores, 0)
        Me.Controls.SetChildIndex(Me.chbHabilitados, 0)
        Me.Controls.SetChildIndex(Me.butPermisos, 0)
        CType(Me.dgvGrilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvGrilla As System.Windows.Forms.DataGridView
    Friend WithEvents butRepartidores As System.Windows.Forms.Button
    Friend WithEvents chbHabilitados As System.Windows.Forms.CheckBox
    Friend WithEvents butPermisos As System.Windows.Forms.Button
End Class
