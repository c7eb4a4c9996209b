<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHuellaDigitalCatering1
    Inherits System.Windows.Forms.Form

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
        Dim ProductoIDLabel As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHuellaDigitalCatering1))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pbMain = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.butSync = New System.Windows.Forms.Button()
        Me.butTicketSinBio = New System.Windows.Forms.Button()
        Me.butAdmin = New System.Windows.Forms.Button()
        Me.TimerConnect = New System.Windows.Forms.Timer(Me.components)
        Me.chbModificarPro = New System.Windows.Forms.CheckBox()
        Me.cboProductoID = New ControlConsumo.ComboSYBEMEX()
        ProductoIDLabel = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProductoIDLabel
        '
        ProductoIDLabel.AutoSize = True
        ProductoIDLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ProductoIDLabel.Location = New System.Drawing.Point(7, 49)
        ProductoIDLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        ProductoIDLabel.Name = "ProductoIDLabel"
        ProductoIDLabel.Size = New System.Drawing.Size(59, 15)
        ProductoIDLabel.TabIndex = 1000000014
        ProductoIDLabel.Text = "Producto:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(415, 550)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(232, 18)
        Me.Label2.TabIndex = 153
        Me.Label2.Text = "Sistema desarrollado por Rennelor"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(874, 273)
        Me.PictureBox1.TabIndex = 151
        Me.PictureBox1.TabStop = False
        '
        'pbMain
        '
        Me.pbMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbMain.Location = New System.Drawing.Point(0, 263)
        Me.pbMain.Name = "pbMain"
        Me.pbMain.Size = New System.Drawing.Size(874, 310)
        Me.pbMain.TabIndex = 150
        Me.pbMain.TabStop = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(12, 550)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 18)
        Me.Label3.TabIndex = 154
        Me.Label3.Text = "Desconectado"
        '
        'timer1
        '
        Me.timer1.Interval = 2000
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 32.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(312, 330)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 51)
        Me.Label1.TabIndex = 155
        Me.Label1.Text = "-"
        '
        'butSync
        '
        Me.butSync.Location = New System.Drawing.Point(12, 12)
        Me.butSync.Name = "butSync"
        Me.butSync.Size = New System.Drawing.Size(48, 23)
        Me.butSync.TabIndex = 4
        Me.butSync.Text = "Sync"
        Me.butSync.UseVisualStyleBackColor = True
        '
        'butTicketSinBio
        '
        Me.butTicketSinBio.Location = New System.Drawing.Point(9, 97)
        Me.butTicketSinBio.Name = "butTicketSinBio"
        Me.butTicketSinBio.Size = New System.Drawing.Size(129, 23)
        Me.butTicketSinBio.TabIndex = 2
        Me.butTicketSinBio.Text = "Ticket Sin Biometrico"
        Me.butTicketSinBio.UseVisualStyleBackColor = True
        '
        'butAdmin
        '
        Me.butAdmin.Location = New System.Drawing.Point(9, 133)
        Me.butAdmin.Name = "butAdmin"
        Me.butAdmin.Size = New System.Drawing.Size(99, 23)
        Me.butAdmin.TabIndex = 1
        Me.butAdmin.Text = "Admin"
        Me.butAdmin.UseVisualStyleBackColor = True
        '
        'TimerConnect
        '
        Me.TimerConnect.Enabled = True
        Me.TimerConnect.Interval = 300000
        '
        'chbModificarPro
        '
        Me.chbModificarPro.AutoSize = True
        Me.chbModificarPro.Location = New System.Drawing.Point(207, 67)
        Me.chbModificarPro.Name = "chbModificarPro"
        Me.chbModificarPro.Size = New System.Drawing.Size(69, 17)
        Me.chbModificarPro.TabIndex = 1000000015
        Me.chbModificarPro.Text = "Modificar"
        Me.chbModificarPro.UseVisualStyleBackColor = True
        '
        'cboProductoID
        '
        Me.cboProductoID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboProductoID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboProductoID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProductoID.Enabled = False
        Me.cboProductoID.FormattingEnabled = True
        Me.cboProductoID.Location = New System.Drawing.Point(9, 65)
        Me.cboProductoID.Margin = New System.Windows.Forms.Padding(2)
        Me.cboProductoID.Name = "cboProductoID"
        Me.cboProductoID.Size = New System.Drawing.Size(193, 21)
        Me.cboProductoID.TabIndex = 3
        '
        'frmHuellaDigitalCatering1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(875, 573)
        Me.Controls.Add(Me.chbModificarPro)
        Me.Controls.Add(Me.butAdmin)
        Me.Controls.Add(Me.butTicketSinBio)
        Me.Controls.Add(Me.cboProductoID)
        Me.Controls.Add(ProductoIDLabel)
        Me.Controls.Add(Me.butSync)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.pbMain)
        Me.Name = "frmHuellaDigitalCatering1"
        Me.Text = "Welravio"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbMain As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents butSync As System.Windows.Forms.Button
    Friend WithEvents cboProductoID As ComboSYBEMEX
    Friend WithEvents butTicketSinBio As System.Windows.Forms.Button
    Friend WithEvents butAdmin As System.Windows.Forms.Button
    Friend WithEvents TimerConnect As System.Windows.Forms.Timer
    Friend WithEvents chbModificarPro As System.Windows.Forms.CheckBox
End Class
