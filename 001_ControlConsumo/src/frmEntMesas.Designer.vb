<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntMesas
    Inherits ControlConsumo.FrmAHeredarEnt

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
    Dim CodigoLabel As System.Windows.Forms.Label
    Dim NombreLabel As System.Windows.Forms.Label
    Dim Label1 As System.Windows.Forms.Label
    Dim Label2 As System.Windows.Forms.Label
    Me.CodigoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.NombreCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.DescripcionCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
    Me.cboMeseros = New ControlConsumo.ComboSYBEMEX()
    Me.cboSalon = New ControlConsumo.ComboSYBEMEX()
    Me.ChbActivo = New System.Windows.Forms.CheckBox()
    Me.lblDescripcion = New System.Windows.Forms.Label()
    Me.Button1 = New System.Windows.Forms.Button()
    Me.butProveedores = New System.Windows.Forms.Button()
    CodigoLabel = New System.Windows.Forms.Label()
    NombreLabel = New System.Windows.Forms.Label()
    Label1 = New System.Windows.Forms.Label()
    Label2 = New System.Windows.Forms.Label()
    CType(Me.GeneralBindingSource,System.ComponentModel.ISupportInitialize).BeginInit
    Me.SuspendLayout
    '
    'CodigoLabel
    '
    CodigoLabel.AutoSize = true
    CodigoLabel.Location = New System.Drawing.Point(32, 76)
    CodigoLabel.Name = "CodigoLabel"
    CodigoLabel.Size = New System.Drawing.Size(43, 13)
    CodigoLabel.TabIndex = 1000000002
    CodigoLabel.Text = "Codigo:"
    '
    'NombreLabel
    '
    NombreLabel.AutoSize = true
    NombreLabel.Location = New System.Drawing.Point(32, 102)
    NombreLabel.Name = "NombreLabel"
    NombreLabel.Size = New System.Drawing.Size(47, 13)
    NombreLabel.TabIndex = 1000000004
    NombreLabel.Text = "Nombre:"
    '
    'Label1
    '
    Label1.AutoSize = true
    Label1.Location = New System.Drawing.Point(29, 157)
    Label1.Name = "Label1"
    Label1.Size = New System.Drawing.Size(72, 13)
    Label1.TabIndex = 1000000010
    Label1.Text = "Responsable:"
    '
    'Label2
    '
    Label2.AutoSize = true
    Label2.Location = New System.Drawing.Point(29, 187)
    Label2.Name = "Label2"
    Label2.Size = New System.Drawing.Size(37, 13)
    Label2.TabIndex = 1000000012
    Label2.Text = "Salon:"
    '
    'CodigoCuadroDeTexto
    '
    Me.CodigoCuadroDeTexto.EsUnicoCampo = "Codigo"
    Me.CodigoCuadroDeTexto.EsUnicoCampoID = "ID"
    Me.CodigoCuadroDeTexto.EsUnicoID = 0
    Me.CodigoCuadroDeTexto.EsUnicoTabla = "Mesas"
    Me.CodigoCuadroDeTexto.Location = New System.Drawing.Point(104, 73)
    Me.CodigoCuadroDeTexto.MaxLength = 50
    Me.CodigoCuadroDeTexto.Minimo = 0
    Me.CodigoCuadroDeTexto.Modificado = false
    Me.CodigoCuadroDeTexto.Name = "CodigoCuadroDeTexto"
    Me.CodigoCuadroDeTexto.Numerico_EsNumerico = false
    Me.CodigoCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.CodigoCuadroDeTexto.Numerico_SeparadorMiles = false
    Me.CodigoCuadroDeTexto.Obligatorio = true
    Me.CodigoCuadroDeTexto.ParametroID = 0
    Me.CodigoCuadroDeTexto.Size = New System.Drawing.Size(104, 20)
    Me.CodigoCuadroDeTexto.TabIndex = 1
    Me.CodigoCuadroDeTexto.ValorMaximo = 0R
    Me.CodigoCuadroDeTexto.ValorMinimo = 0R
    '
    'NombreCuadroDeTexto
    '
    Me.NombreCuadroDeTexto.EsUnicoCampo = "Nombre"
    Me.NombreCuadroDeTexto.EsUnicoCampoID = "ID"
    Me.NombreCuadroDeTexto.EsUnicoID = 0
    Me.NombreCuadroDeTexto.EsUnicoTabla = "Mesas"
    Me.NombreCuadroDeTexto.Location = New System.Drawing.Point(104, 99)
    Me.NombreCuadroDeTexto.MaxLength = 50
    Me.NombreCuadroDeTexto.Minimo = 0
    Me.NombreCuadroDeTexto.Modificado = false
    Me.NombreCuadroDeTexto.Name = "NombreCuadroDeTexto"
    Me.NombreCuadroDeTexto.Numerico_EsNumerico = false
    Me.NombreCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.NombreCuadroDeTexto.Numerico_SeparadorMiles = false
    Me.NombreCuadroDeTexto.Obligatorio = true
    Me.NombreCuadroDeTexto.ParametroID = 0
    Me.NombreCuadroDeTexto.Size = New System.Drawing.Size(200, 20)
    Me.NombreCuadroDeTexto.TabIndex = 2
    Me.NombreCuadroDeTexto.ValorMaximo = 0R
    Me.NombreCuadroDeTexto.ValorMinimo = 0R
    '
    'DescripcionCuadroDeTexto
    '
    Me.DescripcionCuadroDeTexto.EsUnicoCampo = ""
    Me.DescripcionCuadroDeTexto.EsUnicoCampoID = ""
    Me.DescripcionCuadroDeTexto.EsUnicoID = 0
    Me.DescripcionCuadroDeTexto.EsUnicoTabla = ""
    Me.DescripcionCuadroDeTexto.Location = New System.Drawing.Point(104, 125)
    Me.DescripcionCuadroDeTexto.MaxLength = 100
    Me.DescripcionCuadroDeTexto.Minimo = 0
    Me.DescripcionCuadroDeTexto.Modificado = false
    Me.DescripcionCuadroDeTexto.Name = "DescripcionCuadroDeTexto"
    Me.DescripcionCuadroDeTexto.Numerico_EsNumerico = false
    Me.DescripcionCuadroDeTexto.Numerico_NumeroDecimales = 0
    Me.DescripcionCuadroDeTexto.Numerico_SeparadorMiles = false
    Me.DescripcionCuadroDeTexto.Obligatorio = false
    Me.DescripcionCuadroDeTexto.ParametroID = 0
    Me.DescripcionCuadroDeTexto.Size = New System.Drawing.Size(200, 20)
    Me.DescripcionCuadroDeTexto.TabIndex = 3
    Me.DescripcionCuadroDeTexto.ValorMaximo = 0R
    Me.DescripcionCuadroDeTexto.ValorMinimo = 0R
    '
    'cboMeseros
    '
    Me.cboMeseros.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
    Me.cboMeseros.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboMeseros.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboMeseros.FormattingEnabled = true
    Me.cboMeseros.Location = New System.Drawing.Point(104, 154)
    Me.cboMeseros.Name = "cboMeseros"
    Me.cboMeseros.Size = New System.Drawing.Size(200, 21)
    Me.cboMeseros.TabIndex = 4
    '
    'cboSalon
    '
    Me.cboSalon.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
    Me.cboSalon.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboSalon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboSalon.FormattingEnabled = true
    Me.cboSalon.Location = New System.Drawing.Point(104, 184)
    Me.cboSalon.Name = "cboSalon"
    Me.cboSalon.Size = New System.Drawing.Size(200, 21)
    Me.cboSalon.TabIndex = 5
    '
    'ChbActivo
    '
    Me.ChbActivo.AutoSize = true
    Me.ChbActivo.Checked = true
    Me.ChbActivo.CheckState = System.Windows.Forms.CheckState.Checked
    Me.ChbActivo.Location = New System.Drawing.Point(104, 217)
    Me.ChbActivo.Name = "ChbActivo"
    Me.ChbActivo.Size = New System.Drawing.Size(56, 17)
    Me.ChbActivo.TabIndex = 6
    Me.ChbActivo.Text = "Activo"
    Me.ChbActivo.UseVisualStyleBackColor = true
    '
    'lblDescripcion
    '
    Me.lblDescripcion.AutoSize = true
    Me.lblDescripcion.Location = New System.Drawing.Point(32, 132)
    Me.lblDescripcion.Name = "lblDescripcion"
    Me.lblDescripcion.Size = New System.Drawing.Size(66, 13)
    Me.lblDescripcion.TabIndex = 1000000014
    Me.lblDescripcion.Text = "Descripcion:"
    '
    'Button1
    '
    Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!)
    Me.Button1.Location = New System.Drawing.Point(253, 248)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(101, 30)
    Me.Button1.TabIndex = 1000000015
    Me.Button1.Text = "Limpiar de Layout"
    Me.Button1.UseVisualStyleBackColor = true
    '
    'butProveedores
    '
    Me.butProveedores.Image = My.Resources.Resources.Insertar
    Me.butProveedores.Location = New System.Drawing.Point(308, 154)
    Me.butProveedores.Margin = New System.Windows.Forms.Padding(2)
    Me.butProveedores.Name = "butProveedores"
    Me.butProveedores.Size = New System.Drawing.Size(28, 20)
    Me.butProveedores.TabIndex = 1000000016
    Me.butProveedores.Text = "..."
    Me.butProveedores.UseVisualStyleBackColor = true
    '
    'frmEntMesas
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
    Me.ClientSize = New System.Drawing.Size(354, 278)
    Me.Controls.Add(Me.butProveedores)
    Me.Controls.Add(Me.Button1)
    Me.Controls.Add(Me.lblDescripcion)
    Me.Controls.Add(Me.ChbActivo)
    Me.Controls.Add(Label2)
    Me.Controls.Add(Me.cboSalon)
    Me.Controls.Add(Label1)
    Me.Controls.Add(Me.cboMeseros)
    Me.Controls.Add(CodigoLabel)
    Me.Controls.Add(Me.CodigoCuadroDeTexto)
    Me.Controls.Add(NombreLabel)
    Me.Controls.Add(Me.NombreCuadroDeTexto)
    Me.Controls.Add(Me.DescripcionCuadroDeTexto)
    Me.KeyPreview = true
    Me.Name = "frmEntMesas"
    Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
    Me.Controls.SetChildIndex(Me.DescripcionCuadroDeTexto, 0)
    Me.Controls.SetChildIndex(Me.NombreCuadroDeTexto, 0)
    Me.Controls.SetChildIndex(NombreLabel, 0)
    Me.Controls.SetChildIndex(Me.CodigoCuadroDeTexto, 0)
    Me.Controls.SetChildIndex(CodigoLabel, 0)
    Me.Controls.SetChildIndex(Me.cboMeseros, 0)
    Me.Controls.SetChildIndex(Label1, 0)
    Me.Controls.SetChildIndex(Me.cboSalon, 0)
    Me.Controls.SetChildIndex(Label2, 0)
    Me.Controls.SetChildIndex(Me.ChbActivo, 0)
    Me.Controls.SetChildIndex(Me.lblDescripcion, 0)
    Me.Controls.SetChildIndex(Me.Button1, 0)
    Me.Controls.SetChildIndex(Me.butProveedores, 0)
    CType(Me.GeneralBindingSource,System.ComponentModel.ISupportInitialize).EndInit
    Me.ResumeLayout(false)
    Me.PerformLayout

End Sub
    Friend WithEvents CodigoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents NombreCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents DescripcionCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents cboMeseros As ControlConsumo.ComboSYBEMEX
    Friend WithEvents cboSalon As ControlConsumo.ComboSYBEMEX
    Friend WithEvents ChbActivo As System.Windows.Forms.CheckBox
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents butProveedores As System.Windows.Forms.Button
End Class
