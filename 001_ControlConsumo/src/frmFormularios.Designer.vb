<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormularios
    Inherits ControlConsumo.FrmAheredar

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvFormularios = New System.Windows.Forms.DataGridView()
        Me.FormularioIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NombreDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FormularioIDDataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NombreDataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FormularioIDDataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NombreDataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FormularioIDDataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NombreDataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FormularioIDDataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NombreDataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FormularioIDDataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NombreDataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.GeneralBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFormularios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ColumnaDecimal
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "#0.#0"
        ColumnaDecimal.DefaultCellStyle = DataGridViewCellStyle1
        '
        'ColumnaDerecha
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        ColumnaDerecha.DefaultCellStyle = DataGridViewCellStyle2
        '
        'ColumnaMiles
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "###,###,###"
        ColumnaMiles.DefaultCellStyle = DataGridViewCellStyle3
        '
        'dgvFormularios
        '
        Me.dgvFormularios.AllowUserToAddRows = False
        Me.dgvFormularios.AllowUserToDeleteRows = False
        Me.dgvFormularios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFormularios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvFormularios.Location = New System.Drawing.Point(0, 39)
        Me.dgvFormularios.Name = "dgvFormularios"
        Me.dgvFormularios.ReadOnly = True
        Me.dgvFormularios.RowTemplate.Height = 24
        Me.dgvFormularios.Size = New System.Drawing.Size(463, 432)
        Me.dgvFormularios.TabIndex = 12
        '
        'FormularioIDDataGridViewTextBoxColumn
        '
        Me.FormularioIDDataGridViewTextBoxColumn.DataPropertyName = "FormularioID"
        Me.FormularioIDDataGridViewTextBoxColumn.HeaderText = "FormularioID"
        Me.FormularioIDDataGridViewTextBoxColumn.Name = "FormularioIDDataGridViewTextBoxColumn"
        Me.FormularioIDDataGridViewTextBoxColumn.Width = 91
        '
        'NombreDataGridViewTextBoxColumn
        '
        Me.NombreDataGridViewTextBoxColumn.DataPropertyName = "Nombre"
        Me.NombreDataGridViewTextBoxColumn.HeaderText = "Nombre"
        Me.NombreDataGridViewTextBoxColumn.Name = "NombreDataGridViewTextBoxColumn"
        Me.NombreDataGridViewTextBoxColumn.Width = 69
        '
        'FormularioIDDataGridViewTextBoxColumn2
        '
        Me.FormularioIDDataGridViewTextBoxColumn2.DataPropertyName = "FormularioID"
        Me.FormularioIDDataGridViewTextBoxColumn2.HeaderText = "FormularioID"
        Me.FormularioIDDataGridViewTextBoxColumn2.Name = "FormularioIDDataGridViewTextBoxColumn2"
        Me.FormularioIDDataGridViewTextBoxColumn2.Width = 91
        '
        'NombreDataGridViewTextBoxColumn2
        '
        Me.NombreDataGridViewTextBoxColumn2.DataPropertyName = "Nombre"
        Me.NombreDataGridViewTextBoxColumn2.HeaderText = "Nombre"
        Me.NombreDataGridViewTextBoxColumn2.Name = "NombreDataGridViewTextBoxColumn2"
        Me.NombreDataGridViewTextBoxColumn2.Width = 69
        '
        'FormularioIDDataGridViewTextBoxColumn3
        '
        Me.FormularioIDDataGridViewTextBoxColumn3.DataPropertyName = "FormularioID"
        Me.FormularioIDDataGridViewTextBoxColumn3.HeaderText = "FormularioID"
        Me.FormularioIDDataGridViewTextBoxColumn3.Name = "FormularioIDDataGridViewTextBoxColumn3"
        Me.FormularioIDDataGridViewTextBoxColumn3.Width = 91
        '
        'NombreDataGridViewTextBoxColumn3
        '
        Me.NombreDataGridViewTextBoxColumn3.DataPropertyName = "Nombre"
        Me.NombreDataGridViewTextBoxColumn3.HeaderText = "Nombre"
        Me.NombreDataGridViewTextBoxColumn3.Name = "NombreDataGridViewTextBoxColumn3"
        Me.NombreDataGridViewTextBoxColumn3.Width = 69
        '
        'FormularioIDDataGridViewTextBoxColumn4
        '
        Me.FormularioIDDataGridViewTextBoxColumn4.DataPropertyName = "FormularioID"
        Me.FormularioIDDataGridViewTextBoxColumn4.HeaderText = "FormularioID"
        Me.FormularioIDDataGridViewTextBoxColumn4.Name = "FormularioIDDataGridViewTextBoxColumn4"
        Me.FormularioIDDataGridViewTextBoxColumn4.Width = 91
        '
        'NombreDataGridViewTextBoxColumn4
        '
        Me.NombreDataGridViewTextBoxColumn4.DataPropertyName = "Nombre"
        Me.NombreDataGridViewTextBoxColumn4.HeaderText = "Nombre"
        Me.NombreDataGridViewTextBoxColumn4.Name = "NombreDataGridViewTextBoxColumn4"
        Me.NombreDataGridViewTextBoxColumn4.Width = 69
        '
        'FormularioIDDataGridViewTextBoxColumn5
        '
        Me.FormularioIDDataGridViewTextBoxColumn5.DataPropertyName = "FormularioID"
        Me.FormularioIDDataGridViewTextBoxColumn5.HeaderText = "FormularioID"
        Me.FormularioIDDataGridViewTextBoxColumn5.Name = "FormularioIDDataGridViewTextBoxColumn5"
        Me.FormularioIDDataGridViewTextBoxColumn5.Width = 91
        '
        'NombreDataGridViewTextBoxColumn5
        '
        Me.NombreDataGridViewTextBoxColumn5.DataPropertyName = "Nombre"
        Me.NombreDataGridViewTextBoxColumn5.HeaderText = "Nombre"
        Me.NombreDataGridViewTextBoxColumn5.Name = "NombreDataGridViewTextBoxColumn5"
        Me.NombreDataGridViewTextBoxColumn5.Width = 69
        '
        'FormularioIDDataGridViewTextBoxColumn6
        '
        Me.FormularioIDDataGridViewTextBoxColumn6.DataPropertyName = "FormularioID"
        Me.FormularioIDDataGridViewTextBoxColumn6.HeaderText = "FormularioID"
        Me.FormularioIDDataGridViewTextBoxColumn6.Name = "FormularioIDDataGridViewTextBoxColumn6"
        Me.FormularioIDDataGridViewTextBoxColumn6.ReadOnly = True
        Me.FormularioIDDataGridViewTextBoxColumn6.Width = 91
        '
        'NombreDataGridViewTextBoxColumn6
        '
        Me.NombreDataGridViewTextBoxColumn6.DataPropertyName = "Nombre"
        Me.NombreDataGridViewTextBoxColumn6.HeaderText = "Nombre"
        Me.NombreDataGridViewTextBoxColumn6.Name = "NombreDataGridViewTextBoxColumn6"
        Me.NombreDataGridViewTextBoxColumn6.ReadOnly = True
        Me.NombreDataGridViewTextBoxColumn6.Width = 69
        '
        'frmFormularios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(463, 471)
        Me.Controls.Add(Me.dgvFormularios)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmFormularios"
        Me.Text = "Formularios"
        Me.Controls.SetChildIndex(Me.dgvFormularios, 0)
        CType(Me.GeneralBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFormularios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvFormularios As System.Windows.Forms.DataGridView
    Friend WithEvents FormularioIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NombreDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FormularioIDDataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NombreDataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FormularioIDDataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NombreDataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FormularioIDDataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NombreDataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FormularioIDDataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NombreDataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FormularioIDDataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NombreDataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
