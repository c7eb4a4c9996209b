<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntAjustes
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
        Me.components = New System.ComponentModel.Container
        Dim Label4 As System.Windows.Forms.Label
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntAjustes))
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtObservacion = New ControlConsumo.CuadroDeTexto
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.butCopyClipboard = New System.Windows.Forms.Button
        Me.butPrint = New System.Windows.Forms.Button
        Me.butSaveasImage = New System.Windows.Forms.Button
        Me.txtBusquedaProd = New ControlConsumo.CuadroDeTexto
        Me.rbGuardarSoloProdAjustados = New System.Windows.Forms.RadioButton
        Me.rbGuardarTodoInventario = New System.Windows.Forms.RadioButton
        Me.txtBusquedaCat = New ControlConsumo.CuadroDeTexto
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbHab = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Todos = New System.Windows.Forms.RadioButton
        Me.rbDesh = New System.Windows.Forms.RadioButton
        Me.cboAlmacen = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.chbImprimir = New System.Windows.Forms.CheckBox
        Me.ButPrint2 = New System.Windows.Forms.Button
        Me.ButTicket = New System.Windows.Forms.Button
        Me.lblTicket = New System.Windows.Forms.Label
        Label4 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(96, 103)
        Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(51, 13)
        Label4.TabIndex = 1000000099
        Label4.Text = "Almacen:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(80, 133)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Observacion"
        '
        'txtObservacion
        '
        Me.txtObservacion.EsUnicoCampo = ""
        Me.txtObservacion.EsUnicoCampoID = ""
        Me.txtObservacion.EsUnicoID = 0
        Me.txtObservacion.EsUnicoTabla = ""
        Me.txtObservacion.Location = New System.Drawing.Point(153, 130)
        Me.txtObservacion.MaxLength = 500
        Me.txtObservacion.Minimo = 0
        Me.txtObservacion.Modificado = False
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.Numerico_EsNumerico = False
        Me.txtObservacion.Numerico_NumeroDecimales = 0
        Me.txtObservacion.Numerico_SeparadorMiles = False
        Me.txtObservacion.Obligatorio = False
        Me.txtObservacion.ParametroID = 0
        Me.txtObservacion.Size = New System.Drawing.Size(665, 66)
        Me.txtObservacion.TabIndex = 2
        Me.txtObservacion.ValorMaximo = 0
        Me.txtObservacion.ValorMinimo = 0
        '
        'dtpFecha
        '
        Me.dtpFecha.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.dtpFecha.Enabled = False
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFecha.Location = New System.Drawing.Point(153, 71)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(163, 20)
        Me.dtpFecha.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(110, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 1000000010
        Me.Label1.Text = "Fecha"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(0, 229)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(984, 441)
        Me.TabControl1.TabIndex = 1000000026
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(976, 415)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Detalles"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.Size = New System.Drawing.Size(970, 409)
        Me.DataGridView1.TabIndex = 13
        '
        'butCopyClipboard
        '
        Me.butCopyClipboard.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.butCopyClipboard.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.butCopyClipboard.Image = CType(resources.GetObject("butCopyClipboard.Image"), System.Drawing.Image)
        Me.butCopyClipboard.Location = New System.Drawing.Point(369, 61)
        Me.butCopyClipboard.Name = "butCopyClipboard"
        Me.butCopyClipboard.Size = New System.Drawing.Size(34, 37)
        Me.butCopyClipboard.TabIndex = 1000000030
        Me.butCopyClipboard.UseVisualStyleBackColor = False
        '
        'butPrint
        '
        Me.butPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.butPrint.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.butPrint.Image = CType(resources.GetObject("butPrint.Image"), System.Drawing.Image)
        Me.butPrint.Location = New System.Drawing.Point(452, 61)
        Me.butPrint.Name = "butPrint"
        Me.butPrint.Size = New System.Drawing.Size(34, 37)
        Me.butPrint.TabIndex = 1000000029
        Me.butPrint.UseVisualStyleBackColor = False
        '
        'butSaveasImage
        '
        Me.butSaveasImage.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.butSaveasImage.BackgroundImage = CType(resources.GetObject("butSaveasImage.BackgroundImage"), System.Drawing.Image)
        Me.butSaveasImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butSaveasImage.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.butSaveasImage.Location = New System.Drawing.Point(406, 61)
        Me.butSaveasImage.Name = "butSaveasImage"
        Me.butSaveasImage.Size = New System.Drawing.Size(42, 37)
        Me.butSaveasImage.TabIndex = 1000000028
        Me.butSaveasImage.UseVisualStyleBackColor = False
        '
        'txtBusquedaProd
        '
        Me.txtBusquedaProd.EsUnicoCampo = ""
        Me.txtBusquedaProd.EsUnicoCampoID = ""
        Me.txtBusquedaProd.EsUnicoID = 0
        Me.txtBusquedaProd.EsUnicoTabla = ""
        Me.txtBusquedaProd.Location = New System.Drawing.Point(299, 210)
        Me.txtBusquedaProd.Minimo = 0
        Me.txtBusquedaProd.Modificado = False
        Me.txtBusquedaProd.Name = "txtBusquedaProd"
        Me.txtBusquedaProd.Numerico_EsNumerico = False
        Me.txtBusquedaProd.Numerico_NumeroDecimales = 0
        Me.txtBusquedaProd.Numerico_SeparadorMiles = False
        Me.txtBusquedaProd.Obligatorio = False
        Me.txtBusquedaProd.ParametroID = 0
        Me.txtBusquedaProd.Size = New System.Drawing.Size(163, 20)
        Me.txtBusquedaProd.TabIndex = 1000000037
        Me.ToolTip1.SetToolTip(Me.txtBusquedaProd, "Producto")
        Me.txtBusquedaProd.ValorMaximo = 0
        Me.txtBusquedaProd.ValorMinimo = 0
        '
        'rbGuardarSoloProdAjustados
        '
        Me.rbGuardarSoloProdAjustados.AutoSize = True
        Me.rbGuardarSoloProdAjustados.Checked = True
        Me.rbGuardarSoloProdAjustados.Location = New System.Drawing.Point(54, 44)
        Me.rbGuardarSoloProdAjustados.Name = "rbGuardarSoloProdAjustados"
        Me.rbGuardarSoloProdAjustados.Size = New System.Drawing.Size(146, 17)
        Me.rbGuardarSoloProdAjustados.TabIndex = 1000000038
        Me.rbGuardarSoloProdAjustados.TabStop = True
        Me.rbGuardarSoloProdAjustados.Text = "Solo Productos Ajustados"
        Me.rbGuardarSoloProdAjustados.UseVisualStyleBackColor = True
        '
        'rbGuardarTodoInventario
        '
        Me.rbGuardarTodoInventario.AutoSize = True
        Me.rbGuardarTodoInventario.Location = New System.Drawing.Point(206, 44)
        Me.rbGuardarTodoInventario.Name = "rbGuardarTodoInventario"
        Me.rbGuardarTodoInventario.Size = New System.Drawing.Size(157, 17)
        Me.rbGuardarTodoInventario.TabIndex = 1000000039
        Me.rbGuardarTodoInventario.Text = "Guardar TODO el inventario"
        Me.rbGuardarTodoInventario.UseVisualStyleBackColor = True
        '
        'txtBusquedaCat
        '
        Me.txtBusquedaCat.EsUnicoCampo = ""
        Me.txtBusquedaCat.EsUnicoCampoID = ""
        Me.txtBusquedaCat.EsUnicoID = 0
        Me.txtBusquedaCat.EsUnicoTabla = ""
        Me.txtBusquedaCat.Location = New System.Drawing.Point(76, 210)
        Me.txtBusquedaCat.Minimo = 0
        Me.txtBusquedaCat.Modificado = False
        Me.txtBusquedaCat.Name = "txtBusquedaCat"
        Me.txtBusquedaCat.Numerico_EsNumerico = False
        Me.txtBusquedaCat.Numerico_NumeroDecimales = 0
        Me.txtBusquedaCat.Numerico_SeparadorMiles = False
        Me.txtBusquedaCat.Obligatorio = False
        Me.txtBusquedaCat.ParametroID = 0
        Me.txtBusquedaCat.Size = New System.Drawing.Size(163, 20)
        Me.txtBusquedaCat.TabIndex = 1000000040
        Me.ToolTip1.SetToolTip(Me.txtBusquedaCat, "Categoria")
        Me.txtBusquedaCat.ValorMaximo = 0
        Me.txtBusquedaCat.ValorMinimo = 0
        '
        'rbHab
        '
        Me.rbHab.AutoSize = True
        Me.rbHab.Location = New System.Drawing.Point(6, 12)
        Me.rbHab.Name = "rbHab"
        Me.rbHab.Size = New System.Drawing.Size(77, 17)
        Me.rbHab.TabIndex = 1000000042
        Me.rbHab.Text = "Habilitados"
        Me.rbHab.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Todos)
        Me.GroupBox1.Controls.Add(Me.rbDesh)
        Me.GroupBox1.Controls.Add(Me.rbHab)
        Me.GroupBox1.Location = New System.Drawing.Point(567, 199)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(267, 37)
        Me.GroupBox1.TabIndex = 1000000043
        Me.GroupBox1.TabStop = False
        '
        'Todos
        '
        Me.Todos.AutoSize = True
        Me.Todos.Checked = True
        Me.Todos.Location = New System.Drawing.Point(198, 12)
        Me.Todos.Name = "Todos"
        Me.Todos.Size = New System.Drawing.Size(55, 17)
        Me.Todos.TabIndex = 1000000044
        Me.Todos.TabStop = True
        Me.Todos.Text = "Todos"
        Me.Todos.UseVisualStyleBackColor = True
        '
        'rbDesh
        '
        Me.rbDesh.AutoSize = True
        Me.rbDesh.Location = New System.Drawing.Point(98, 13)
        Me.rbDesh.Name = "rbDesh"
        Me.rbDesh.Size = New System.Drawing.Size(94, 17)
        Me.rbDesh.TabIndex = 1000000043
        Me.rbDesh.Text = "Deshabilitados"
        Me.rbDesh.UseVisualStyleBackColor = True
        '
        'cboAlmacen
        '
        Me.cboAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlmacen.FormattingEnabled = True
        Me.cboAlmacen.Location = New System.Drawing.Point(153, 100)
        Me.cboAlmacen.Name = "cboAlmacen"
        Me.cboAlmacen.Size = New System.Drawing.Size(163, 21)
        Me.cboAlmacen.TabIndex = 1000000098
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(503, 61)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(59, 37)
        Me.Button1.TabIndex = 1000000100
        Me.Button1.Text = "Importar excel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 213)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 1000000102
        Me.Label3.Text = "Categoria"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(249, 213)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 1000000101
        Me.Label5.Text = "Producto"
        '
        'chbImprimir
        '
        Me.chbImprimir.AutoSize = True
        Me.chbImprimir.Location = New System.Drawing.Point(116, 10)
        Me.chbImprimir.Name = "chbImprimir"
        Me.chbImprimir.Size = New System.Drawing.Size(61, 17)
        Me.chbImprimir.TabIndex = 1000000104
        Me.chbImprimir.Text = "Imprimir"
        Me.chbImprimir.UseVisualStyleBackColor = True
        Me.chbImprimir.Visible = False
        '
        'ButPrint2
        '
        Me.ButPrint2.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ButPrint2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ButPrint2.Image = CType(resources.GetObject("ButPrint2.Image"), System.Drawing.Image)
        Me.ButPrint2.Location = New System.Drawing.Point(76, 0)
        Me.ButPrint2.Name = "ButPrint2"
        Me.ButPrint2.Size = New System.Drawing.Size(34, 37)
        Me.ButPrint2.TabIndex = 1000000103
        Me.ButPrint2.UseVisualStyleBackColor = False
        Me.ButPrint2.Visible = False
        '
        'ButTicket
        '
        Me.ButTicket.BackgroundImage = CType(resources.GetObject("ButTicket.BackgroundImage"), System.Drawing.Image)
        Me.ButTicket.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButTicket.Location = New System.Drawing.Point(183, 0)
        Me.ButTicket.Name = "ButTicket"
        Me.ButTicket.Size = New System.Drawing.Size(41, 36)
        Me.ButTicket.TabIndex = 1000000105
        Me.ButTicket.UseVisualStyleBackColor = True
        Me.ButTicket.Visible = False
        '
        'lblTicket
        '
        Me.lblTicket.AutoSize = True
        Me.lblTicket.Location = New System.Drawing.Point(225, 12)
        Me.lblTicket.Name = "lblTicket"
        Me.lblTicket.Size = New System.Drawing.Size(37, 13)
        Me.lblTicket.TabIndex = 1000000106
        Me.lblTicket.Text = "Ticket"
        Me.lblTicket.Visible = False
        '
        'frmEntAjustes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(984, 671)
        Me.Controls.Add(Me.lblTicket)
        Me.Controls.Add(Me.ButTicket)
        Me.Controls.Add(Me.chbImprimir)
        Me.Controls.Add(Me.ButPrint2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Label4)
        Me.Controls.Add(Me.cboAlmacen)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtBusquedaCat)
        Me.Controls.Add(Me.rbGuardarTodoInventario)
        Me.Controls.Add(Me.rbGuardarSoloProdAjustados)
        Me.Controls.Add(Me.txtBusquedaProd)
        Me.Controls.Add(Me.txtObservacion)
        Me.Controls.Add(Me.butCopyClipboard)
        Me.Controls.Add(Me.butPrint)
        Me.Controls.Add(Me.butSaveasImage)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmEntAjustes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ajuste de inventario"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.dtpFecha, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.butSaveasImage, 0)
        Me.Controls.SetChildIndex(Me.butPrint, 0)
        Me.Controls.SetChildIndex(Me.butCopyClipboard, 0)
        Me.Controls.SetChildIndex(Me.txtObservacion, 0)
        Me.Controls.SetChildIndex(Me.txtBusquedaProd, 0)
        Me.Controls.SetChildIndex(Me.rbGuardarSoloProdAjustados, 0)
        Me.Controls.SetChildIndex(Me.rbGuardarTodoInventario, 0)
        Me.Controls.SetChildIndex(Me.txtBusquedaCat, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.cboAlmacen, 0)
        Me.Controls.SetChildIndex(Label4, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.ButPrint2, 0)
        Me.Controls.SetChildIndex(Me.chbImprimir, 0)
        Me.Controls.SetChildIndex(Me.ButTicket, 0)
        Me.Controls.SetChildIndex(Me.lblTicket, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtObservacion As ControlConsumo.CuadroDeTexto
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents butCopyClipboard As System.Windows.Forms.Button
    Friend WithEvents butPrint As System.Windows.Forms.Button
    Friend WithEvents butSaveasImage As System.Windows.Forms.Button
    Friend WithEvents txtBusquedaProd As ControlConsumo.CuadroDeTexto
    Friend WithEvents rbGuardarSoloProdAjustados As System.Windows.Forms.RadioButton
    Friend WithEvents rbGuardarTodoInventario As System.Windows.Forms.RadioButton
    Friend WithEvents txtBusquedaCat As ControlConsumo.CuadroDeTexto
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents rbHab As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Todos As System.Windows.Forms.RadioButton
    Friend WithEvents rbDesh As System.Windows.Forms.RadioButton
    Friend WithEvents cboAlmacen As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chbImprimir As System.Windows.Forms.CheckBox
    Friend WithEvents ButPrint2 As System.Windows.Forms.Button
    Friend WithEvents ButTicket As System.Windows.Forms.Button
    Friend WithEvents lblTicket As System.Windows.Forms.Label

End Class
