Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntProduccion
    Inherits ControlConsumo.FrmAHeredarEnt2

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
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntProduccion))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtObservacion = New ControlConsumo.CuadroDeTexto()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.butCopyClipboard = New System.Windows.Forms.Button()
        Me.butPrint = New System.Windows.Forms.Button()
        Me.butSaveasImage = New System.Windows.Forms.Button()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.butImportarRecetas = New System.Windows.Forms.Button()
        Me.CuadroDeTexto2 = New ControlConsumo.CuadroDeTexto()
        Me.CuadroDeTexto1 = New ControlConsumo.CuadroDeTexto()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboAlmacen = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.butVerRecetas = New System.Windows.Forms.Button()
        Label4 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(19, 16)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(52, 13)
        Label4.TabIndex = 1000000057
        Label4.Text = "Categoria"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(98, 162)
        Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(51, 13)
        Label5.TabIndex = 1000000101
        Label5.Text = "Almacen:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(83, 81)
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
        Me.txtObservacion.Location = New System.Drawing.Point(153, 78)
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
        Me.txtObservacion.Size = New System.Drawing.Size(665, 78)
        Me.txtObservacion.TabIndex = 2
        Me.txtObservacion.ValorMaximo = 0R
        Me.txtObservacion.ValorMinimo = 0R
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(113, 50)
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
        Me.TabControl1.Location = New System.Drawing.Point(11, 221)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(961, 421)
        Me.TabControl1.TabIndex = 1000000026
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(953, 395)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Detalles Produccion"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.Size = New System.Drawing.Size(947, 389)
        Me.DataGridView1.TabIndex = 13
        '
        'butCopyClipboard
        '
        Me.butCopyClipboard.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.butCopyClipboard.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.butCopyClipboard.Image = CType(resources.GetObject("butCopyClipboard.Image"), System.Drawing.Image)
        Me.butCopyClipboard.Location = New System.Drawing.Point(369, 38)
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
        Me.butPrint.Location = New System.Drawing.Point(445, 38)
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
        Me.butSaveasImage.Location = New System.Drawing.Point(406, 38)
        Me.butSaveasImage.Name = "butSaveasImage"
        Me.butSaveasImage.Size = New System.Drawing.Size(34, 37)
        Me.butSaveasImage.TabIndex = 1000000028
        Me.butSaveasImage.UseVisualStyleBackColor = False
        '
        'dtpFecha
        '
        Me.dtpFecha.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFecha.Location = New System.Drawing.Point(154, 47)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(149, 20)
        Me.dtpFecha.TabIndex = 1000000031
        '
        'butImportarRecetas
        '
        Me.butImportarRecetas.Location = New System.Drawing.Point(485, 41)
        Me.butImportarRecetas.Name = "butImportarRecetas"
        Me.butImportarRecetas.Size = New System.Drawing.Size(59, 37)
        Me.butImportarRecetas.TabIndex = 1000000053
        Me.butImportarRecetas.Text = "Importar excel"
        Me.butImportarRecetas.UseVisualStyleBackColor = True
        '
        'CuadroDeTexto2
        '
        Me.CuadroDeTexto2.EsUnicoCampo = ""
        Me.CuadroDeTexto2.EsUnicoCampoID = ""
        Me.CuadroDeTexto2.EsUnicoID = 0
        Me.CuadroDeTexto2.EsUnicoTabla = ""
        Me.CuadroDeTexto2.Location = New System.Drawing.Point(22, 32)
        Me.CuadroDeTexto2.Minimo = 0
        Me.CuadroDeTexto2.Modificado = False
        Me.CuadroDeTexto2.Name = "CuadroDeTexto2"
        Me.CuadroDeTexto2.Numerico_EsNumerico = False
        Me.CuadroDeTexto2.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto2.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto2.Obligatorio = False
        Me.CuadroDeTexto2.ParametroID = 0
        Me.CuadroDeTexto2.Size = New System.Drawing.Size(163, 20)
        Me.CuadroDeTexto2.TabIndex = 1000000054
        Me.CuadroDeTexto2.ValorMaximo = 0R
        Me.CuadroDeTexto2.ValorMinimo = 0R
        '
        'CuadroDeTexto1
        '
        Me.CuadroDeTexto1.EsUnicoCampo = ""
        Me.CuadroDeTexto1.EsUnicoCampoID = ""
        Me.CuadroDeTexto1.EsUnicoID = 0
        Me.CuadroDeTexto1.EsUnicoTabla = ""
        Me.CuadroDeTexto1.Location = New System.Drawing.Point(199, 30)
        Me.CuadroDeTexto1.Minimo = 0
        Me.CuadroDeTexto1.Modificado = False
        Me.CuadroDeTexto1.Name = "CuadroDeTexto1"
        Me.CuadroDeTexto1.Numerico_EsNumerico = False
        Me.CuadroDeTexto1.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto1.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto1.Obligatorio = False
        Me.CuadroDeTexto1.ParametroID = 0
        Me.CuadroDeTexto1.Size = New System.Drawing.Size(163, 20)
        Me.CuadroDeTexto1.TabIndex = 1000000055
        Me.CuadroDeTexto1.ValorMaximo = 0R
        Me.CuadroDeTexto1.ValorMinimo = 0R
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(199, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 1000000056
        Me.Label3.Text = "Producto"
        '
        'cboAlmacen
        '
        Me.cboAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlmacen.FormattingEnabled = True
        Me.cboAlmacen.Location = New System.Drawing.Point(153, 159)
        Me.cboAlmacen.Name = "cboAlmacen"
        Me.cboAlmacen.Size = New System.Drawing.Size(163, 21)
        Me.cboAlmacen.TabIndex = 1000000100
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CuadroDeTexto1)
        Me.GroupBox1.Controls.Add(Me.CuadroDeTexto2)
        Me.GroupBox1.Location = New System.Drawing.Point(195, 184)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(386, 57)
        Me.GroupBox1.TabIndex = 1000000102
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Buscar"
        '
        'butVerRecetas
        '
        Me.butVerRecetas.Location = New System.Drawing.Point(571, 41)
        Me.butVerRecetas.Name = "butVerRecetas"
        Me.butVerRecetas.Size = New System.Drawing.Size(75, 37)
        Me.butVerRecetas.TabIndex = 1000000103
        Me.butVerRecetas.Text = "Ver Materias Primas"
        Me.butVerRecetas.UseVisualStyleBackColor = True
        '
        'frmEntProduccion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(984, 647)
        Me.Controls.Add(Me.butVerRecetas)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Label5)
        Me.Controls.Add(Me.cboAlmacen)
        Me.Controls.Add(Me.butImportarRecetas)
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.butCopyClipboard)
        Me.Controls.Add(Me.butPrint)
        Me.Controls.Add(Me.butSaveasImage)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtObservacion)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmEntProduccion"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.txtObservacion, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.butSaveasImage, 0)
        Me.Controls.SetChildIndex(Me.butPrint, 0)
        Me.Controls.SetChildIndex(Me.butCopyClipboard, 0)
        Me.Controls.SetChildIndex(Me.dtpFecha, 0)
        Me.Controls.SetChildIndex(Me.butImportarRecetas, 0)
        Me.Controls.SetChildIndex(Me.cboAlmacen, 0)
        Me.Controls.SetChildIndex(Label5, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.butVerRecetas, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label2 As Label
    Friend WithEvents txtObservacion As CuadroDeTexto
    Friend WithEvents Label1 As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents butCopyClipboard As Button
    Friend WithEvents butPrint As Button
    Friend WithEvents butSaveasImage As Button
    Friend WithEvents dtpFecha As DateTimePicker
    Friend WithEvents butImportarRecetas As Button
    Friend WithEvents CuadroDeTexto2 As CuadroDeTexto
    Friend WithEvents CuadroDeTexto1 As CuadroDeTexto
    Friend WithEvents Label3 As Label
    Friend WithEvents cboAlmacen As ComboBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents butVerRecetas As Button
End Class
