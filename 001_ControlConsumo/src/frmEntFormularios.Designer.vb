<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEntFormularios
    Inherits FrmAHeredarEnt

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
        Me.DtsFormularios = New ControlConsumo.dtsFormularios()
        Me.txtNombre = New ControlConsumo.CuadroDeTexto()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.txtCategoria = New ControlConsumo.CuadroDeTexto()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.GeneralBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtsFormularios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GeneralBindingSource
        '
        Me.GeneralBindingSource.DataMember = "Formularios"
        Me.GeneralBindingSource.DataSource = Me.DtsFormularios
        '
        'DtsFormularios
        '
        Me.DtsFormularios.DataSetName = "dtsFormularios"
        Me.DtsFormularios.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'txtNombre
        '
        Me.txtNombre.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Nombre", True))
        Me.txtNombre.EsUnicoCampo = "Nombre"
        Me.txtNombre.EsUnicoCampoID = "FormularioID"
        Me.txtNombre.EsUnicoID = 0
        Me.txtNombre.EsUnicoTabla = "Formularios"
        Me.txtNombre.Location = New System.Drawing.Point(74, 100)
        Me.txtNombre.MaxLength = 50
        Me.txtNombre.Minimo = 0
        Me.txtNombre.Modificado = False
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Numerico_EsNumerico = False
        Me.txtNombre.Numerico_NumeroDecimales = 0
        Me.txtNombre.Numerico_SeparadorMiles = False
        Me.txtNombre.Obligatorio = True
        Me.txtNombre.ParametroID = 0
        Me.txtNombre.Size = New System.Drawing.Size(312, 20)
        Me.txtNombre.TabIndex = 2
        Me.txtNombre.ValorMaximo = 0R
        Me.txtNombre.ValorMinimo = 0R
        '
        'lblNombre
        '
        Me.lblNombre.AutoSize = True
        Me.lblNombre.Location = New System.Drawing.Point(24, 103)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(44, 13)
        Me.lblNombre.TabIndex = 9
        Me.lblNombre.Text = "Nombre"
        '
        'txtCategoria
        '
        Me.txtCategoria.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Categoria", True))
        Me.txtCategoria.EsUnicoCampo = "Nombre"
        Me.txtCategoria.EsUnicoCampoID = "FormularioID"
        Me.txtCategoria.EsUnicoID = 0
        Me.txtCategoria.EsUnicoTabla = "Formularios"
        Me.txtCategoria.Location = New System.Drawing.Point(74, 66)
        Me.txtCategoria.MaxLength = 50
        Me.txtCategoria.Minimo = 0
        Me.txtCategoria.Modificado = False
        Me.txtCategoria.Name = "txtCategoria"
        Me.txtCategoria.Numerico_EsNumerico = False
        Me.txtCategoria.Numerico_NumeroDecimales = 0
        Me.txtCategoria.Numerico_SeparadorMiles = False
        Me.txtCategoria.Obligatorio = True
        Me.txtCategoria.ParametroID = 0
        Me.txtCategoria.Size = New System.Drawing.Size(312, 20)
        Me.txtCategoria.TabIndex = 1
        Me.txtCategoria.ValorMaximo = 0R
        Me.txtCategoria.ValorMinimo = 0R
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 1000000002
        Me.Label1.Text = "Categoria"
        '
        'frmEntFormularios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(423, 153)
        Me.Controls.Add(Me.txtCategoria)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.lblNombre)
        Me.KeyPreview = True
        Me.Name = "frmEntFormularios"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.lblNombre, 0)
        Me.Controls.SetChildIndex(Me.txtNombre, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.txtCategoria, 0)
        CType(Me.GeneralBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtsFormularios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DtsFormularios As dtsFormularios
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents txtNombre As CuadroDeTexto
    Friend WithEvents txtCategoria As CuadroDeTexto
    Friend WithEvents Label1 As Label
End Class
