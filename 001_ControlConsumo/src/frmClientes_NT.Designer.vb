<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClientes_NT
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientes_NT))
        Me.dgvGrilla = New System.Windows.Forms.DataGridView()
        Me.txtApellido = New System.Windows.Forms.TextBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.butUp = New System.Windows.Forms.Button()
        Me.butDown = New System.Windows.Forms.Button()
        Me.butAdd = New System.Windows.Forms.Button()
        Me.butCatering = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chbHabilitados = New System.Windows.Forms.CheckBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.cbhDeudas = New System.Windows.Forms.CheckBox()
        Me.ButDescuento = New System.Windows.Forms.Button()
        Me.ButImpresos = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.dgvGrilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvGrilla
        '
        Me.dgvGrilla.AllowUserToAddRows = False
        Me.dgvGrilla.AllowUserToDeleteRows = False
        Me.dgvGrilla.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvGrilla.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGrilla.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvGrilla.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvGrilla.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGrilla.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvGrilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGrilla.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvGrilla.Location = New System.Drawing.Point(12, 85)
        Me.dgvGrilla.Name = "dgvGrilla"
        Me.dgvGrilla.ReadOnly = True
        Me.dgvGrilla.RowTemplate.Height = 35
        Me.dgvGrilla.Size = New System.Drawing.Size(876, 491)
        Me.dgvGrilla.TabIndex = 38
        '
        'txtApellido
        '
        Me.txtApellido.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApellido.Location = New System.Drawing.Point(361, 26)
        Me.txtApellido.Name = "txtApellido"
        Me.txtApellido.Size = New System.Drawing.Size(319, 29)
        Me.txtApellido.TabIndex = 2
        '
        'txtNombre
        '
        Me.txtNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombre.Location = New System.Drawing.Point(12, 26)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(331, 29)
        Me.txtNombre.TabIndex = 1
        '
        'butUp
        '
        Me.butUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butUp.BackgroundImage = CType(resources.GetObject("butUp.BackgroundImage"), System.Drawing.Image)
        Me.butUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butUp.ForeColor = System.Drawing.Color.Black
        Me.butUp.Location = New System.Drawing.Point(917, 172)
        Me.butUp.Name = "butUp"
        Me.butUp.Size = New System.Drawing.Size(90, 40)
        Me.butUp.TabIndex = 4
        Me.butUp.UseVisualStyleBackColor = True
        '
        'butDown
        '
        Me.butDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDown.BackgroundImage = CType(resources.GetObject("butDown.BackgroundImage"), System.Drawing.Image)
        Me.butDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butDown.ForeColor = System.Drawing.Color.Black
        Me.butDown.Location = New System.Drawing.Point(918, 235)
        Me.butDown.Name = "butDown"
        Me.butDown.Size = New System.Drawing.Size(90, 40)
        Me.butDown.TabIndex = 5
        Me.butDown.UseVisualStyleBackColor = True
        '
        'butAdd
        '
        Me.butAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butAdd.Image = Global.ControlConsumo.My.Resources.Resources.Insertar
        Me.butAdd.Location = New System.Drawing.Point(905, 73)
        Me.butAdd.Name = "butAdd"
        Me.butAdd.Size = New System.Drawing.Size(103, 76)
        Me.butAdd.TabIndex = 3
        Me.butAdd.Text = "Añadir"
        Me.butAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.butAdd.UseVisualStyleBackColor = True
        '
        'butCatering
        '
        Me.butCatering.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCatering.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.butCatering.Location = New System.Drawing.Point(919, 281)
        Me.butCatering.Name = "butCatering"
        Me.butCatering.Size = New System.Drawing.Size(89, 66)
        Me.butCatering.TabIndex = 6
        Me.butCatering.Text = "Pre Impresos"
        Me.butCatering.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Button1.Location = New System.Drawing.Point(917, 353)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 38)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Zonas"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chbHabilitados
        '
        Me.chbHabilitados.AutoSize = True
        Me.chbHabilitados.Checked = True
        Me.chbHabilitados.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbHabilitados.Location = New System.Drawing.Point(249, 62)
        Me.chbHabilitados.Name = "chbHabilitados"
        Me.chbHabilitados.Size = New System.Drawing.Size(121, 17)
        Me.chbHabilitados.TabIndex = 39
        Me.chbHabilitados.Text = " Clientes Habilitados"
        Me.chbHabilitados.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.Location = New System.Drawing.Point(732, 21)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(186, 42)
        Me.Button6.TabIndex = 1000000022
        Me.Button6.Text = "&Actualizar"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'cbhDeudas
        '
        Me.cbhDeudas.AutoSize = True
        Me.cbhDeudas.Location = New System.Drawing.Point(527, 61)
        Me.cbhDeudas.Name = "cbhDeudas"
        Me.cbhDeudas.Size = New System.Drawing.Size(128, 17)
        Me.cbhDeudas.TabIndex = 1000000023
        Me.cbhDeudas.Text = " Clientes Con Deudas"
        Me.cbhDeudas.UseVisualStyleBackColor = True
        '
        'ButDescuento
        '
        Me.ButDescuento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.ButDescuento.Location = New System.Drawing.Point(918, 536)
        Me.ButDescuento.Name = "ButDescuento"
        Me.ButDescuento.Size = New System.Drawing.Size(89, 32)
        Me.ButDescuento.TabIndex = 1000000024
        Me.ButDescuento.Text = "Descuentos"
        Me.ButDescuento.UseVisualStyleBackColor = True
        '
        'ButImpresos
        '
        Me.ButImpresos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButImpresos.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.ButImpresos.Location = New System.Drawing.Point(919, 426)
        Me.ButImpresos.Name = "ButImpresos"
        Me.ButImpresos.Size = New System.Drawing.Size(89, 49)
        Me.ButImpresos.TabIndex = 1000000025
        Me.ButImpresos.Text = "&Entregas"
        Me.ButImpresos.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Button2.Location = New System.Drawing.Point(919, 481)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(89, 49)
        Me.Button2.TabIndex = 1000000026
        Me.Button2.Text = "&Proximas Entregas"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'frmClientes_NT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1033, 579)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ButImpresos)
        Me.Controls.Add(Me.ButDescuento)
        Me.Controls.Add(Me.cbhDeudas)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.chbHabilitados)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.butCatering)
        Me.Controls.Add(Me.butUp)
        Me.Controls.Add(Me.butDown)
        Me.Controls.Add(Me.butAdd)
        Me.Controls.Add(Me.txtApellido)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.dgvGrilla)
        Me.Name = "frmClientes_NT"
        Me.Text = "frmClientes_NT"
        CType(Me.dgvGrilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvGrilla As System.Windows.Forms.DataGridView
    Friend WithEvents txtApellido As System.Windows.Forms.TextBox
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents butUp As System.Windows.Forms.Button
    Friend WithEvents butDown As System.Windows.Forms.Button
    Friend WithEvents butAdd As System.Windows.Forms.Button
    Friend WithEvents butCatering As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chbHabilitados As CheckBox
    Friend WithEvents Button6 As Button
    Friend WithEvents cbhDeudas As CheckBox
    Friend WithEvents ButDescuento As Button
    Friend WithEvents ButImpresos As Button
    Friend WithEvents Button2 As Button
End Class
