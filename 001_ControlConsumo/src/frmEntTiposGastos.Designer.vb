<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntTiposGastos
    Inherits ControlConsumo.FrmAHeredarEnt2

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
        Me.DescripcionCuadroDeTexto = New ControlConsumo.CuadroDeTexto
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TipoComboSYBEMEX = New ControlConsumo.ComboSYBEMEX
        Me.chbActivo = New System.Windows.Forms.CheckBox
        Me.FamiliaComboSYBEMEX = New ControlConsumo.ComboSYBEMEX
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtTodoCorrecto
        '
        Me.txtTodoCorrecto.Margin = New System.Windows.Forms.Padding(4)
        '
        'DescripcionCuadroDeTexto
        '
        Me.DescripcionCuadroDeTexto.EsUnicoCampo = "Descripcion"
        Me.DescripcionCuadroDeTexto.EsUnicoCampoID = "TipoGastoID"
        Me.DescripcionCuadroDeTexto.EsUnicoID = 0
        Me.DescripcionCuadroDeTexto.EsUnicoTabla = "TiposGastos"
        Me.DescripcionCuadroDeTexto.Location = New System.Drawing.Point(80, 143)
        Me.DescripcionCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.DescripcionCuadroDeTexto.MaxLength = 50
        Me.DescripcionCuadroDeTexto.Minimo = 0
        Me.DescripcionCuadroDeTexto.Modificado = False
        Me.DescripcionCuadroDeTexto.Name = "DescripcionCuadroDeTexto"
        Me.DescripcionCuadroDeTexto.Numerico_EsNumerico = False
        Me.DescripcionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.DescripcionCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.DescripcionCuadroDeTexto.Obligatorio = True
        Me.DescripcionCuadroDeTexto.ParametroID = 0
        Me.DescripcionCuadroDeTexto.Size = New System.Drawing.Size(208, 20)
        Me.DescripcionCuadroDeTexto.TabIndex = 3
        Me.DescripcionCuadroDeTexto.ValorMaximo = 0.0R
        Me.DescripcionCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 147)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 1000000002
        Me.Label1.Text = "SubCategoria"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 1000000003
        Me.Label2.Text = "Categoria:"
        '
        'TipoComboSYBEMEX
        '
        Me.TipoComboSYBEMEX.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TipoComboSYBEMEX.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TipoComboSYBEMEX.FormattingEnabled = True
        Me.TipoComboSYBEMEX.Location = New System.Drawing.Point(80, 116)
        Me.TipoComboSYBEMEX.Name = "TipoComboSYBEMEX"
        Me.TipoComboSYBEMEX.Size = New System.Drawing.Size(208, 21)
        Me.TipoComboSYBEMEX.TabIndex = 2
        '
        'chbActivo
        '
        Me.chbActivo.AutoSize = True
        Me.chbActivo.Location = New System.Drawing.Point(80, 58)
        Me.chbActivo.Name = "chbActivo"
        Me.chbActivo.Size = New System.Drawing.Size(59, 17)
        Me.chbActivo.TabIndex = 4
        Me.chbActivo.Text = " Activo"
        Me.chbActivo.UseVisualStyleBackColor = True
        '
        'FamiliaComboSYBEMEX
        '
        Me.FamiliaComboSYBEMEX.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.FamiliaComboSYBEMEX.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.FamiliaComboSYBEMEX.FormattingEnabled = True
        Me.FamiliaComboSYBEMEX.Location = New System.Drawing.Point(80, 89)
        Me.FamiliaComboSYBEMEX.Name = "FamiliaComboSYBEMEX"
        Me.FamiliaComboSYBEMEX.Size = New System.Drawing.Size(208, 21)
        Me.FamiliaComboSYBEMEX.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 1000000005
        Me.Label3.Text = "Familia:"
        '
        'frmEntTiposGastos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(317, 196)
        Me.Controls.Add(Me.FamiliaComboSYBEMEX)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chbActivo)
        Me.Controls.Add(Me.TipoComboSYBEMEX)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DescripcionCuadroDeTexto)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmEntTiposGastos"
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.DescripcionCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.TipoComboSYBEMEX, 0)
        Me.Controls.SetChildIndex(Me.chbActivo, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.FamiliaComboSYBEMEX, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DescripcionCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TipoComboSYBEMEX As ControlConsumo.ComboSYBEMEX
    Friend WithEvents chbActivo As System.Windows.Forms.CheckBox
    Friend WithEvents FamiliaComboSYBEMEX As ControlConsumo.ComboSYBEMEX
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
