<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntPreparacionesComodines
	Inherits FrmAHeredarEnt2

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
        Me.cboDeProductoID = New ControlConsumo.ComboSYBEMEX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CategoriaComboSYBEMEX = New ControlConsumo.ComboSYBEMEX()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPrecio = New ControlConsumo.CuadroDeTexto()
        Me.butBuscar = New System.Windows.Forms.Button()
        Me.butProductos = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboModifcaProducto = New ControlConsumo.ComboSYBEMEX()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboDeProductoID
        '
        Me.cboDeProductoID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboDeProductoID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDeProductoID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeProductoID.FormattingEnabled = True
        Me.cboDeProductoID.Location = New System.Drawing.Point(88, 86)
        Me.cboDeProductoID.Name = "cboDeProductoID"
        Me.cboDeProductoID.Size = New System.Drawing.Size(348, 21)
        Me.cboDeProductoID.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(35, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 1000000005
        Me.Label1.Text = "Producto"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(33, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 1000000007
        Me.Label2.Text = "Categoria"
        '
        'CategoriaComboSYBEMEX
        '
        Me.CategoriaComboSYBEMEX.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CategoriaComboSYBEMEX.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CategoriaComboSYBEMEX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoriaComboSYBEMEX.FormattingEnabled = True
        Me.CategoriaComboSYBEMEX.Location = New System.Drawing.Point(88, 56)
        Me.CategoriaComboSYBEMEX.Name = "CategoriaComboSYBEMEX"
        Me.CategoriaComboSYBEMEX.Size = New System.Drawing.Size(348, 21)
        Me.CategoriaComboSYBEMEX.TabIndex = 1000000006
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(446, 85)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(29, 25)
        Me.Button1.TabIndex = 1000000008
        Me.Button1.Text = "...."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 1000000009
        Me.Label3.Text = "Precio Extra"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(169, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 13)
        Me.Label4.TabIndex = 1000000032
        Me.Label4.Text = "Bs."
        '
        'txtPrecio
        '
        Me.txtPrecio.EsUnicoCampo = ""
        Me.txtPrecio.EsUnicoCampoID = ""
        Me.txtPrecio.EsUnicoID = 0
        Me.txtPrecio.EsUnicoTabla = ""
        Me.txtPrecio.Location = New System.Drawing.Point(88, 122)
        Me.txtPrecio.Minimo = 0
        Me.txtPrecio.Modificado = False
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.Numerico_EsNumerico = True
        Me.txtPrecio.Numerico_NumeroDecimales = 2
        Me.txtPrecio.Numerico_SeparadorMiles = False
        Me.txtPrecio.Obligatorio = False
        Me.txtPrecio.ParametroID = 0
        Me.txtPrecio.Size = New System.Drawing.Size(75, 20)
        Me.txtPrecio.TabIndex = 1000000031
        Me.txtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrecio.ValorMaximo = 0R
        Me.txtPrecio.ValorMinimo = 0R
        '
        'butBuscar
        '
        Me.butBuscar.Location = New System.Drawing.Point(446, 61)
        Me.butBuscar.Name = "butBuscar"
        Me.butBuscar.Size = New System.Drawing.Size(63, 23)
        Me.butBuscar.TabIndex = 1000000055
        Me.butBuscar.Text = "Buscar"
        Me.butBuscar.UseVisualStyleBackColor = True
        '
        'butProductos
        '
        Me.butProductos.Image = My.Resources.Resources.Insertar
        Me.butProductos.Location = New System.Drawing.Point(481, 85)
        Me.butProductos.Margin = New System.Windows.Forms.Padding(2)
        Me.butProductos.Name = "butProductos"
        Me.butProductos.Size = New System.Drawing.Size(28, 25)
        Me.butProductos.TabIndex = 1000000056
        Me.butProductos.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(197, 126)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(109, 17)
        Me.CheckBox1.TabIndex = 1000000057
        Me.CheckBox1.Text = "Modifica el precio"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 26)
        Me.Label5.TabIndex = 1000000059
        Me.Label5.Text = "Cambia a" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Producto"
        '
        'cboModifcaProducto
        '
        Me.cboModifcaProducto.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboModifcaProducto.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboModifcaProducto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboModifcaProducto.FormattingEnabled = True
        Me.cboModifcaProducto.Location = New System.Drawing.Point(60, 36)
        Me.cboModifcaProducto.Name = "cboModifcaProducto"
        Me.cboModifcaProducto.Size = New System.Drawing.Size(348, 21)
        Me.cboModifcaProducto.TabIndex = 1000000058
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.Insertar
        Me.Button2.Location = New System.Drawing.Point(452, 34)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(28, 25)
        Me.Button2.TabIndex = 1000000061
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(418, 34)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(29, 26)
        Me.Button3.TabIndex = 1000000060
        Me.Button3.Text = "...."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(417, 10)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(63, 23)
        Me.Button4.TabIndex = 1000000062
        Me.Button4.Text = "Buscar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.cboModifcaProducto)
        Me.GroupBox1.Location = New System.Drawing.Point(22, 152)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(490, 70)
        Me.GroupBox1.TabIndex = 1000000063
        Me.GroupBox1.TabStop = False
        '
        'frmEntPreparacionesComodines
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(543, 233)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.butProductos)
        Me.Controls.Add(Me.butBuscar)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPrecio)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CategoriaComboSYBEMEX)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboDeProductoID)
        Me.KeyPreview = True
        Me.Name = "frmEntPreparacionesComodines"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preparaciones"
        Me.Controls.SetChildIndex(Me.cboDeProductoID, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.CategoriaComboSYBEMEX, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.txtPrecio, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.butBuscar, 0)
        Me.Controls.SetChildIndex(Me.butProductos, 0)
        Me.Controls.SetChildIndex(Me.CheckBox1, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboDeProductoID As ComboSYBEMEX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CategoriaComboSYBEMEX As ComboSYBEMEX
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPrecio As CuadroDeTexto
    Friend WithEvents butBuscar As System.Windows.Forms.Button
    Friend WithEvents butProductos As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboModifcaProducto As ComboSYBEMEX
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
