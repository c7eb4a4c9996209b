<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBarraPrincipal
    Inherits Syncfusion.Windows.Forms.MetroForm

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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBarraPrincipal))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.dgvGeneral = New System.Windows.Forms.DataGridView()
        Me.Button3 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button13 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button14 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button1 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button2 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button4 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button11 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button10 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button9 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button8 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button7 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butSwitch = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butBuscar = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button5 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butAdicionar = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butUp = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butDown = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.ButtonSalir = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Button6 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.rbTodas = New System.Windows.Forms.RadioButton()
        Me.butPrintAllCuentas = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.timSemaforoVentas = New System.Windows.Forms.Timer(Me.components)
        Me.MiMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.butMeterGastos = New System.Windows.Forms.ToolStripMenuItem()
        Me.butVerCuentas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.rbOcupadas = New System.Windows.Forms.RadioButton()
        CType(Me.dgvGeneral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MiMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(631, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 20)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "Mesa"
        '
        'txtCodigo
        '
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(636, 22)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(42, 29)
        Me.txtCodigo.TabIndex = 54
        '
        'dgvGeneral
        '
        Me.dgvGeneral.AllowUserToAddRows = False
        Me.dgvGeneral.AllowUserToDeleteRows = False
        Me.dgvGeneral.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(249, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvGeneral.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGeneral.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGeneral.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvGeneral.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.dgvGeneral.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvGeneral.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvGeneral.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(72, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGeneral.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvGeneral.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGeneral.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvGeneral.EnableHeadersVisualStyles = False
        Me.dgvGeneral.Location = New System.Drawing.Point(0, 83)
        Me.dgvGeneral.Name = "dgvGeneral"
        Me.dgvGeneral.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGeneral.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvGeneral.RowHeadersVisible = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.NullValue = Nothing
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvGeneral.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvGeneral.RowTemplate.Height = 50
        Me.dgvGeneral.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGeneral.Size = New System.Drawing.Size(1012, 631)
        Me.dgvGeneral.TabIndex = 0
        '
        'Button3
        '
        Me.Button3.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.Button3.BeforeTouchSize = New System.Drawing.Size(55, 49)
        Me.Button3.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(431, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button3.Size = New System.Drawing.Size(55, 49)
        Me.Button3.TabIndex = 90
        Me.Button3.Text = "9"
        Me.Button3.ThemeName = "Office2010"
        Me.Button3.UseVisualStyle = True
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.Button13.BeforeTouchSize = New System.Drawing.Size(55, 49)
        Me.Button13.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(377, 4)
        Me.Button13.Name = "Button13"
        Me.Button13.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button13.Size = New System.Drawing.Size(55, 49)
        Me.Button13.TabIndex = 89
        Me.Button13.Text = "8"
        Me.Button13.ThemeName = "Office2010"
        Me.Button13.UseVisualStyle = True
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.Button14.BeforeTouchSize = New System.Drawing.Size(55, 49)
        Me.Button14.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(323, 4)
        Me.Button14.Name = "Button14"
        Me.Button14.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button14.Size = New System.Drawing.Size(55, 49)
        Me.Button14.TabIndex = 88
        Me.Button14.Text = "7"
        Me.Button14.ThemeName = "Office2010"
        Me.Button14.UseVisualStyle = True
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.Button1.BeforeTouchSize = New System.Drawing.Size(55, 49)
        Me.Button1.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(269, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button1.Size = New System.Drawing.Size(55, 49)
        Me.Button1.TabIndex = 90
        Me.Button1.Text = "6"
        Me.Button1.ThemeName = "Office2010"
        Me.Button1.UseVisualStyle = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.Button2.BeforeTouchSize = New System.Drawing.Size(55, 49)
        Me.Button2.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(161, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button2.Size = New System.Drawing.Size(55, 49)
        Me.Button2.TabIndex = 88
        Me.Button2.Text = "4"
        Me.Button2.ThemeName = "Office2010"
        Me.Button2.UseVisualStyle = True
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.Button4.BeforeTouchSize = New System.Drawing.Size(55, 49)
        Me.Button4.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(215, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button4.Size = New System.Drawing.Size(55, 49)
        Me.Button4.TabIndex = 89
        Me.Button4.Text = "5"
        Me.Button4.ThemeName = "Office2010"
        Me.Button4.UseVisualStyle = True
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.Button11.BeforeTouchSize = New System.Drawing.Size(52, 49)
        Me.Button11.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(583, 4)
        Me.Button11.Name = "Button11"
        Me.Button11.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button11.Size = New System.Drawing.Size(52, 49)
        Me.Button11.TabIndex = 101
        Me.Button11.Text = "Borrar"
        Me.Button11.ThemeName = "Office2010"
        Me.Button11.UseVisualStyle = True
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.Button10.BeforeTouchSize = New System.Drawing.Size(55, 49)
        Me.Button10.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(485, 4)
        Me.Button10.Name = "Button10"
        Me.Button10.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button10.Size = New System.Drawing.Size(55, 49)
        Me.Button10.TabIndex = 100
        Me.Button10.Text = "0"
        Me.Button10.ThemeName = "Office2010"
        Me.Button10.UseVisualStyle = True
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.Button9.BeforeTouchSize = New System.Drawing.Size(55, 49)
        Me.Button9.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(107, 4)
        Me.Button9.Name = "Button9"
        Me.Button9.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button9.Size = New System.Drawing.Size(55, 49)
        Me.Button9.TabIndex = 99
        Me.Button9.Text = "3"
        Me.Button9.ThemeName = "Office2010"
        Me.Button9.UseVisualStyle = True
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.Button8.BeforeTouchSize = New System.Drawing.Size(55, 49)
        Me.Button8.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(53, 4)
        Me.Button8.Name = "Button8"
        Me.Button8.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button8.Size = New System.Drawing.Size(55, 49)
        Me.Button8.TabIndex = 98
        Me.Button8.Text = "2"
        Me.Button8.ThemeName = "Office2010"
        Me.Button8.UseVisualStyle = True
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.Button7.BeforeTouchSize = New System.Drawing.Size(54, 49)
        Me.Button7.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(0, 4)
        Me.Button7.Name = "Button7"
        Me.Button7.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button7.Size = New System.Drawing.Size(54, 49)
        Me.Button7.TabIndex = 97
        Me.Button7.Text = "1"
        Me.Button7.ThemeName = "Office2010"
        Me.Button7.UseVisualStyle = True
        Me.Button7.UseVisualStyleBackColor = True
        '
        'butSwitch
        '
        Me.butSwitch.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butSwitch.BeforeTouchSize = New System.Drawing.Size(48, 49)
        Me.butSwitch.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.butSwitch.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butSwitch.Image = My.Resources.Resources.Switch
        Me.butSwitch.Location = New System.Drawing.Point(972, 4)
        Me.butSwitch.Name = "butSwitch"
        Me.butSwitch.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butSwitch.Size = New System.Drawing.Size(48, 49)
        Me.butSwitch.TabIndex = 107
        Me.butSwitch.ThemeName = "Office2010"
        Me.butSwitch.UseVisualStyle = True
        Me.butSwitch.UseVisualStyleBackColor = True
        '
        'butBuscar
        '
        Me.butBuscar.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butBuscar.BeforeTouchSize = New System.Drawing.Size(51, 49)
        Me.butBuscar.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.butBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butBuscar.Image = My.Resources.Resources.search_icon
        Me.butBuscar.Location = New System.Drawing.Point(679, 4)
        Me.butBuscar.Name = "butBuscar"
        Me.butBuscar.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butBuscar.Size = New System.Drawing.Size(51, 49)
        Me.butBuscar.TabIndex = 55
        Me.butBuscar.ThemeName = "Office2010"
        Me.butBuscar.UseVisualStyle = True
        Me.butBuscar.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.Button5.BeforeTouchSize = New System.Drawing.Size(51, 49)
        Me.Button5.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Image = My.Resources.Resources.Data_Synchronize1
        Me.Button5.Location = New System.Drawing.Point(772, 4)
        Me.Button5.Name = "Button5"
        Me.Button5.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button5.Size = New System.Drawing.Size(51, 49)
        Me.Button5.TabIndex = 106
        Me.Button5.ThemeName = "Office2010"
        Me.Button5.UseVisualStyle = True
        Me.Button5.UseVisualStyleBackColor = True
        '
        'butAdicionar
        '
        Me.butAdicionar.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butAdicionar.BeforeTouchSize = New System.Drawing.Size(44, 49)
        Me.butAdicionar.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.butAdicionar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butAdicionar.Image = My.Resources.Resources.Insertar
        Me.butAdicionar.Location = New System.Drawing.Point(729, 4)
        Me.butAdicionar.Name = "butAdicionar"
        Me.butAdicionar.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butAdicionar.Size = New System.Drawing.Size(44, 49)
        Me.butAdicionar.TabIndex = 105
        Me.butAdicionar.ThemeName = "Office2010"
        Me.butAdicionar.UseVisualStyle = True
        Me.butAdicionar.UseVisualStyleBackColor = True
        '
        'butUp
        '
        Me.butUp.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butUp.BackgroundImage = CType(resources.GetObject("butUp.BackgroundImage"), System.Drawing.Image)
        Me.butUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butUp.BeforeTouchSize = New System.Drawing.Size(51, 49)
        Me.butUp.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.butUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butUp.Location = New System.Drawing.Point(872, 4)
        Me.butUp.Name = "butUp"
        Me.butUp.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butUp.Size = New System.Drawing.Size(51, 49)
        Me.butUp.TabIndex = 104
        Me.butUp.ThemeName = "Office2010"
        Me.butUp.UseVisualStyle = True
        Me.butUp.UseVisualStyleBackColor = True
        '
        'butDown
        '
        Me.butDown.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butDown.BackgroundImage = CType(resources.GetObject("butDown.BackgroundImage"), System.Drawing.Image)
        Me.butDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butDown.BeforeTouchSize = New System.Drawing.Size(51, 49)
        Me.butDown.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.butDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butDown.Location = New System.Drawing.Point(822, 4)
        Me.butDown.Name = "butDown"
        Me.butDown.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butDown.Size = New System.Drawing.Size(51, 49)
        Me.butDown.TabIndex = 103
        Me.butDown.ThemeName = "Office2010"
        Me.butDown.UseVisualStyle = True
        Me.butDown.UseVisualStyleBackColor = True
        '
        'ButtonSalir
        '
        Me.ButtonSalir.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.ButtonSalir.BackgroundImage = My.Resources.Resources.Salir
        Me.ButtonSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonSalir.BeforeTouchSize = New System.Drawing.Size(51, 49)
        Me.ButtonSalir.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.ButtonSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSalir.Location = New System.Drawing.Point(922, 4)
        Me.ButtonSalir.Name = "ButtonSalir"
        Me.ButtonSalir.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.ButtonSalir.Size = New System.Drawing.Size(51, 49)
        Me.ButtonSalir.TabIndex = 102
        Me.ButtonSalir.ThemeName = "Office2010"
        Me.ButtonSalir.UseVisualStyle = True
        Me.ButtonSalir.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.Button6.BeforeTouchSize = New System.Drawing.Size(45, 49)
        Me.Button6.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(539, 4)
        Me.Button6.Name = "Button6"
        Me.Button6.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.Button6.Size = New System.Drawing.Size(45, 49)
        Me.Button6.TabIndex = 108
        Me.Button6.Text = ","
        Me.Button6.ThemeName = "Office2010"
        Me.Button6.UseVisualStyle = True
        Me.Button6.UseVisualStyleBackColor = True
        '
        'rbTodas
        '
        Me.rbTodas.AutoSize = True
        Me.rbTodas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTodas.Location = New System.Drawing.Point(85, 54)
        Me.rbTodas.Name = "rbTodas"
        Me.rbTodas.Size = New System.Drawing.Size(81, 28)
        Me.rbTodas.TabIndex = 109
        Me.rbTodas.Tag = "0"
        Me.rbTodas.Text = "Todas"
        Me.rbTodas.UseVisualStyleBackColor = True
        '
        'butPrintAllCuentas
        '
        Me.butPrintAllCuentas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butPrintAllCuentas.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butPrintAllCuentas.BeforeTouchSize = New System.Drawing.Size(92, 23)
        Me.butPrintAllCuentas.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Flat
        Me.butPrintAllCuentas.Location = New System.Drawing.Point(908, 54)
        Me.butPrintAllCuentas.Name = "butPrintAllCuentas"
        Me.butPrintAllCuentas.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.butPrintAllCuentas.Size = New System.Drawing.Size(92, 23)
        Me.butPrintAllCuentas.TabIndex = 110
        Me.butPrintAllCuentas.Text = "Imprimir Cuentas"
        Me.butPrintAllCuentas.ThemeName = "Office2010"
        Me.butPrintAllCuentas.UseVisualStyle = True
        Me.butPrintAllCuentas.UseVisualStyleBackColor = True
        Me.butPrintAllCuentas.Visible = False
        '
        'timSemaforoVentas
        '
        Me.timSemaforoVentas.Enabled = True
        Me.timSemaforoVentas.Interval = 180000
        '
        'MiMenu
        '
        Me.MiMenu.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.MiMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.butMeterGastos, Me.butVerCuentas, Me.ToolStripSeparator1})
        Me.MiMenu.Name = "MiMenu"
        Me.MiMenu.ShowImageMargin = False
        Me.MiMenu.Size = New System.Drawing.Size(119, 60)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(115, 6)
        '
        'butMeterGastos
        '
        Me.butMeterGastos.Name = "butMeterGastos"
        Me.butMeterGastos.Size = New System.Drawing.Size(118, 22)
        Me.butMeterGastos.Text = "Meter Gastos"
        '
        'butVerCuentas
        '
        Me.butVerCuentas.Name = "butVerCuentas"
        Me.butVerCuentas.Size = New System.Drawing.Size(118, 22)
        Me.butVerCuentas.Text = "Ver Cuentas"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(115, 6)
        '
        'rbOcupadas
        '
        Me.rbOcupadas.AutoSize = True
        Me.rbOcupadas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOcupadas.Location = New System.Drawing.Point(1, 54)
        Me.rbOcupadas.Name = "rbOcupadas"
        Me.rbOcupadas.Size = New System.Drawing.Size(80, 28)
        Me.rbOcupadas.TabIndex = 111
        Me.rbOcupadas.Tag = "-1"
        Me.rbOcupadas.Text = "Ocup."
        Me.rbOcupadas.UseVisualStyleBackColor = True
        '
        'frmBarraPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BorderThickness = 3
        Me.CaptionBarColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.CaptionFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionForeColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1012, 716)
        Me.ContextMenuStrip = Me.MiMenu
        Me.Controls.Add(Me.dgvGeneral)
        Me.Controls.Add(Me.rbOcupadas)
        Me.Controls.Add(Me.butPrintAllCuentas)
        Me.Controls.Add(Me.rbTodas)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.butBuscar)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.butSwitch)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.butAdicionar)
        Me.Controls.Add(Me.butUp)
        Me.Controls.Add(Me.butDown)
        Me.Controls.Add(Me.ButtonSalir)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBarraPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mesas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgvGeneral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MiMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents dgvGeneral As System.Windows.Forms.DataGridView
    Friend WithEvents rbTodas As System.Windows.Forms.RadioButton
    Friend WithEvents timSemaforoVentas As System.Windows.Forms.Timer
    Friend WithEvents butBuscar As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button3 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button13 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button14 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button1 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button2 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button4 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button11 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button10 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button9 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button8 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button7 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents ButtonSalir As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butUp As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butDown As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butAdicionar As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button5 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butSwitch As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Button6 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butPrintAllCuentas As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents MiMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents butMeterGastos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butVerCuentas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents rbOcupadas As System.Windows.Forms.RadioButton
End Class
