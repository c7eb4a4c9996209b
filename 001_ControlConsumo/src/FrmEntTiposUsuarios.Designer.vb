<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmEntTiposUsuarios
    Inherits ControlConsumo.FrmAHeredarEnt

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.dgvAccesos = New System.Windows.Forms.DataGridView()
        Me.txtDescripcion = New ControlConsumo.CuadroDeTexto()
        Me.lblTipoUsuarioID = New System.Windows.Forms.Label()
        Me.DtsTiposUsuarios = New ControlConsumo.dtsTiposUsuarios()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.GeneralBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAccesos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtsTiposUsuarios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GeneralBindingSource
        '
        Me.GeneralBindingSource.DataMember = "TiposUsuarios"
        Me.GeneralBindingSource.DataSource = Me.DtsTiposUsuarios
        '
        'dgvAccesos
        '
        Me.dgvAccesos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAccesos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAccesos.Location = New System.Drawing.Point(6, 76)
        Me.dgvAccesos.Name = "dgvAccesos"
        Me.dgvAccesos.RowHeadersVisible = False
        Me.dgvAccesos.Size = New System.Drawing.Size(619, 425)
        Me.dgvAccesos.TabIndex = 2
        '
        'txtDescripcion
        '
        Me.txtDescripcion.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Descripcion", True))
        Me.txtDescripcion.EsUnicoCampo = "Descripcion"
        Me.txtDescripcion.EsUnicoCampoID = "TipoUsuarioID"
        Me.txtDescripcion.EsUnicoID = 0
        Me.txtDescripcion.EsUnicoTabla = "TiposUsuarios"
        Me.txtDescripcion.Location = New System.Drawing.Point(163, 46)
        Me.txtDescripcion.MaxLength = 50
        Me.txtDescripcion.Minimo = 0
        Me.txtDescripcion.Modificado = False
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Numerico_EsNumerico = False
        Me.txtDescripcion.Numerico_NumeroDecimales = 0
        Me.txtDescripcion.Numerico_SeparadorMiles = False
        Me.txtDescripcion.Obligatorio = True
        Me.txtDescripcion.ParametroID = 0
        Me.txtDescripcion.Size = New System.Drawing.Size(311, 20)
        Me.txtDescripcion.TabIndex = 1
        Me.txtDescripcion.ValorMaximo = 0R
        Me.txtDescripcion.ValorMinimo = 0R
        '
        'lblTipoUsuarioID
        '
        Me.lblTipoUsuarioID.AutoSize = True
        Me.lblTipoUsuarioID.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "TipoUsuarioID", True))
        Me.lblTipoUsuarioID.Location = New System.Drawing.Point(160, 49)
        Me.lblTipoUsuarioID.Name = "lblTipoUsuarioID"
        Me.lblTipoUsuarioID.Size = New System.Drawing.Size(13, 13)
        Me.lblTipoUsuarioID.TabIndex = 17
        Me.lblTipoUsuarioID.Text = "0"
        '
        'DtsTiposUsuarios
        '
        Me.DtsTiposUsuarios.DataSetName = "dtsTiposUsuarios"
        Me.DtsTiposUsuarios.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(79, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Descripcion"
        '
        'FrmEntTiposUsuarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(630, 505)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.lblTipoUsuarioID)
        Me.Controls.Add(Me.dgvAccesos)
        Me.KeyPreview = True
        Me.Name = "FrmEntTiposUsuarios"
        Me.Text = "-"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.dgvAccesos, 0)
        Me.Controls.SetChildIndex(Me.lblTipoUsuarioID, 0)
        Me.Controls.SetChildIndex(Me.txtDescripcion, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        CType(Me.GeneralBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAccesos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtsTiposUsuarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvAccesos As System.Windows.Forms.DataGridView
    Friend WithEvents lblTipoUsuarioID As System.Windows.Forms.Label
    Friend WithEvents DtsTiposUsuarios As ControlConsumo.dtsTiposUsuarios
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents txtDescripcion As CuadroDeTexto
End Class
