<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntregas
    Inherits ControlConsumo.FrmAHeredarEnt2

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntregas))
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.dgvClientes = New System.Windows.Forms.DataGridView()
        Me.CuadroDeTexto1 = New ControlConsumo.CuadroDeTexto()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.butTodo = New System.Windows.Forms.Button()
        Me.butNada = New System.Windows.Forms.Button()
        Me.butImprimirCuenta = New System.Windows.Forms.Button()
        Me.butCopyClipboard = New System.Windows.Forms.Button()
        Me.butSaveasImage = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboCuadrante = New ControlConsumo.ComboSYBEMEX()
        Me.butFactura = New System.Windows.Forms.Button()
        Me.cboAnillo = New ControlConsumo.ComboSYBEMEX()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.butCuentas = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.dgvClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(111, 55)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(134, 22)
        Me.DateTimePicker1.TabIndex = 1000000004
        '
        'dgvClientes
        '
        Me.dgvClientes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvClientes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvClientes.Location = New System.Drawing.Point(5, 172)
        Me.dgvClientes.Name = "dgvClientes"
        Me.dgvClientes.Size = New System.Drawing.Size(1011, 428)
        Me.dgvClientes.TabIndex = 1000000005
        '
        'CuadroDeTexto1
        '
        Me.CuadroDeTexto1.EsUnicoCampo = ""
        Me.CuadroDeTexto1.EsUnicoCampoID = ""
        Me.CuadroDeTexto1.EsUnicoID = 0
        Me.CuadroDeTexto1.EsUnicoTabla = ""
        Me.CuadroDeTexto1.Location = New System.Drawing.Point(12, 114)
        Me.CuadroDeTexto1.Minimo = 0
        Me.CuadroDeTexto1.Modificado = False
        Me.CuadroDeTexto1.Name = "CuadroDeTexto1"
        Me.CuadroDeTexto1.Numerico_EsNumerico = False
        Me.CuadroDeTexto1.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto1.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto1.Obligatorio = False
        Me.CuadroDeTexto1.ParametroID = 0
        Me.CuadroDeTexto1.Size = New System.Drawing.Size(133, 20)
        Me.CuadroDeTexto1.TabIndex = 1000000038
        Me.CuadroDeTexto1.ValorMaximo = 0.0R
        Me.CuadroDeTexto1.ValorMinimo = 0.0R
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 16)
        Me.Label2.TabIndex = 1000000039
        Me.Label2.Text = "Fecha Entrega:"
        '
        'butTodo
        '
        Me.butTodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butTodo.Location = New System.Drawing.Point(907, 92)
        Me.butTodo.Name = "butTodo"
        Me.butTodo.Size = New System.Drawing.Size(47, 23)
        Me.butTodo.TabIndex = 1000000040
        Me.butTodo.Text = "Todo"
        Me.butTodo.UseVisualStyleBackColor = True
        '
        'butNada
        '
        Me.butNada.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butNada.Location = New System.Drawing.Point(960, 92)
        Me.butNada.Name = "butNada"
        Me.butNada.Size = New System.Drawing.Size(47, 23)
        Me.butNada.TabIndex = 1000000041
        Me.butNada.Text = "Nada"
        Me.butNada.UseVisualStyleBackColor = True
        '
        'butImprimirCuenta
        '
        Me.butImprimirCuenta.BackgroundImage = CType(resources.GetObject("butImprimirCuenta.BackgroundImage"), System.Drawing.Image)
        Me.butImprimirCuenta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butImprimirCuenta.Location = New System.Drawing.Point(90, 3)
        Me.butImprimirCuenta.Name = "butImprimirCuenta"
        Me.butImprimirCuenta.Size = New System.Drawing.Size(41, 36)
        Me.butImprimirCuenta.TabIndex = 1000000044
        Me.butImprimirCuenta.UseVisualStyleBackColor = True
        Me.butImprimirCuenta.Visible = False
        '
        'butCopyClipboard
        '
        Me.butCopyClipboard.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.butCopyClipboard.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.butCopyClipboard.Image = CType(resources.GetObject("butCopyClipboard.Image"), System.Drawing.Image)
        Me.butCopyClipboard.Location = New System.Drawing.Point(928, 40)
        Me.butCopyClipboard.Name = "butCopyClipboard"
        Me.butCopyClipboard.Size = New System.Drawing.Size(34, 37)
        Me.butCopyClipboard.TabIndex = 1000000048
        Me.butCopyClipboard.UseVisualStyleBackColor = False
        '
        'butSaveasImage
        '
        Me.butSaveasImage.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.butSaveasImage.BackgroundImage = CType(resources.GetObject("butSaveasImage.BackgroundImage"), System.Drawing.Image)
        Me.butSaveasImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butSaveasImage.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.butSaveasImage.Location = New System.Drawing.Point(965, 40)
        Me.butSaveasImage.Name = "butSaveasImage"
        Me.butSaveasImage.Size = New System.Drawing.Size(42, 37)
        Me.butSaveasImage.TabIndex = 1000000046
        Me.butSaveasImage.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(326, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 16)
        Me.Label1.TabIndex = 1000000049
        Me.Label1.Text = "Cuadrante"
        '
        'cboCuadrante
        '
        Me.cboCuadrante.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCuadrante.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCuadrante.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCuadrante.FormattingEnabled = True
        Me.cboCuadrante.Location = New System.Drawing.Point(402, 52)
        Me.cboCuadrante.Name = "cboCuadrante"
        Me.cboCuadrante.Size = New System.Drawing.Size(288, 28)
        Me.cboCuadrante.TabIndex = 1000000050
        Me.cboCuadrante.Tag = "TipoUbicacion"
        '
        'butFactura
        '
        Me.butFactura.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.butFactura.Image = CType(resources.GetObject("butFactura.Image"), System.Drawing.Image)
        Me.butFactura.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.butFactura.Location = New System.Drawing.Point(696, 55)
        Me.butFactura.Name = "butFactura"
        Me.butFactura.Size = New System.Drawing.Size(64, 64)
        Me.butFactura.TabIndex = 1000000051
        Me.butFactura.Text = "Factura"
        Me.butFactura.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.butFactura.UseVisualStyleBackColor = True
        '
        'cboAnillo
        '
        Me.cboAnillo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboAnillo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboAnillo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAnillo.FormattingEnabled = True
        Me.cboAnillo.Location = New System.Drawing.Point(402, 92)
        Me.cboAnillo.Name = "cboAnillo"
        Me.cboAnillo.Size = New System.Drawing.Size(288, 28)
        Me.cboAnillo.TabIndex = 1000000053
        Me.cboAnillo.Tag = "TipoUbicacion"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(326, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 16)
        Me.Label3.TabIndex = 1000000052
        Me.Label3.Text = "Anillo"
        '
        'butCuentas
        '
        Me.butCuentas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.butCuentas.Image = CType(resources.GetObject("butCuentas.Image"), System.Drawing.Image)
        Me.butCuentas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.butCuentas.Location = New System.Drawing.Point(798, 55)
        Me.butCuentas.Name = "butCuentas"
        Me.butCuentas.Size = New System.Drawing.Size(64, 64)
        Me.butCuentas.TabIndex = 1000000054
        Me.butCuentas.Text = "Cuentas"
        Me.butCuentas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.butCuentas.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(918, 121)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 45)
        Me.Button1.TabIndex = 1000000055
        Me.Button1.Text = "PEDIDOS"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(837, 121)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 45)
        Me.Button2.TabIndex = 1000000056
        Me.Button2.Text = "RUTAS"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'frmEntregas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1019, 604)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.butCuentas)
        Me.Controls.Add(Me.cboAnillo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.butFactura)
        Me.Controls.Add(Me.cboCuadrante)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.butCopyClipboard)
        Me.Controls.Add(Me.butSaveasImage)
        Me.Controls.Add(Me.butImprimirCuenta)
        Me.Controls.Add(Me.butNada)
        Me.Controls.Add(Me.butTodo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CuadroDeTexto1)
        Me.Controls.Add(Me.dgvClientes)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.KeyPreview = True
        Me.Name = "frmEntregas"
        Me.Text = "FormEntregas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.DateTimePicker1, 0)
        Me.Controls.SetChildIndex(Me.dgvClientes, 0)
        Me.Controls.SetChildIndex(Me.CuadroDeTexto1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.butTodo, 0)
        Me.Controls.SetChildIndex(Me.butNada, 0)
        Me.Controls.SetChildIndex(Me.butImprimirCuenta, 0)
        Me.Controls.SetChildIndex(Me.butSaveasImage, 0)
        Me.Controls.SetChildIndex(Me.butCopyClipboard, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.cboCuadrante, 0)
        Me.Controls.SetChildIndex(Me.butFactura, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.cboAnillo, 0)
        Me.Controls.SetChildIndex(Me.butCuentas, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.Button2, 0)
        CType(Me.dgvClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dgvClientes As System.Windows.Forms.DataGridView
    Friend WithEvents CuadroDeTexto1 As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents butTodo As System.Windows.Forms.Button
    Friend WithEvents butNada As System.Windows.Forms.Button
    Friend WithEvents butImprimirCuenta As System.Windows.Forms.Button
    Friend WithEvents butCopyClipboard As Button
    Friend WithEvents butSaveasImage As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents cboCuadrante As ComboSYBEMEX
    Friend WithEvents butFactura As Button
    Friend WithEvents cboAnillo As ComboSYBEMEX
    Friend WithEvents Label3 As Label
    Friend WithEvents butCuentas As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
End Class
