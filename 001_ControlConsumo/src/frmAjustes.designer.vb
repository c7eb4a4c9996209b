<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAjustes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAjustes))
        Me.dgvGrilla = New System.Windows.Forms.DataGridView()
        Me.butTraspsos = New System.Windows.Forms.Button()
        Me.butPreprocesamiento = New System.Windows.Forms.Button()
        Me.butconsignaciones = New System.Windows.Forms.Button()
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
        Me.dgvGrilla.Size = New System.Drawing.Size(684, 453)
        Me.dgvGrilla.TabIndex = 12
        '
        'butTraspsos
        '
        Me.butTraspsos.Location = New System.Drawing.Point(313, 10)
        Me.butTraspsos.Name = "butTraspsos"
        Me.butTraspsos.Size = New System.Drawing.Size(66, 23)
        Me.butTraspsos.TabIndex = 13
        Me.butTraspsos.Text = "Traspasos"
        Me.butTraspsos.UseVisualStyleBackColor = True
        '
        'butPreprocesamiento
        '
        Me.butPreprocesamiento.Location = New System.Drawing.Point(388, 10)
        Me.butPreprocesamiento.Name = "butPreprocesamiento"
        Me.butPreprocesamiento.Size = New System.Drawing.Size(100, 23)
        Me.butPreprocesamiento.TabIndex = 14
        Me.butPreprocesamiento.Text = "Preprocesamiento"
        Me.butPreprocesamiento.UseVisualStyleBackColor = True
        '
        'butconsignaciones
        '
        Me.butconsignaciones.Location = New System.Drawing.Point(497, 10)
        Me.butconsignaciones.Name = "butconsignaciones"
        Me.butconsignaciones.Size = New System.Drawing.Size(90, 23)
        Me.butconsignaciones.TabIndex = 15
        Me.butconsignaciones.Text = "Consignaciones"
        Me.butconsignaciones.UseVisualStyleBackColor = True
        '
        'chbTodos
        '
        Me.chbTodos.AutoSize = True
        Me.chbTodos.Location = New System.Drawing.Point(230, 14)
        Me.chbTodos.Name = "chbTodos"
        Me.chbTodos.Size = New System.Drawing.Size(56, 17)
        Me.chbTodos.TabIndex = 16
        Me.chbTodos.Text = "Todos"
        Me.chbTodos.UseVisualStyleBackColor = True
        '
        'frmAjustes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(684, 492)
        Me.Controls.Add(Me.chbTodos)
        Me.Controls.Add(Me.butconsignaciones)
        Me.Controls.Add(Me.butPreprocesamiento)
        Me.Controls.Add(Me.butTraspsos)
        Me.Controls.Add(Me.dgvGrilla)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmAjustes"
        Me.Controls.SetChildIndex(Me.dgvGrilla, 0)
        Me.Controls.SetChildIndex(Me.butTraspsos, 0)
        Me.Controls.SetChildIndex(Me.butPreprocesamiento, 0)
        Me.Controls.SetChildIndex(Me.butconsignaciones, 0)
        Me.Controls.SetChildIndex(Me.chbTodos, 0)
        CType(Me.dgvGrilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvGrilla As System.Windows.Forms.DataGridView
    Friend WithEvents butTraspsos As System.Windows.Forms.Button
    Friend WithEvents butPreprocesamiento As System.Windows.Forms.Button
    Friend WithEvents butconsignaciones As System.Windows.Forms.Button
    Friend WithEvents chbTodos As System.Windows.Forms.CheckBox
End Class
