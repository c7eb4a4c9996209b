<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBuscarClientes
    Inherits ControlConsumo.FrmAHeredarEnt2

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormBuscarClientes))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodigo = New ControlConsumo.CuadroDeTexto()
        Me.BtnBuscar = New System.Windows.Forms.Button()
        Me.CICuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ApellidoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.txtNombreCliente = New ControlConsumo.CuadroDeTexto()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvResultado = New System.Windows.Forms.DataGridView()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvResultado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.BtnBuscar)
        Me.GroupBox1.Controls.Add(Me.CICuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ApellidoCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.txtNombreCliente)
        Me.GroupBox1.Location = New System.Drawing.Point(70, 43)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(588, 134)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(72, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 18)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Codigo:"
        '
        'txtCodigo
        '
        Me.txtCodigo.EsUnicoCampo = ""
        Me.txtCodigo.EsUnicoCampoID = ""
        Me.txtCodigo.EsUnicoID = 0
        Me.txtCodigo.EsUnicoTabla = ""
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(135, 10)
        Me.txtCodigo.Minimo = 0
        Me.txtCodigo.Modificado = False
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Numerico_EsNumerico = False
        Me.txtCodigo.Numerico_NumeroDecimales = 0
        Me.txtCodigo.Numerico_SeparadorMiles = False
        Me.txtCodigo.Obligatorio = False
        Me.txtCodigo.ParametroID = 0
        Me.txtCodigo.Size = New System.Drawing.Size(332, 24)
        Me.txtCodigo.TabIndex = 2
        Me.txtCodigo.ValorMaximo = 0R
        Me.txtCodigo.ValorMinimo = 0R
        '
        'BtnBuscar
        '
        Me.BtnBuscar.Image = CType(resources.GetObject("BtnBuscar.Image"), System.Drawing.Image)
        Me.BtnBuscar.Location = New System.Drawing.Point(491, 36)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Size = New System.Drawing.Size(68, 66)
        Me.BtnBuscar.TabIndex = 6
        Me.BtnBuscar.UseVisualStyleBackColor = True
        '
        'CICuadroDeTexto
        '
        Me.CICuadroDeTexto.EsUnicoCampo = ""
        Me.CICuadroDeTexto.EsUnicoCampoID = ""
        Me.CICuadroDeTexto.EsUnicoID = 0
        Me.CICuadroDeTexto.EsUnicoTabla = ""
        Me.CICuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CICuadroDeTexto.Location = New System.Drawing.Point(135, 39)
        Me.CICuadroDeTexto.Minimo = 0
        Me.CICuadroDeTexto.Modificado = False
        Me.CICuadroDeTexto.Name = "CICuadroDeTexto"
        Me.CICuadroDeTexto.Numerico_EsNumerico = False
        Me.CICuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CICuadroDeTexto.Numerico_SeparadorMiles = False
        Me.CICuadroDeTexto.Obligatorio = False
        Me.CICuadroDeTexto.ParametroID = 0
        Me.CICuadroDeTexto.Size = New System.Drawing.Size(332, 24)
        Me.CICuadroDeTexto.TabIndex = 3
        Me.CICuadroDeTexto.ValorMaximo = 0R
        Me.CICuadroDeTexto.ValorMinimo = 0R
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(65, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nombre:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(14, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 18)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Carnet Identidad:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(68, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Apellido:"
        '
        'ApellidoCuadroDeTexto
        '
        Me.ApellidoCuadroDeTexto.EsUnicoCampo = ""
        Me.ApellidoCuadroDeTexto.EsUnicoCampoID = ""
        Me.ApellidoCuadroDeTexto.EsUnicoID = 0
        Me.ApellidoCuadroDeTexto.EsUnicoTabla = ""
        Me.ApellidoCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApellidoCuadroDeTexto.Location = New System.Drawing.Point(135, 97)
        Me.ApellidoCuadroDeTexto.Minimo = 0
        Me.ApellidoCuadroDeTexto.Modificado = False
        Me.ApellidoCuadroDeTexto.Name = "ApellidoCuadroDeTexto"
        Me.ApellidoCuadroDeTexto.Numerico_EsNumerico = False
        Me.ApellidoCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.ApellidoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ApellidoCuadroDeTexto.Obligatorio = False
        Me.ApellidoCuadroDeTexto.ParametroID = 0
        Me.ApellidoCuadroDeTexto.Size = New System.Drawing.Size(331, 24)
        Me.ApellidoCuadroDeTexto.TabIndex = 5
        Me.ApellidoCuadroDeTexto.ValorMaximo = 0R
        Me.ApellidoCuadroDeTexto.ValorMinimo = 0R
        '
        'txtNombreCliente
        '
        Me.txtNombreCliente.EsUnicoCampo = ""
        Me.txtNombreCliente.EsUnicoCampoID = ""
        Me.txtNombreCliente.EsUnicoID = 0
        Me.txtNombreCliente.EsUnicoTabla = ""
        Me.txtNombreCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreCliente.Location = New System.Drawing.Point(135, 68)
        Me.txtNombreCliente.Minimo = 0
        Me.txtNombreCliente.Modificado = False
        Me.txtNombreCliente.Name = "txtNombreCliente"
        Me.txtNombreCliente.Numerico_EsNumerico = False
        Me.txtNombreCliente.Numerico_NumeroDecimales = 0
        Me.txtNombreCliente.Numerico_SeparadorMiles = False
        Me.txtNombreCliente.Obligatorio = False
        Me.txtNombreCliente.ParametroID = 0
        Me.txtNombreCliente.Size = New System.Drawing.Size(331, 24)
        Me.txtNombreCliente.TabIndex = 4
        Me.txtNombreCliente.ValorMaximo = 0R
        Me.txtNombreCliente.ValorMinimo = 0R
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(669, 160)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(71, 52)
        Me.Button1.TabIndex = 7
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(7, 193)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(740, 319)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvResultado)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(732, 293)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Resultado"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvResultado
        '
        Me.dgvResultado.AllowUserToOrderColumns = True
        Me.dgvResultado.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvResultado.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvResultado.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvResultado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvResultado.Location = New System.Drawing.Point(3, 3)
        Me.dgvResultado.Name = "dgvResultado"
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Info
        Me.dgvResultado.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvResultado.RowTemplate.Height = 24
        Me.dgvResultado.Size = New System.Drawing.Size(726, 287)
        Me.dgvResultado.TabIndex = 13
        '
        'FormBuscarClientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(752, 508)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FormBuscarClientes"
        Me.Text = "Buscar Cliente"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgvResultado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CICuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ApellidoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents txtNombreCliente As ControlConsumo.CuadroDeTexto
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgvResultado As System.Windows.Forms.DataGridView
    Friend WithEvents BtnBuscar As System.Windows.Forms.Button
    Friend WithEvents txtCodigo As ControlConsumo.CuadroDeTexto
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
