<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKitchenDisplay3x3
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.TextBox1 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.butOrden1 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.lblHora1 = New System.Windows.Forms.Label()
        Me.lblMesero1 = New System.Windows.Forms.Label()
        Me.lblMesa1 = New System.Windows.Forms.Label()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.TextBox2 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.butOrden2 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.lblHora2 = New System.Windows.Forms.Label()
        Me.lblMesero2 = New System.Windows.Forms.Label()
        Me.lblMesa2 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.butOrden3 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.lblHora3 = New System.Windows.Forms.Label()
        Me.lblMesero3 = New System.Windows.Forms.Label()
        Me.lblMesa3 = New System.Windows.Forms.Label()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.TextBox4 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.butOrden4 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.lblHora4 = New System.Windows.Forms.Label()
        Me.lblMesero4 = New System.Windows.Forms.Label()
        Me.lblMesa4 = New System.Windows.Forms.Label()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.TextBox5 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.butOrden5 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.lblHora5 = New System.Windows.Forms.Label()
        Me.lblMesero5 = New System.Windows.Forms.Label()
        Me.lblMesa5 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.butOrden6 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.lblHora6 = New System.Windows.Forms.Label()
        Me.lblMesero6 = New System.Windows.Forms.Label()
        Me.lblMesa6 = New System.Windows.Forms.Label()
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer()
        Me.TextBox7 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.butOrden7 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.lblHora7 = New System.Windows.Forms.Label()
        Me.lblMesero7 = New System.Windows.Forms.Label()
        Me.lblMesa7 = New System.Windows.Forms.Label()
        Me.SplitContainer8 = New System.Windows.Forms.SplitContainer()
        Me.TextBox8 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.butOrden8 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.lblHora8 = New System.Windows.Forms.Label()
        Me.lblMesero8 = New System.Windows.Forms.Label()
        Me.lblMesa8 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.butOrden9 = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.lblHora9 = New System.Windows.Forms.Label()
        Me.lblMesero9 = New System.Windows.Forms.Label()
        Me.lblMesa9 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuSettings = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.butfont = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerReloj = New System.Windows.Forms.Timer(Me.components)
        Me.lblTotal = New System.Windows.Forms.Label()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer8.Panel1.SuspendLayout()
        Me.SplitContainer8.Panel2.SuspendLayout()
        Me.SplitContainer8.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.MenuSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1008, 729)
        Me.SplitContainer1.SplitterDistance = 237
        Me.SplitContainer1.TabIndex = 0
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.TextBox1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer3.Size = New System.Drawing.Size(1008, 237)
        Me.SplitContainer3.SplitterDistance = 338
        Me.SplitContainer3.TabIndex = 0
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox1.DetectUrls = False
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(107, 2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(228, 232)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox1.Controls.Add(Me.butOrden1)
        Me.GroupBox1.Controls.Add(Me.lblHora1)
        Me.GroupBox1.Controls.Add(Me.lblMesero1)
        Me.GroupBox1.Controls.Add(Me.lblMesa1)
        Me.GroupBox1.Location = New System.Drawing.Point(1, -1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(105, 235)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'butOrden1
        '
        Me.butOrden1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOrden1.Appearance = CType(7, Syncfusion.Windows.Forms.ButtonAppearance)
        Me.butOrden1.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butOrden1.BeforeTouchSize = New System.Drawing.Size(98, 35)
        Me.butOrden1.BorderStyleAdv = CType(2, Syncfusion.Windows.Forms.ButtonAdvBorderStyle)
        Me.butOrden1.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butOrden1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butOrden1.Location = New System.Drawing.Point(3, 8)
        Me.butOrden1.Name = "butOrden1"
        Me.butOrden1.Office2010ColorScheme = CType(1, Syncfusion.Windows.Forms.Office2010Theme)
        Me.butOrden1.PushButton = True
        Me.butOrden1.Size = New System.Drawing.Size(98, 35)
        Me.butOrden1.TabIndex = 170
        Me.butOrden1.Text = "123"
        Me.butOrden1.ThemeName = "Office2010"
        Me.butOrden1.UseVisualStyle = True
        Me.butOrden1.UseVisualStyleBackColor = True
        '
        'lblHora1
        '
        Me.lblHora1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHora1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHora1.Location = New System.Drawing.Point(1, 207)
        Me.lblHora1.Name = "lblHora1"
        Me.lblHora1.Size = New System.Drawing.Size(102, 25)
        Me.lblHora1.TabIndex = 3
        Me.lblHora1.Text = "00:01"
        Me.lblHora1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMesero1
        '
        Me.lblMesero1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesero1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesero1.Location = New System.Drawing.Point(1, 46)
        Me.lblMesero1.Name = "lblMesero1"
        Me.lblMesero1.Size = New System.Drawing.Size(102, 26)
        Me.lblMesero1.TabIndex = 2
        Me.lblMesero1.Text = "Mesero"
        '
        'lblMesa1
        '
        Me.lblMesa1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesa1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesa1.Location = New System.Drawing.Point(2, 72)
        Me.lblMesa1.Name = "lblMesa1"
        Me.lblMesa1.Size = New System.Drawing.Size(99, 125)
        Me.lblMesa1.TabIndex = 1
        Me.lblMesa1.Text = "Mesa 1"
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.TextBox2)
        Me.SplitContainer4.Panel1.Controls.Add(Me.GroupBox2)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.TextBox3)
        Me.SplitContainer4.Panel2.Controls.Add(Me.GroupBox3)
        Me.SplitContainer4.Size = New System.Drawing.Size(666, 237)
        Me.SplitContainer4.SplitterDistance = 334
        Me.SplitContainer4.TabIndex = 0
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox2.DetectUrls = False
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(110, 2)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextBox2.Size = New System.Drawing.Size(222, 232)
        Me.TextBox2.TabIndex = 2
        Me.TextBox2.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox2.Controls.Add(Me.butOrden2)
        Me.GroupBox2.Controls.Add(Me.lblHora2)
        Me.GroupBox2.Controls.Add(Me.lblMesero2)
        Me.GroupBox2.Controls.Add(Me.lblMesa2)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(105, 235)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'butOrden2
        '
        Me.butOrden2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOrden2.Appearance = CType(7, Syncfusion.Windows.Forms.ButtonAppearance)
        Me.butOrden2.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butOrden2.BeforeTouchSize = New System.Drawing.Size(98, 35)
        Me.butOrden2.BorderStyleAdv = CType(2, Syncfusion.Windows.Forms.ButtonAdvBorderStyle)
        Me.butOrden2.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butOrden2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butOrden2.Location = New System.Drawing.Point(4, 8)
        Me.butOrden2.Name = "butOrden2"
        Me.butOrden2.Office2010ColorScheme = CType(1, Syncfusion.Windows.Forms.Office2010Theme)
        Me.butOrden2.PushButton = True
        Me.butOrden2.Size = New System.Drawing.Size(98, 35)
        Me.butOrden2.TabIndex = 170
        Me.butOrden2.Text = "123"
        Me.butOrden2.ThemeName = "Office2010"
        Me.butOrden2.UseVisualStyle = True
        Me.butOrden2.UseVisualStyleBackColor = True
        '
        'lblHora2
        '
        Me.lblHora2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHora2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHora2.Location = New System.Drawing.Point(1, 207)
        Me.lblHora2.Name = "lblHora2"
        Me.lblHora2.Size = New System.Drawing.Size(102, 25)
        Me.lblHora2.TabIndex = 3
        Me.lblHora2.Text = "00:01"
        Me.lblHora2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMesero2
        '
        Me.lblMesero2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesero2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesero2.Location = New System.Drawing.Point(1, 46)
        Me.lblMesero2.Name = "lblMesero2"
        Me.lblMesero2.Size = New System.Drawing.Size(102, 26)
        Me.lblMesero2.TabIndex = 2
        Me.lblMesero2.Text = "Mesero"
        '
        'lblMesa2
        '
        Me.lblMesa2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesa2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesa2.Location = New System.Drawing.Point(2, 72)
        Me.lblMesa2.Name = "lblMesa2"
        Me.lblMesa2.Size = New System.Drawing.Size(99, 125)
        Me.lblMesa2.TabIndex = 1
        Me.lblMesa2.Text = "Mesa 1"
        '
        'TextBox3
        '
        Me.TextBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox3.DetectUrls = False
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(105, 2)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextBox3.Size = New System.Drawing.Size(221, 232)
        Me.TextBox3.TabIndex = 3
        Me.TextBox3.Text = ""
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox3.Controls.Add(Me.butOrden3)
        Me.GroupBox3.Controls.Add(Me.lblHora3)
        Me.GroupBox3.Controls.Add(Me.lblMesero3)
        Me.GroupBox3.Controls.Add(Me.lblMesa3)
        Me.GroupBox3.Location = New System.Drawing.Point(1, 1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(105, 235)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'butOrden3
        '
        Me.butOrden3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOrden3.Appearance = CType(7, Syncfusion.Windows.Forms.ButtonAppearance)
        Me.butOrden3.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butOrden3.BeforeTouchSize = New System.Drawing.Size(98, 35)
        Me.butOrden3.BorderStyleAdv = CType(2, Syncfusion.Windows.Forms.ButtonAdvBorderStyle)
        Me.butOrden3.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butOrden3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butOrden3.Location = New System.Drawing.Point(3, 8)
        Me.butOrden3.Name = "butOrden3"
        Me.butOrden3.Office2010ColorScheme = CType(1, Syncfusion.Windows.Forms.Office2010Theme)
        Me.butOrden3.PushButton = True
        Me.butOrden3.Size = New System.Drawing.Size(98, 35)
        Me.butOrden3.TabIndex = 170
        Me.butOrden3.Text = "123"
        Me.butOrden3.ThemeName = "Office2010"
        Me.butOrden3.UseVisualStyle = True
        Me.butOrden3.UseVisualStyleBackColor = True
        '
        'lblHora3
        '
        Me.lblHora3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHora3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHora3.Location = New System.Drawing.Point(1, 207)
        Me.lblHora3.Name = "lblHora3"
        Me.lblHora3.Size = New System.Drawing.Size(102, 25)
        Me.lblHora3.TabIndex = 3
        Me.lblHora3.Text = "00:01"
        Me.lblHora3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMesero3
        '
        Me.lblMesero3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesero3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesero3.Location = New System.Drawing.Point(1, 46)
        Me.lblMesero3.Name = "lblMesero3"
        Me.lblMesero3.Size = New System.Drawing.Size(102, 26)
        Me.lblMesero3.TabIndex = 2
        Me.lblMesero3.Text = "Mesero"
        '
        'lblMesa3
        '
        Me.lblMesa3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesa3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesa3.Location = New System.Drawing.Point(2, 72)
        Me.lblMesa3.Name = "lblMesa3"
        Me.lblMesa3.Size = New System.Drawing.Size(99, 125)
        Me.lblMesa3.TabIndex = 1
        Me.lblMesa3.Text = "Mesa 1"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer5)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer7)
        Me.SplitContainer2.Size = New System.Drawing.Size(1008, 488)
        Me.SplitContainer2.SplitterDistance = 242
        Me.SplitContainer2.TabIndex = 0
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Name = "SplitContainer5"
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.TextBox4)
        Me.SplitContainer5.Panel1.Controls.Add(Me.GroupBox4)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.SplitContainer6)
        Me.SplitContainer5.Size = New System.Drawing.Size(1008, 242)
        Me.SplitContainer5.SplitterDistance = 337
        Me.SplitContainer5.TabIndex = 0
        '
        'TextBox4
        '
        Me.TextBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox4.DetectUrls = False
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(107, 4)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextBox4.Size = New System.Drawing.Size(228, 232)
        Me.TextBox4.TabIndex = 2
        Me.TextBox4.Text = ""
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox4.Controls.Add(Me.butOrden4)
        Me.GroupBox4.Controls.Add(Me.lblHora4)
        Me.GroupBox4.Controls.Add(Me.lblMesero4)
        Me.GroupBox4.Controls.Add(Me.lblMesa4)
        Me.GroupBox4.Location = New System.Drawing.Point(1, 1)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(105, 238)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        '
        'butOrden4
        '
        Me.butOrden4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOrden4.Appearance = CType(7, Syncfusion.Windows.Forms.ButtonAppearance)
        Me.butOrden4.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butOrden4.BeforeTouchSize = New System.Drawing.Size(98, 35)
        Me.butOrden4.BorderStyleAdv = CType(2, Syncfusion.Windows.Forms.ButtonAdvBorderStyle)
        Me.butOrden4.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butOrden4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butOrden4.Location = New System.Drawing.Point(3, 9)
        Me.butOrden4.Name = "butOrden4"
        Me.butOrden4.Office2010ColorScheme = CType(1, Syncfusion.Windows.Forms.Office2010Theme)
        Me.butOrden4.PushButton = True
        Me.butOrden4.Size = New System.Drawing.Size(98, 35)
        Me.butOrden4.TabIndex = 170
        Me.butOrden4.Text = "123"
        Me.butOrden4.ThemeName = "Office2010"
        Me.butOrden4.UseVisualStyle = True
        Me.butOrden4.UseVisualStyleBackColor = True
        '
        'lblHora4
        '
        Me.lblHora4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHora4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHora4.Location = New System.Drawing.Point(1, 210)
        Me.lblHora4.Name = "lblHora4"
        Me.lblHora4.Size = New System.Drawing.Size(102, 25)
        Me.lblHora4.TabIndex = 3
        Me.lblHora4.Text = "00:01"
        Me.lblHora4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMesero4
        '
        Me.lblMesero4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesero4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesero4.Location = New System.Drawing.Point(1, 46)
        Me.lblMesero4.Name = "lblMesero4"
        Me.lblMesero4.Size = New System.Drawing.Size(102, 26)
        Me.lblMesero4.TabIndex = 2
        Me.lblMesero4.Text = "Mesero"
        '
        'lblMesa4
        '
        Me.lblMesa4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesa4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesa4.Location = New System.Drawing.Point(2, 72)
        Me.lblMesa4.Name = "lblMesa4"
        Me.lblMesa4.Size = New System.Drawing.Size(99, 125)
        Me.lblMesa4.TabIndex = 1
        Me.lblMesa4.Text = "Mesa 1"
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer6.Name = "SplitContainer6"
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.TextBox5)
        Me.SplitContainer6.Panel1.Controls.Add(Me.GroupBox5)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.TextBox6)
        Me.SplitContainer6.Panel2.Controls.Add(Me.GroupBox6)
        Me.SplitContainer6.Size = New System.Drawing.Size(667, 242)
        Me.SplitContainer6.SplitterDistance = 335
        Me.SplitContainer6.TabIndex = 0
        '
        'TextBox5
        '
        Me.TextBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox5.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox5.DetectUrls = False
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(110, 4)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextBox5.Size = New System.Drawing.Size(222, 232)
        Me.TextBox5.TabIndex = 2
        Me.TextBox5.Text = ""
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox5.Controls.Add(Me.butOrden5)
        Me.GroupBox5.Controls.Add(Me.lblHora5)
        Me.GroupBox5.Controls.Add(Me.lblMesero5)
        Me.GroupBox5.Controls.Add(Me.lblMesa5)
        Me.GroupBox5.Location = New System.Drawing.Point(4, 1)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(105, 238)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'butOrden5
        '
        Me.butOrden5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOrden5.Appearance = CType(7, Syncfusion.Windows.Forms.ButtonAppearance)
        Me.butOrden5.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butOrden5.BeforeTouchSize = New System.Drawing.Size(98, 35)
        Me.butOrden5.BorderStyleAdv = CType(2, Syncfusion.Windows.Forms.ButtonAdvBorderStyle)
        Me.butOrden5.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butOrden5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butOrden5.Location = New System.Drawing.Point(4, 9)
        Me.butOrden5.Name = "butOrden5"
        Me.butOrden5.Office2010ColorScheme = CType(1, Syncfusion.Windows.Forms.Office2010Theme)
        Me.butOrden5.PushButton = True
        Me.butOrden5.Size = New System.Drawing.Size(98, 35)
        Me.butOrden5.TabIndex = 170
        Me.butOrden5.Text = "123"
        Me.butOrden5.ThemeName = "Office2010"
        Me.butOrden5.UseVisualStyle = True
        Me.butOrden5.UseVisualStyleBackColor = True
        '
        'lblHora5
        '
        Me.lblHora5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHora5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHora5.Location = New System.Drawing.Point(1, 210)
        Me.lblHora5.Name = "lblHora5"
        Me.lblHora5.Size = New System.Drawing.Size(102, 25)
        Me.lblHora5.TabIndex = 3
        Me.lblHora5.Text = "00:01"
        Me.lblHora5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMesero5
        '
        Me.lblMesero5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesero5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesero5.Location = New System.Drawing.Point(1, 46)
        Me.lblMesero5.Name = "lblMesero5"
        Me.lblMesero5.Size = New System.Drawing.Size(102, 26)
        Me.lblMesero5.TabIndex = 2
        Me.lblMesero5.Text = "Mesero"
        '
        'lblMesa5
        '
        Me.lblMesa5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesa5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesa5.Location = New System.Drawing.Point(2, 72)
        Me.lblMesa5.Name = "lblMesa5"
        Me.lblMesa5.Size = New System.Drawing.Size(99, 125)
        Me.lblMesa5.TabIndex = 1
        Me.lblMesa5.Text = "Mesa 1"
        '
        'TextBox6
        '
        Me.TextBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox6.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox6.DetectUrls = False
        Me.TextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(105, 4)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextBox6.Size = New System.Drawing.Size(221, 232)
        Me.TextBox6.TabIndex = 2
        Me.TextBox6.Text = ""
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox6.Controls.Add(Me.butOrden6)
        Me.GroupBox6.Controls.Add(Me.lblHora6)
        Me.GroupBox6.Controls.Add(Me.lblMesero6)
        Me.GroupBox6.Controls.Add(Me.lblMesa6)
        Me.GroupBox6.Location = New System.Drawing.Point(1, 1)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(105, 238)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        '
        'butOrden6
        '
        Me.butOrden6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOrden6.Appearance = CType(7, Syncfusion.Windows.Forms.ButtonAppearance)
        Me.butOrden6.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butOrden6.BeforeTouchSize = New System.Drawing.Size(98, 35)
        Me.butOrden6.BorderStyleAdv = CType(2, Syncfusion.Windows.Forms.ButtonAdvBorderStyle)
        Me.butOrden6.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butOrden6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butOrden6.Location = New System.Drawing.Point(3, 9)
        Me.butOrden6.Name = "butOrden6"
        Me.butOrden6.Office2010ColorScheme = CType(1, Syncfusion.Windows.Forms.Office2010Theme)
        Me.butOrden6.PushButton = True
        Me.butOrden6.Size = New System.Drawing.Size(98, 35)
        Me.butOrden6.TabIndex = 170
        Me.butOrden6.Text = "123"
        Me.butOrden6.ThemeName = "Office2010"
        Me.butOrden6.UseVisualStyle = True
        Me.butOrden6.UseVisualStyleBackColor = True
        '
        'lblHora6
        '
        Me.lblHora6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHora6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHora6.Location = New System.Drawing.Point(1, 210)
        Me.lblHora6.Name = "lblHora6"
        Me.lblHora6.Size = New System.Drawing.Size(102, 25)
        Me.lblHora6.TabIndex = 3
        Me.lblHora6.Text = "00:01"
        Me.lblHora6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMesero6
        '
        Me.lblMesero6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesero6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesero6.Location = New System.Drawing.Point(1, 46)
        Me.lblMesero6.Name = "lblMesero6"
        Me.lblMesero6.Size = New System.Drawing.Size(102, 26)
        Me.lblMesero6.TabIndex = 2
        Me.lblMesero6.Text = "Mesero"
        '
        'lblMesa6
        '
        Me.lblMesa6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesa6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesa6.Location = New System.Drawing.Point(2, 72)
        Me.lblMesa6.Name = "lblMesa6"
        Me.lblMesa6.Size = New System.Drawing.Size(99, 125)
        Me.lblMesa6.TabIndex = 1
        Me.lblMesa6.Text = "Mesa 1"
        '
        'SplitContainer7
        '
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer7.Name = "SplitContainer7"
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.TextBox7)
        Me.SplitContainer7.Panel1.Controls.Add(Me.GroupBox7)
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.SplitContainer8)
        Me.SplitContainer7.Size = New System.Drawing.Size(1008, 242)
        Me.SplitContainer7.SplitterDistance = 338
        Me.SplitContainer7.TabIndex = 0
        '
        'TextBox7
        '
        Me.TextBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox7.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox7.DetectUrls = False
        Me.TextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.Location = New System.Drawing.Point(107, 4)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextBox7.Size = New System.Drawing.Size(228, 232)
        Me.TextBox7.TabIndex = 2
        Me.TextBox7.Text = ""
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox7.Controls.Add(Me.butOrden7)
        Me.GroupBox7.Controls.Add(Me.lblHora7)
        Me.GroupBox7.Controls.Add(Me.lblMesero7)
        Me.GroupBox7.Controls.Add(Me.lblMesa7)
        Me.GroupBox7.Location = New System.Drawing.Point(1, -1)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(105, 240)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        '
        'butOrden7
        '
        Me.butOrden7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOrden7.Appearance = CType(7, Syncfusion.Windows.Forms.ButtonAppearance)
        Me.butOrden7.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butOrden7.BeforeTouchSize = New System.Drawing.Size(98, 35)
        Me.butOrden7.BorderStyleAdv = CType(2, Syncfusion.Windows.Forms.ButtonAdvBorderStyle)
        Me.butOrden7.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butOrden7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butOrden7.Location = New System.Drawing.Point(2, 9)
        Me.butOrden7.Name = "butOrden7"
        Me.butOrden7.Office2010ColorScheme = CType(1, Syncfusion.Windows.Forms.Office2010Theme)
        Me.butOrden7.PushButton = True
        Me.butOrden7.Size = New System.Drawing.Size(98, 35)
        Me.butOrden7.TabIndex = 170
        Me.butOrden7.Text = "123"
        Me.butOrden7.ThemeName = "Office2010"
        Me.butOrden7.UseVisualStyle = True
        Me.butOrden7.UseVisualStyleBackColor = True
        '
        'lblHora7
        '
        Me.lblHora7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHora7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHora7.Location = New System.Drawing.Point(1, 212)
        Me.lblHora7.Name = "lblHora7"
        Me.lblHora7.Size = New System.Drawing.Size(102, 25)
        Me.lblHora7.TabIndex = 3
        Me.lblHora7.Text = "00:01"
        Me.lblHora7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMesero7
        '
        Me.lblMesero7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesero7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesero7.Location = New System.Drawing.Point(1, 46)
        Me.lblMesero7.Name = "lblMesero7"
        Me.lblMesero7.Size = New System.Drawing.Size(102, 26)
        Me.lblMesero7.TabIndex = 2
        Me.lblMesero7.Text = "Mesero"
        '
        'lblMesa7
        '
        Me.lblMesa7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesa7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesa7.Location = New System.Drawing.Point(2, 72)
        Me.lblMesa7.Name = "lblMesa7"
        Me.lblMesa7.Size = New System.Drawing.Size(99, 125)
        Me.lblMesa7.TabIndex = 1
        Me.lblMesa7.Text = "Mesa 1"
        '
        'SplitContainer8
        '
        Me.SplitContainer8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer8.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer8.Name = "SplitContainer8"
        '
        'SplitContainer8.Panel1
        '
        Me.SplitContainer8.Panel1.Controls.Add(Me.TextBox8)
        Me.SplitContainer8.Panel1.Controls.Add(Me.GroupBox8)
        '
        'SplitContainer8.Panel2
        '
        Me.SplitContainer8.Panel2.Controls.Add(Me.lblTotal)
        Me.SplitContainer8.Panel2.Controls.Add(Me.TextBox9)
        Me.SplitContainer8.Panel2.Controls.Add(Me.GroupBox9)
        Me.SplitContainer8.Size = New System.Drawing.Size(666, 242)
        Me.SplitContainer8.SplitterDistance = 336
        Me.SplitContainer8.TabIndex = 0
        '
        'TextBox8
        '
        Me.TextBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox8.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox8.DetectUrls = False
        Me.TextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(110, 4)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextBox8.Size = New System.Drawing.Size(222, 232)
        Me.TextBox8.TabIndex = 3
        Me.TextBox8.Text = ""
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox8.Controls.Add(Me.butOrden8)
        Me.GroupBox8.Controls.Add(Me.lblHora8)
        Me.GroupBox8.Controls.Add(Me.lblMesero8)
        Me.GroupBox8.Controls.Add(Me.lblMesa8)
        Me.GroupBox8.Location = New System.Drawing.Point(4, -1)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(105, 240)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        '
        'butOrden8
        '
        Me.butOrden8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOrden8.Appearance = CType(7, Syncfusion.Windows.Forms.ButtonAppearance)
        Me.butOrden8.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butOrden8.BeforeTouchSize = New System.Drawing.Size(98, 35)
        Me.butOrden8.BorderStyleAdv = CType(2, Syncfusion.Windows.Forms.ButtonAdvBorderStyle)
        Me.butOrden8.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butOrden8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butOrden8.Location = New System.Drawing.Point(4, 9)
        Me.butOrden8.Name = "butOrden8"
        Me.butOrden8.Office2010ColorScheme = CType(1, Syncfusion.Windows.Forms.Office2010Theme)
        Me.butOrden8.PushButton = True
        Me.butOrden8.Size = New System.Drawing.Size(98, 35)
        Me.butOrden8.TabIndex = 170
        Me.butOrden8.Text = "123"
        Me.butOrden8.ThemeName = "Office2010"
        Me.butOrden8.UseVisualStyle = True
        Me.butOrden8.UseVisualStyleBackColor = True
        '
        'lblHora8
        '
        Me.lblHora8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHora8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHora8.Location = New System.Drawing.Point(1, 212)
        Me.lblHora8.Name = "lblHora8"
        Me.lblHora8.Size = New System.Drawing.Size(102, 25)
        Me.lblHora8.TabIndex = 3
        Me.lblHora8.Text = "00:01"
        Me.lblHora8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMesero8
        '
        Me.lblMesero8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesero8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesero8.Location = New System.Drawing.Point(1, 46)
        Me.lblMesero8.Name = "lblMesero8"
        Me.lblMesero8.Size = New System.Drawing.Size(102, 26)
        Me.lblMesero8.TabIndex = 2
        Me.lblMesero8.Text = "Mesero"
        '
        'lblMesa8
        '
        Me.lblMesa8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesa8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesa8.Location = New System.Drawing.Point(2, 72)
        Me.lblMesa8.Name = "lblMesa8"
        Me.lblMesa8.Size = New System.Drawing.Size(99, 125)
        Me.lblMesa8.TabIndex = 1
        Me.lblMesa8.Text = "Mesa 1"
        '
        'TextBox9
        '
        Me.TextBox9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox9.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox9.DetectUrls = False
        Me.TextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.Location = New System.Drawing.Point(105, 4)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextBox9.Size = New System.Drawing.Size(221, 232)
        Me.TextBox9.TabIndex = 3
        Me.TextBox9.Text = ""
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox9.Controls.Add(Me.butOrden9)
        Me.GroupBox9.Controls.Add(Me.lblHora9)
        Me.GroupBox9.Controls.Add(Me.lblMesero9)
        Me.GroupBox9.Controls.Add(Me.lblMesa9)
        Me.GroupBox9.Location = New System.Drawing.Point(1, -1)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(105, 240)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        '
        'butOrden9
        '
        Me.butOrden9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOrden9.Appearance = CType(7, Syncfusion.Windows.Forms.ButtonAppearance)
        Me.butOrden9.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butOrden9.BeforeTouchSize = New System.Drawing.Size(98, 35)
        Me.butOrden9.BorderStyleAdv = CType(2, Syncfusion.Windows.Forms.ButtonAdvBorderStyle)
        Me.butOrden9.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butOrden9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butOrden9.Location = New System.Drawing.Point(5, 9)
        Me.butOrden9.Name = "butOrden9"
        Me.butOrden9.Office2010ColorScheme = CType(1, Syncfusion.Windows.Forms.Office2010Theme)
        Me.butOrden9.PushButton = True
        Me.butOrden9.Size = New System.Drawing.Size(98, 35)
        Me.butOrden9.TabIndex = 170
        Me.butOrden9.Text = "123"
        Me.butOrden9.ThemeName = "Office2010"
        Me.butOrden9.UseVisualStyle = True
        Me.butOrden9.UseVisualStyleBackColor = True
        '
        'lblHora9
        '
        Me.lblHora9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHora9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHora9.Location = New System.Drawing.Point(1, 212)
        Me.lblHora9.Name = "lblHora9"
        Me.lblHora9.Size = New System.Drawing.Size(102, 25)
        Me.lblHora9.TabIndex = 3
        Me.lblHora9.Text = "00:01"
        Me.lblHora9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMesero9
        '
        Me.lblMesero9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesero9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesero9.Location = New System.Drawing.Point(1, 46)
        Me.lblMesero9.Name = "lblMesero9"
        Me.lblMesero9.Size = New System.Drawing.Size(102, 26)
        Me.lblMesero9.TabIndex = 2
        Me.lblMesero9.Text = "Mesero"
        '
        'lblMesa9
        '
        Me.lblMesa9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesa9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesa9.Location = New System.Drawing.Point(2, 72)
        Me.lblMesa9.Name = "lblMesa9"
        Me.lblMesa9.Size = New System.Drawing.Size(99, 125)
        Me.lblMesa9.TabIndex = 1
        Me.lblMesa9.Text = "Mesa 1"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 15000
        '
        'MenuSettings
        '
        Me.MenuSettings.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.MenuSettings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butfont})
        Me.MenuSettings.Name = "MiMenu"
        Me.MenuSettings.ShowImageMargin = False
        Me.MenuSettings.Size = New System.Drawing.Size(112, 26)
        '
        'butfont
        '
        Me.butfont.Name = "butfont"
        Me.butfont.Size = New System.Drawing.Size(111, 22)
        Me.butfont.Text = "Font detalle"
        '
        'TimerReloj
        '
        Me.TimerReloj.Enabled = True
        Me.TimerReloj.Interval = 1000
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(283, 211)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(43, 28)
        Me.lblTotal.TabIndex = 171
        Me.lblTotal.Text = "XX"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmKitchenDisplay3x3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.ContextMenuStrip = Me.MenuSettings
        Me.Controls.Add(Me.SplitContainer1)
        Me.MinimizeBox = False
        Me.Name = "frmKitchenDisplay"
        Me.ShowIcon = False
        Me.Text = "WELRAVIO - Kitchen Display"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.SplitContainer8.Panel1.ResumeLayout(False)
        Me.SplitContainer8.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer8.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.MenuSettings.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer6 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer7 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer8 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHora1 As System.Windows.Forms.Label
    Friend WithEvents lblMesero1 As System.Windows.Forms.Label
    Friend WithEvents lblMesa1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHora2 As System.Windows.Forms.Label
    Friend WithEvents lblMesero2 As System.Windows.Forms.Label
    Friend WithEvents lblMesa2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHora3 As System.Windows.Forms.Label
    Friend WithEvents lblMesero3 As System.Windows.Forms.Label
    Friend WithEvents lblMesa3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHora4 As System.Windows.Forms.Label
    Friend WithEvents lblMesero4 As System.Windows.Forms.Label
    Friend WithEvents lblMesa4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHora5 As System.Windows.Forms.Label
    Friend WithEvents lblMesero5 As System.Windows.Forms.Label
    Friend WithEvents lblMesa5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHora6 As System.Windows.Forms.Label
    Friend WithEvents lblMesero6 As System.Windows.Forms.Label
    Friend WithEvents lblMesa6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHora7 As System.Windows.Forms.Label
    Friend WithEvents lblMesero7 As System.Windows.Forms.Label
    Friend WithEvents lblMesa7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHora8 As System.Windows.Forms.Label
    Friend WithEvents lblMesero8 As System.Windows.Forms.Label
    Friend WithEvents lblMesa8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHora9 As System.Windows.Forms.Label
    Friend WithEvents lblMesero9 As System.Windows.Forms.Label
    Friend WithEvents lblMesa9 As System.Windows.Forms.Label
    Friend WithEvents butOrden1 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butOrden2 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butOrden3 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butOrden4 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butOrden5 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butOrden6 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butOrden7 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butOrden8 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butOrden9 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MenuSettings As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents butfont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerReloj As System.Windows.Forms.Timer
    Friend WithEvents TextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.RichTextBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
End Class
