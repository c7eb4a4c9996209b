<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntTraspasos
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntTraspasos))
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtObservacion = New CuadroDeTexto
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.butCopyClipboard = New System.Windows.Forms.Button
        Me.butPrint = New System.Windows.Forms.Button
        Me.butSaveasImage = New System.Windows.Forms.Button
        Me.cboAlmacen = New System.Windows.Forms.ComboBox
        Me.EstadoLabel = New System.Windows.Forms.Label
        Me.CuadroDeTexto1 = New CuadroDeTexto
        Me.chbAutomatizar = New System.Windows.Forms.CheckBox
        Me.butProbar = New System.Windows.Forms.Button
        Me.CuadroDeTexto2 = New CuadroDeTexto
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboMeseroID = New System.Windows.Forms.ComboBox
        Me.ButPrint2 = New System.Windows.Forms.Button
        Me.cboAlmacen2 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.butImportar = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Todos = New System.Windows.Forms.RadioButton
        Me.rbDesh = New System.Windows.Forms.RadioButton
        Me.rbHab = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.chbImprimir = New System.Windows.Forms.CheckBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(80, 196)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Observacion:"
        '
        'txtObservacion
        '
        Me.txtObservacion.EsUnicoCampo = ""
        Me.txtObservacion.EsUnicoCampoID = ""
        Me.txtObservacion.EsUnicoID = 0
        Me.txtObservacion.EsUnicoTabla = ""
        Me.txtObservacion.Location = New System.Drawing.Point(153, 192)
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
        Me.txtObservacion.Size = New System.Drawing.Size(465, 44)
        Me.txtObservacion.TabIndex = 1
        Me.txtObservacion.ValorMaximo = 0
        Me.txtObservacion.ValorMinimo = 0
        '
        'dtpFecha
        '
        Me.dtpFecha.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFecha.Location = New System.Drawing.Point(153, 51)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(149, 20)
        Me.dtpFecha.TabIndex = 100
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(113, 54)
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
        Me.TabControl1.Location = New System.Drawing.Point(0, 249)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(984, 373)
        Me.TabControl1.TabIndex = 1000000026
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(976, 347)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Detalles"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.Size = New System.Drawing.Size(970, 341)
        Me.DataGridView1.TabIndex = 13
        '
        'butCopyClipboard
        '
        Me.butCopyClipboard.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.butCopyClipboard.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.butCopyClipboard.Image = CType(resources.GetObject("butCopyClipboard.Image"), System.Drawing.Image)
        Me.butCopyClipboard.Location = New System.Drawing.Point(449, 42)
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
        Me.butPrint.Location = New System.Drawing.Point(524, 42)
        Me.butPrint.Name = "butPrint"
        Me.butPrint.Size = New System.Drawing.Size(34, 37)
        Me.butPrint.TabIndex = 1000000029
        Me.butPrint.UseVisualStyleBackColor = False
        '
        'butSaveasImage
        '
        Me.butSaveasImage.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.butSaveasImage.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.butSaveasImage.Image = CType(resources.GetObject("butSaveasImage.Image"), System.Drawing.Image)
        Me.butSaveasImage.Location = New System.Drawing.Point(486, 42)
        Me.butSaveasImage.Name = "butSaveasImage"
        Me.butSaveasImage.Size = New System.Drawing.Size(34, 37)
        Me.butSaveasImage.TabIndex = 1000000028
        Me.butSaveasImage.UseVisualStyleBackColor = False
        '
        'cboAlmacen
        '
        Me.cboAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlmacen.FormattingEnabled = True
        Me.cboAlmacen.Location = New System.Drawing.Point(153, 99)
        Me.cboAlmacen.Name = "cboAlmacen"
        Me.cboAlmacen.Size = New System.Drawing.Size(247, 21)
        Me.cboAlmacen.TabIndex = 1000000031
        '
        'EstadoLabel
        '
        Me.EstadoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EstadoLabel.Location = New System.Drawing.Point(38, 102)
        Me.EstadoLabel.Name = "EstadoLabel"
        Me.EstadoLabel.Size = New System.Drawing.Size(112, 23)
        Me.EstadoLabel.TabIndex = 1000000035
        Me.EstadoLabel.Text = "De almacen :"
        Me.EstadoLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CuadroDeTexto1
        '
        Me.CuadroDeTexto1.EsUnicoCampo = ""
        Me.CuadroDeTexto1.EsUnicoCampoID = ""
        Me.CuadroDeTexto1.EsUnicoID = 0
        Me.CuadroDeTexto1.EsUnicoTabla = ""
        Me.CuadroDeTexto1.Location = New System.Drawing.Point(286, 246)
        Me.CuadroDeTexto1.Minimo = 0
        Me.CuadroDeTexto1.Modificado = False
        Me.CuadroDeTexto1.Name = "CuadroDeTexto1"
        Me.CuadroDeTexto1.Numerico_EsNumerico = False
        Me.CuadroDeTexto1.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto1.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto1.Obligatorio = False
        Me.CuadroDeTexto1.ParametroID = 0
        Me.CuadroDeTexto1.Size = New System.Drawing.Size(197, 20)
        Me.CuadroDeTexto1.TabIndex = 1000000036
        Me.CuadroDeTexto1.ValorMaximo = 0
        Me.CuadroDeTexto1.ValorMinimo = 0
        '
        'chbAutomatizar
        '
        Me.chbAutomatizar.AutoSize = True
        Me.chbAutomatizar.Location = New System.Drawing.Point(411, 128)
        Me.chbAutomatizar.Name = "chbAutomatizar"
        Me.chbAutomatizar.Size = New System.Drawing.Size(147, 17)
        Me.chbAutomatizar.TabIndex = 1000000037
        Me.chbAutomatizar.Text = "Automatizar el incremento"
        Me.chbAutomatizar.UseVisualStyleBackColor = True
        Me.chbAutomatizar.Visible = False
        '
        'butProbar
        '
        Me.butProbar.Location = New System.Drawing.Point(564, 115)
        Me.butProbar.Name = "butProbar"
        Me.butProbar.Size = New System.Drawing.Size(100, 41)
        Me.butProbar.TabIndex = 1000000038
        Me.butProbar.Text = "Probar Productos"
        Me.butProbar.UseVisualStyleBackColor = True
        Me.butProbar.Visible = False
        '
        'CuadroDeTexto2
        '
        Me.CuadroDeTexto2.EsUnicoCampo = ""
        Me.CuadroDeTexto2.EsUnicoCampoID = ""
        Me.CuadroDeTexto2.EsUnicoID = 0
        Me.CuadroDeTexto2.EsUnicoTabla = ""
        Me.CuadroDeTexto2.Location = New System.Drawing.Point(83, 246)
        Me.CuadroDeTexto2.Minimo = 0
        Me.CuadroDeTexto2.Modificado = False
        Me.CuadroDeTexto2.Name = "CuadroDeTexto2"
        Me.CuadroDeTexto2.Numerico_EsNumerico = False
        Me.CuadroDeTexto2.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto2.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto2.Obligatorio = False
        Me.CuadroDeTexto2.ParametroID = 0
        Me.CuadroDeTexto2.Size = New System.Drawing.Size(172, 20)
        Me.CuadroDeTexto2.TabIndex = 1000000043
        Me.CuadroDeTexto2.ValorMaximo = 0
        Me.CuadroDeTexto2.ValorMinimo = 0
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(38, 163)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 23)
        Me.Label3.TabIndex = 1000000045
        Me.Label3.Text = "Entregado a :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboMeseroID
        '
        Me.cboMeseroID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMeseroID.FormattingEnabled = True
        Me.cboMeseroID.Location = New System.Drawing.Point(153, 160)
        Me.cboMeseroID.Name = "cboMeseroID"
        Me.cboMeseroID.Size = New System.Drawing.Size(247, 21)
        Me.cboMeseroID.TabIndex = 1000000044
        '
        'ButPrint2
        '
        Me.ButPrint2.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ButPrint2.Enabled = False
        Me.ButPrint2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ButPrint2.Image = CType(resources.GetObject("ButPrint2.Image"), System.Drawing.Image)
        Me.ButPrint2.Location = New System.Drawing.Point(77, 1)
        Me.ButPrint2.Name = "ButPrint2"
        Me.ButPrint2.Size = New System.Drawing.Size(34, 37)
        Me.ButPrint2.TabIndex = 1000000046
        Me.ButPrint2.UseVisualStyleBackColor = False
        Me.ButPrint2.Visible = False
        '
        'cboAlmacen2
        '
        Me.cboAlmacen2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlmacen2.FormattingEnabled = True
        Me.cboAlmacen2.Location = New System.Drawing.Point(153, 128)
        Me.cboAlmacen2.Name = "cboAlmacen2"
        Me.cboAlmacen2.Size = New System.Drawing.Size(247, 21)
        Me.cboAlmacen2.TabIndex = 1000000047
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(38, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 23)
        Me.Label4.TabIndex = 1000000048
        Me.Label4.Text = "para almacen :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(153, 77)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(141, 17)
        Me.CheckBox1.TabIndex = 1000000049
        Me.CheckBox1.Text = "Solo almacenes internos"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'butImportar
        '
        Me.butImportar.Location = New System.Drawing.Point(559, 42)
        Me.butImportar.Name = "butImportar"
        Me.butImportar.Size = New System.Drawing.Size(59, 37)
        Me.butImportar.TabIndex = 1000000050
        Me.butImportar.Text = "Importar xml"
        Me.butImportar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Todos)
        Me.GroupBox1.Controls.Add(Me.rbDesh)
        Me.GroupBox1.Controls.Add(Me.rbHab)
        Me.GroupBox1.Location = New System.Drawing.Point(489, 234)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(267, 33)
        Me.GroupBox1.TabIndex = 1000000051
        Me.GroupBox1.TabStop = False
        '
        'Todos
        '
        Me.Todos.AutoSize = True
        Me.Todos.Checked = True
        Me.Todos.Location = New System.Drawing.Point(198, 10)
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
        Me.rbDesh.Location = New System.Drawing.Point(94, 10)
        Me.rbDesh.Name = "rbDesh"
        Me.rbDesh.Size = New System.Drawing.Size(94, 17)
        Me.rbDesh.TabIndex = 1000000043
        Me.rbDesh.Text = "Deshabilitados"
        Me.rbDesh.UseVisualStyleBackColor = True
        '
        'rbHab
        '
        Me.rbHab.AutoSize = True
        Me.rbHab.Location = New System.Drawing.Point(6, 10)
        Me.rbHab.Name = "rbHab"
        Me.rbHab.Size = New System.Drawing.Size(77, 17)
        Me.rbHab.TabIndex = 1000000042
        Me.rbHab.Text = "Habilitados"
        Me.rbHab.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(624, 42)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(59, 37)
        Me.Button1.TabIndex = 1000000052
        Me.Button1.Text = "Importar excel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chbImprimir
        '
        Me.chbImprimir.AutoSize = True
        Me.chbImprimir.Location = New System.Drawing.Point(117, 11)
        Me.chbImprimir.Name = "chbImprimir"
        Me.chbImprimir.Size = New System.Drawing.Size(61, 17)
        Me.chbImprimir.TabIndex = 1000000053
        Me.chbImprimir.Text = "Imprimir"
        Me.chbImprimir.UseVisualStyleBackColor = True
        '
        'frmEntTraspasos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(984, 627)
        Me.Controls.Add(Me.chbImprimir)
        Me.Controls.Add(Me.txtObservacion)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.butImportar)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboAlmacen2)
        Me.Controls.Add(Me.ButPrint2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboMeseroID)
        Me.Controls.Add(Me.CuadroDeTexto2)
        Me.Controls.Add(Me.butProbar)
        Me.Controls.Add(Me.chbAutomatizar)
        Me.Controls.Add(Me.CuadroDeTexto1)
        Me.Controls.Add(Me.EstadoLabel)
        Me.Controls.Add(Me.cboAlmacen)
        Me.Controls.Add(Me.butCopyClipboard)
        Me.Controls.Add(Me.butPrint)
        Me.Controls.Add(Me.butSaveasImage)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.Label2)
        Me.KeyPreview = True
        Me.Name = "frmEntTraspasos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Traspaso de inventario"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.dtpFecha, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.butSaveasImage, 0)
        Me.Controls.SetChildIndex(Me.butPrint, 0)
        Me.Controls.SetChildIndex(Me.butCopyClipboard, 0)
        Me.Controls.SetChildIndex(Me.cboAlmacen, 0)
        Me.Controls.SetChildIndex(Me.EstadoLabel, 0)
        Me.Controls.SetChildIndex(Me.CuadroDeTexto1, 0)
        Me.Controls.SetChildIndex(Me.chbAutomatizar, 0)
        Me.Controls.SetChildIndex(Me.butProbar, 0)
        Me.Controls.SetChildIndex(Me.CuadroDeTexto2, 0)
        Me.Controls.SetChildIndex(Me.cboMeseroID, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.ButPrint2, 0)
        Me.Controls.SetChildIndex(Me.cboAlmacen2, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.CheckBox1, 0)
        Me.Controls.SetChildIndex(Me.butImportar, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.txtObservacion, 0)
        Me.Controls.SetChildIndex(Me.chbImprimir, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtObservacion As CuadroDeTexto
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents butCopyClipboard As System.Windows.Forms.Button
    Friend WithEvents butPrint As System.Windows.Forms.Button
    Friend WithEvents butSaveasImage As System.Windows.Forms.Button
    Friend WithEvents cboAlmacen As System.Windows.Forms.ComboBox
    Friend WithEvents EstadoLabel As System.Windows.Forms.Label
    Friend WithEvents CuadroDeTexto1 As CuadroDeTexto
    Friend WithEvents chbAutomatizar As System.Windows.Forms.CheckBox
    Friend WithEvents butProbar As System.Windows.Forms.Button
    Friend WithEvents CuadroDeTexto2 As CuadroDeTexto
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboMeseroID As System.Windows.Forms.ComboBox
    Friend WithEvents ButPrint2 As System.Windows.Forms.Button
    Friend WithEvents cboAlmacen2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents butImportar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Todos As System.Windows.Forms.RadioButton
    Friend WithEvents rbDesh As System.Windows.Forms.RadioButton
    Friend WithEvents rbHab As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chbImprimir As System.Windows.Forms.CheckBox
End Class
