Partial Class frmDeliveryRestomenu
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeliveryRestomenu))
        Me.butStop = New System.Windows.Forms.Button()
        Me.butStart = New System.Windows.Forms.Button()
        Me.lblErrors = New System.Windows.Forms.Label()
        Me.TimerRestomenu = New System.Windows.Forms.Timer(Me.components)
        Me.butComparar = New System.Windows.Forms.Button()
        Me.dgvPedidos = New System.Windows.Forms.DataGridView()
        Me.txtPedido = New System.Windows.Forms.TextBox()
        Me.dtpDesdeDate = New System.Windows.Forms.DateTimePicker()
        Me.butAdmin = New System.Windows.Forms.Button()
        Me.lblImpresora = New System.Windows.Forms.Label()
        Me.butPedirMoto = New System.Windows.Forms.Button()
        Me.tabControlMain = New System.Windows.Forms.TabControl()
        Me.tabRestomenu = New System.Windows.Forms.TabPage()
        Me.tabPedidosYA = New System.Windows.Forms.TabPage()
        Me.dgvPedidosYa = New System.Windows.Forms.DataGridView()
        Me.txtPedidosYA = New System.Windows.Forms.TextBox()
        Me.tbTApeke = New System.Windows.Forms.TabPage()
        Me.txtTapeke = New System.Windows.Forms.TextBox()
        Me.dgvTapeke = New System.Windows.Forms.DataGridView()
        Me.TabPatio = New System.Windows.Forms.TabPage()
        Me.txtPatio = New System.Windows.Forms.TextBox()
        Me.dgvPatio = New System.Windows.Forms.DataGridView()
        Me.chbAceptarAutoa = New System.Windows.Forms.CheckBox()
        Me.butCheckProds = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.butRefresh = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.MiMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.butServidorSecundario = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.dgvPedidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabControlMain.SuspendLayout()
        Me.tabRestomenu.SuspendLayout()
        Me.tabPedidosYA.SuspendLayout()
        CType(Me.dgvPedidosYa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbTApeke.SuspendLayout()
        CType(Me.dgvTapeke, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPatio.SuspendLayout()
        CType(Me.dgvPatio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MiMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'butStop
        '
        Me.butStop.Location = New System.Drawing.Point(83, 3)
        Me.butStop.Name = "butStop"
        Me.butStop.Size = New System.Drawing.Size(73, 29)
        Me.butStop.TabIndex = 40
        Me.butStop.Text = "PARAR"
        Me.butStop.UseVisualStyleBackColor = True
        Me.butStop.Visible = False
        '
        'butStart
        '
        Me.butStart.Location = New System.Drawing.Point(5, 2)
        Me.butStart.Name = "butStart"
        Me.butStart.Size = New System.Drawing.Size(73, 30)
        Me.butStart.TabIndex = 39
        Me.butStart.Text = "INICIAR"
        Me.butStart.UseVisualStyleBackColor = True
        '
        'lblErrors
        '
        Me.lblErrors.AutoSize = True
        Me.lblErrors.Location = New System.Drawing.Point(303, 2)
        Me.lblErrors.Name = "lblErrors"
        Me.lblErrors.Size = New System.Drawing.Size(43, 13)
        Me.lblErrors.TabIndex = 41
        Me.lblErrors.Text = "Errores:"
        '
        'TimerRestomenu
        '
        Me.TimerRestomenu.Interval = 60000
        '
        'butComparar
        '
        Me.butComparar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butComparar.Location = New System.Drawing.Point(751, 3)
        Me.butComparar.Name = "butComparar"
        Me.butComparar.Size = New System.Drawing.Size(63, 36)
        Me.butComparar.TabIndex = 1000000016
        Me.butComparar.Text = "Comparar Prods"
        Me.butComparar.UseVisualStyleBackColor = True
        Me.butComparar.Visible = False
        '
        'dgvPedidos
        '
        Me.dgvPedidos.AllowUserToAddRows = False
        Me.dgvPedidos.AllowUserToDeleteRows = False
        Me.dgvPedidos.AllowUserToResizeColumns = False
        Me.dgvPedidos.AllowUserToResizeRows = False
        Me.dgvPedidos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPedidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.Thistle
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPedidos.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvPedidos.Location = New System.Drawing.Point(3, 4)
        Me.dgvPedidos.MultiSelect = False
        Me.dgvPedidos.Name = "dgvPedidos"
        Me.dgvPedidos.ReadOnly = True
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPedidos.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvPedidos.RowHeadersVisible = False
        Me.dgvPedidos.RowTemplate.Height = 30
        Me.dgvPedidos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPedidos.Size = New System.Drawing.Size(629, 337)
        Me.dgvPedidos.TabIndex = 1000000017
        '
        'txtPedido
        '
        Me.txtPedido.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPedido.Location = New System.Drawing.Point(636, 4)
        Me.txtPedido.Multiline = True
        Me.txtPedido.Name = "txtPedido"
        Me.txtPedido.ReadOnly = True
        Me.txtPedido.Size = New System.Drawing.Size(168, 337)
        Me.txtPedido.TabIndex = 1000000018
        '
        'dtpDesdeDate
        '
        Me.dtpDesdeDate.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.dtpDesdeDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDesdeDate.Location = New System.Drawing.Point(300, 55)
        Me.dtpDesdeDate.Name = "dtpDesdeDate"
        Me.dtpDesdeDate.Size = New System.Drawing.Size(134, 20)
        Me.dtpDesdeDate.TabIndex = 1000000019
        '
        'butAdmin
        '
        Me.butAdmin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAdmin.Location = New System.Drawing.Point(751, 2)
        Me.butAdmin.Name = "butAdmin"
        Me.butAdmin.Size = New System.Drawing.Size(63, 36)
        Me.butAdmin.TabIndex = 1000000020
        Me.butAdmin.Text = "Config"
        Me.butAdmin.UseVisualStyleBackColor = True
        Me.butAdmin.Visible = False
        '
        'lblImpresora
        '
        Me.lblImpresora.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblImpresora.AutoSize = True
        Me.lblImpresora.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImpresora.Location = New System.Drawing.Point(758, 38)
        Me.lblImpresora.Name = "lblImpresora"
        Me.lblImpresora.Size = New System.Drawing.Size(47, 12)
        Me.lblImpresora.TabIndex = 1000000021
        Me.lblImpresora.Text = "Impresora"
        Me.lblImpresora.Visible = False
        '
        'butPedirMoto
        '
        Me.butPedirMoto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butPedirMoto.Location = New System.Drawing.Point(746, 53)
        Me.butPedirMoto.Name = "butPedirMoto"
        Me.butPedirMoto.Size = New System.Drawing.Size(69, 22)
        Me.butPedirMoto.TabIndex = 1000000022
        Me.butPedirMoto.Text = "Pedir Moto"
        Me.butPedirMoto.UseVisualStyleBackColor = True
        '
        'tabControlMain
        '
        Me.tabControlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabControlMain.Controls.Add(Me.tabRestomenu)
        Me.tabControlMain.Controls.Add(Me.tabPedidosYA)
        Me.tabControlMain.Controls.Add(Me.tbTApeke)
        Me.tabControlMain.Controls.Add(Me.TabPatio)
        Me.tabControlMain.Location = New System.Drawing.Point(-1, 56)
        Me.tabControlMain.Name = "tabControlMain"
        Me.tabControlMain.SelectedIndex = 0
        Me.tabControlMain.Size = New System.Drawing.Size(815, 373)
        Me.tabControlMain.TabIndex = 1000000023
        '
        'tabRestomenu
        '
        Me.tabRestomenu.Controls.Add(Me.dgvPedidos)
        Me.tabRestomenu.Controls.Add(Me.txtPedido)
        Me.tabRestomenu.Location = New System.Drawing.Point(4, 22)
        Me.tabRestomenu.Name = "tabRestomenu"
        Me.tabRestomenu.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRestomenu.Size = New System.Drawing.Size(807, 347)
        Me.tabRestomenu.TabIndex = 0
        Me.tabRestomenu.Text = "Restomenu"
        Me.tabRestomenu.UseVisualStyleBackColor = True
        '
        'tabPedidosYA
        '
        Me.tabPedidosYA.Controls.Add(Me.dgvPedidosYa)
        Me.tabPedidosYA.Controls.Add(Me.txtPedidosYA)
        Me.tabPedidosYA.Location = New System.Drawing.Point(4, 22)
        Me.tabPedidosYA.Name = "tabPedidosYA"
        Me.tabPedidosYA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPedidosYA.Size = New System.Drawing.Size(807, 347)
        Me.tabPedidosYA.TabIndex = 1
        Me.tabPedidosYA.Text = "Pedidos Ya"
        Me.tabPedidosYA.UseVisualStyleBackColor = True
        '
        'dgvPedidosYa
        '
        Me.dgvPedidosYa.AllowUserToAddRows = False
        Me.dgvPedidosYa.AllowUserToDeleteRows = False
        Me.dgvPedidosYa.AllowUserToResizeColumns = False
        Me.dgvPedidosYa.AllowUserToResizeRows = False
        Me.dgvPedidosYa.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPedidosYa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPedidosYa.Location = New System.Drawing.Point(3, 4)
        Me.dgvPedidosYa.Name = "dgvPedidosYa"
        Me.dgvPedidosYa.ReadOnly = True
        Me.dgvPedidosYa.RowHeadersVisible = False
        Me.dgvPedidosYa.Size = New System.Drawing.Size(629, 337)
        Me.dgvPedidosYa.TabIndex = 49
        '
        'txtPedidosYA
        '
        Me.txtPedidosYA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPedidosYA.Location = New System.Drawing.Point(636, 4)
        Me.txtPedidosYA.Multiline = True
        Me.txtPedidosYA.Name = "txtPedidosYA"
        Me.txtPedidosYA.ReadOnly = True
        Me.txtPedidosYA.Size = New System.Drawing.Size(168, 337)
        Me.txtPedidosYA.TabIndex = 50
        '
        'tbTApeke
        '
        Me.tbTApeke.Controls.Add(Me.txtTapeke)
        Me.tbTApeke.Controls.Add(Me.dgvTapeke)
        Me.tbTApeke.Location = New System.Drawing.Point(4, 22)
        Me.tbTApeke.Name = "tbTApeke"
        Me.tbTApeke.Padding = New System.Windows.Forms.Padding(3)
        Me.tbTApeke.Size = New System.Drawing.Size(807, 347)
        Me.tbTApeke.TabIndex = 2
        Me.tbTApeke.Text = "Tapeke"
        Me.tbTApeke.UseVisualStyleBackColor = True
        '
        'txtTapeke
        '
        Me.txtTapeke.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTapeke.Location = New System.Drawing.Point(635, 4)
        Me.txtTapeke.Multiline = True
        Me.txtTapeke.Name = "txtTapeke"
        Me.txtTapeke.ReadOnly = True
        Me.txtTapeke.Size = New System.Drawing.Size(168, 337)
        Me.txtTapeke.TabIndex = 51
        '
        'dgvTapeke
        '
        Me.dgvTapeke.AllowUserToAddRows = False
        Me.dgvTapeke.AllowUserToDeleteRows = False
        Me.dgvTapeke.AllowUserToResizeColumns = False
        Me.dgvTapeke.AllowUserToResizeRows = False
        Me.dgvTapeke.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTapeke.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTapeke.Location = New System.Drawing.Point(3, 4)
        Me.dgvTapeke.Name = "dgvTapeke"
        Me.dgvTapeke.ReadOnly = True
        Me.dgvTapeke.RowHeadersVisible = False
        Me.dgvTapeke.Size = New System.Drawing.Size(629, 337)
        Me.dgvTapeke.TabIndex = 50
        '
        'TabPatio
        '
        Me.TabPatio.Controls.Add(Me.txtPatio)
        Me.TabPatio.Controls.Add(Me.dgvPatio)
        Me.TabPatio.Location = New System.Drawing.Point(4, 22)
        Me.TabPatio.Name = "TabPatio"
        Me.TabPatio.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPatio.Size = New System.Drawing.Size(807, 347)
        Me.TabPatio.TabIndex = 3
        Me.TabPatio.Text = "Patio"
        Me.TabPatio.UseVisualStyleBackColor = True
        '
        'txtPatio
        '
        Me.txtPatio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPatio.Location = New System.Drawing.Point(635, 4)
        Me.txtPatio.Multiline = True
        Me.txtPatio.Name = "txtPatio"
        Me.txtPatio.ReadOnly = True
        Me.txtPatio.Size = New System.Drawing.Size(168, 337)
        Me.txtPatio.TabIndex = 52
        '
        'dgvPatio
        '
        Me.dgvPatio.AllowUserToAddRows = False
        Me.dgvPatio.AllowUserToDeleteRows = False
        Me.dgvPatio.AllowUserToResizeColumns = False
        Me.dgvPatio.AllowUserToResizeRows = False
        Me.dgvPatio.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPatio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPatio.Location = New System.Drawing.Point(3, 4)
        Me.dgvPatio.Name = "dgvPatio"
        Me.dgvPatio.ReadOnly = True
        Me.dgvPatio.RowHeadersVisible = False
        Me.dgvPatio.Size = New System.Drawing.Size(629, 337)
        Me.dgvPatio.TabIndex = 51
        '
        'chbAceptarAutoa
        '
        Me.chbAceptarAutoa.AutoSize = True
        Me.chbAceptarAutoa.Location = New System.Drawing.Point(306, 56)
        Me.chbAceptarAutoa.Name = "chbAceptarAutoa"
        Me.chbAceptarAutoa.Size = New System.Drawing.Size(148, 17)
        Me.chbAceptarAutoa.TabIndex = 1000000024
        Me.chbAceptarAutoa.Text = "Aceptar Automaticamente"
        Me.chbAceptarAutoa.UseVisualStyleBackColor = True
        Me.chbAceptarAutoa.Visible = False
        '
        'butCheckProds
        '
        Me.butCheckProds.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butCheckProds.BackgroundImage = Global.ControlConsumo.My.Resources.Resources.search_icon
        Me.butCheckProds.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butCheckProds.BeforeTouchSize = New System.Drawing.Size(32, 26)
        Me.butCheckProds.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.RoundedCorner
        Me.butCheckProds.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCheckProds.Location = New System.Drawing.Point(264, 6)
        Me.butCheckProds.Name = "butCheckProds"
        Me.butCheckProds.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butCheckProds.Size = New System.Drawing.Size(32, 26)
        Me.butCheckProds.TabIndex = 1000000026
        Me.butCheckProds.ThemeName = "Office2010"
        Me.butCheckProds.UseVisualStyle = True
        Me.butCheckProds.UseVisualStyleBackColor = True
        '
        'butRefresh
        '
        Me.butRefresh.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butRefresh.BackgroundImage = Global.ControlConsumo.My.Resources.Resources.Data_Synchronize1
        Me.butRefresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butRefresh.BeforeTouchSize = New System.Drawing.Size(53, 28)
        Me.butRefresh.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.RoundedCorner
        Me.butRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butRefresh.Location = New System.Drawing.Point(161, 4)
        Me.butRefresh.Name = "butRefresh"
        Me.butRefresh.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butRefresh.Size = New System.Drawing.Size(53, 28)
        Me.butRefresh.TabIndex = 1000000025
        Me.butRefresh.ThemeName = "Office2010"
        Me.butRefresh.UseVisualStyle = True
        Me.butRefresh.UseVisualStyleBackColor = True
        '
        'MiMenu
        '
        Me.MiMenu.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.MiMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.butServidorSecundario, Me.ToolStripSeparator2})
        Me.MiMenu.Name = "MiMenu"
        Me.MiMenu.ShowImageMargin = False
        Me.MiMenu.Size = New System.Drawing.Size(223, 60)
        '
        'butServidorSecundario
        '
        Me.butServidorSecundario.Name = "butServidorSecundario"
        Me.butServidorSecundario.Size = New System.Drawing.Size(222, 22)
        Me.butServidorSecundario.Text = "Trabajar con Servidor Secundario"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(219, 6)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(219, 6)
        '
        'frmDeliveryRestomenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(818, 425)
        Me.ContextMenuStrip = Me.MiMenu
        Me.Controls.Add(Me.butCheckProds)
        Me.Controls.Add(Me.butPedirMoto)
        Me.Controls.Add(Me.dtpDesdeDate)
        Me.Controls.Add(Me.chbAceptarAutoa)
        Me.Controls.Add(Me.butRefresh)
        Me.Controls.Add(Me.lblImpresora)
        Me.Controls.Add(Me.butStart)
        Me.Controls.Add(Me.tabControlMain)
        Me.Controls.Add(Me.butStop)
        Me.Controls.Add(Me.butAdmin)
        Me.Controls.Add(Me.butComparar)
        Me.Controls.Add(Me.lblErrors)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDeliveryRestomenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Integración Deliverys"
        CType(Me.dgvPedidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabControlMain.ResumeLayout(False)
        Me.tabRestomenu.ResumeLayout(False)
        Me.tabRestomenu.PerformLayout()
        Me.tabPedidosYA.ResumeLayout(False)
        Me.tabPedidosYA.PerformLayout()
        CType(Me.dgvPedidosYa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbTApeke.ResumeLayout(False)
        Me.tbTApeke.PerformLayout()
        CType(Me.dgvTapeke, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPatio.ResumeLayout(False)
        Me.TabPatio.PerformLayout()
        CType(Me.dgvPatio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MiMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents butStop As Button
    Friend WithEvents butStart As Button
    Friend WithEvents lblErrors As Label
    Friend WithEvents TimerRestomenu As Timer
    Friend WithEvents butComparar As Button
    Friend WithEvents dgvPedidos As DataGridView
    Friend WithEvents txtPedido As TextBox
    Friend WithEvents dtpDesdeDate As DateTimePicker
    Friend WithEvents butAdmin As Button
    Friend WithEvents lblImpresora As Label
    Friend WithEvents butPedirMoto As Button
    Friend WithEvents tabControlMain As TabControl
End Class
