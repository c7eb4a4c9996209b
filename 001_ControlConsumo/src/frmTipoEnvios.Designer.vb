<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTipoEnvios
    Inherits ControlConsumo.FrmAheredar2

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTipoEnvios))
        Me.dgvGrilla = New System.Windows.Forms.DataGridView()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.chbDobleCuenta = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chbGardarloCliente = New System.Windows.Forms.CheckBox()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.txtPcPEdidos = New ControlConsumo.CuadroDeTexto()
        Me.Button1 = New System.Windows.Forms.Button()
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
        Me.dgvGrilla.Size = New System.Drawing.Size(718, 422)
        Me.dgvGrilla.TabIndex = 12
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(211, 11)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(110, 13)
        Me.Label22.TabIndex = 1000000045
        Me.Label22.Text = "Imprimir doble cuenta:"
        '
        'chbDobleCuenta
        '
        Me.chbDobleCuenta.AutoSize = True
        Me.chbDobleCuenta.Location = New System.Drawing.Point(322, 10)
        Me.chbDobleCuenta.Name = "chbDobleCuenta"
        Me.chbDobleCuenta.Size = New System.Drawing.Size(15, 14)
        Me.chbDobleCuenta.TabIndex = 1000000044
        Me.chbDobleCuenta.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(349, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 1000000047
        Me.Label1.Text = "Guardar en clientes"
        '
        'chbGardarloCliente
        '
        Me.chbGardarloCliente.AutoSize = True
        Me.chbGardarloCliente.Location = New System.Drawing.Point(449, 10)
        Me.chbGardarloCliente.Name = "chbGardarloCliente"
        Me.chbGardarloCliente.Size = New System.Drawing.Size(15, 14)
        Me.chbGardarloCliente.TabIndex = 1000000046
        Me.chbGardarloCliente.UseVisualStyleBackColor = True
        '
        'lblNombre
        '
        Me.lblNombre.AutoSize = True
        Me.lblNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombre.Location = New System.Drawing.Point(473, 10)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(23, 15)
        Me.lblNombre.TabIndex = 1000000049
        Me.lblNombre.Text = "PC"
        '
        'txtPcPEdidos
        '
        Me.txtPcPEdidos.EsUnicoCampo = "Nombre"
        Me.txtPcPEdidos.EsUnicoCampoID = "TipoEnvioID"
        Me.txtPcPEdidos.EsUnicoID = 0
        Me.txtPcPEdidos.EsUnicoTabla = "TipoEnvios"
        Me.txtPcPEdidos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPcPEdidos.Location = New System.Drawing.Point(496, 7)
        Me.txtPcPEdidos.MaxLength = 50
        Me.txtPcPEdidos.Minimo = 0
        Me.txtPcPEdidos.Modificado = False
        Me.txtPcPEdidos.Name = "txtPcPEdidos"
        Me.txtPcPEdidos.Numerico_EsNumerico = False
        Me.txtPcPEdidos.Numerico_NumeroDecimales = 0
        Me.txtPcPEdidos.Numerico_SeparadorMiles = False
        Me.txtPcPEdidos.Obligatorio = False
        Me.txtPcPEdidos.ParametroID = 0
        Me.txtPcPEdidos.ReadOnly = True
        Me.txtPcPEdidos.Size = New System.Drawing.Size(128, 20)
        Me.txtPcPEdidos.TabIndex = 1000000048
        Me.txtPcPEdidos.ValorMaximo = 0R
        Me.txtPcPEdidos.ValorMinimo = 0R
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(626, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(30, 23)
        Me.Button1.TabIndex = 1000000050
        Me.Button1.Text = "[...]"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmTipoEnvios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(718, 461)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblNombre)
        Me.Controls.Add(Me.txtPcPEdidos)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chbGardarloCliente)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.chbDobleCuenta)
        Me.Controls.Add(Me.dgvGrilla)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmTipoEnvios"
        Me.Controls.SetChildIndex(Me.dgvGrilla, 0)
        Me.Controls.SetChildIndex(Me.chbDobleCuenta, 0)
        Me.Controls.SetChildIndex(Me.Label22, 0)
        Me.Controls.SetChildIndex(Me.chbGardarloCliente, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.txtPcPEdidos, 0)
        Me.Controls.SetChildIndex(Me.lblNombre, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        CType(Me.dgvGrilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvGrilla As DataGridView
    Friend WithEvents Label22 As Label
    Friend WithEvents chbDobleCuenta As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents chbGardarloCliente As CheckBox
    Friend WithEvents lblNombre As Label
    Friend WithEvents txtPcPEdidos As CuadroDeTexto
    Friend WithEvents Button1 As Button
End Class
