<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteProductoUsosEntreAjustes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReporteProductoUsosEntreAjustes))
        Me.buthoja1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboAjustesIni = New System.Windows.Forms.ComboBox()
        Me.dgvInfo = New System.Windows.Forms.DataGridView()
        Me.cboAjustesFin = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.butAgrupadores = New System.Windows.Forms.Button()
        Me.butHoja2 = New System.Windows.Forms.Button()
        Me.butSaveasImage = New System.Windows.Forms.Button()
        CType(Me.dgvInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'buthoja1
        '
        Me.buthoja1.Location = New System.Drawing.Point(286, 19)
        Me.buthoja1.Name = "buthoja1"
        Me.buthoja1.Size = New System.Drawing.Size(75, 38)
        Me.buthoja1.TabIndex = 44
        Me.buthoja1.Text = "Hoja1"
        Me.buthoja1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Saldo Inicial:"
        '
        'cboAjustesIni
        '
        Me.cboAjustesIni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAjustesIni.FormattingEnabled = True
        Me.cboAjustesIni.Location = New System.Drawing.Point(86, 12)
        Me.cboAjustesIni.Name = "cboAjustesIni"
        Me.cboAjustesIni.Size = New System.Drawing.Size(180, 21)
        Me.cboAjustesIni.TabIndex = 45
        '
        'dgvInfo
        '
        Me.dgvInfo.AllowUserToAddRows = False
        Me.dgvInfo.AllowUserToDeleteRows = False
        Me.dgvInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInfo.Location = New System.Drawing.Point(4, 67)
        Me.dgvInfo.Name = "dgvInfo"
        Me.dgvInfo.Size = New System.Drawing.Size(1063, 569)
        Me.dgvInfo.TabIndex = 46
        '
        'cboAjustesFin
        '
        Me.cboAjustesFin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAjustesFin.FormattingEnabled = True
        Me.cboAjustesFin.Location = New System.Drawing.Point(86, 40)
        Me.cboAjustesFin.Name = "cboAjustesFin"
        Me.cboAjustesFin.Size = New System.Drawing.Size(180, 21)
        Me.cboAjustesFin.TabIndex = 48
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Saldo Final:"
        '
        'butAgrupadores
        '
        Me.butAgrupadores.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAgrupadores.Location = New System.Drawing.Point(992, 16)
        Me.butAgrupadores.Name = "butAgrupadores"
        Me.butAgrupadores.Size = New System.Drawing.Size(75, 30)
        Me.butAgrupadores.TabIndex = 49
        Me.butAgrupadores.Text = "Agrupadores"
        Me.butAgrupadores.UseVisualStyleBackColor = True
        '
        'butHoja2
        '
        Me.butHoja2.Location = New System.Drawing.Point(376, 19)
        Me.butHoja2.Name = "butHoja2"
        Me.butHoja2.Size = New System.Drawing.Size(75, 38)
        Me.butHoja2.TabIndex = 50
        Me.butHoja2.Text = "Hoja2"
        Me.butHoja2.UseVisualStyleBackColor = True
        '
        'butSaveasImage
        '
        Me.butSaveasImage.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.butSaveasImage.BackgroundImage = CType(resources.GetObject("butSaveasImage.BackgroundImage"), System.Drawing.Image)
        Me.butSaveasImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butSaveasImage.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.butSaveasImage.Location = New System.Drawing.Point(471, 20)
        Me.butSaveasImage.Name = "butSaveasImage"
        Me.butSaveasImage.Size = New System.Drawing.Size(42, 37)
        Me.butSaveasImage.TabIndex = 1000000029
        Me.butSaveasImage.UseVisualStyleBackColor = False
        '
        'frmReporteProductoUsosEntreAjustes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1082, 640)
        Me.Controls.Add(Me.butSaveasImage)
        Me.Controls.Add(Me.butHoja2)
        Me.Controls.Add(Me.butAgrupadores)
        Me.Controls.Add(Me.cboAjustesFin)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dgvInfo)
        Me.Controls.Add(Me.cboAjustesIni)
        Me.Controls.Add(Me.buthoja1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmReporteProductoUsosEntreAjustes"
        Me.Text = "Reporte Usos entre ajustes"
        CType(Me.dgvInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents buthoja1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboAjustesIni As System.Windows.Forms.ComboBox
    Friend WithEvents dgvInfo As System.Windows.Forms.DataGridView
    Friend WithEvents cboAjustesFin As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents butAgrupadores As System.Windows.Forms.Button
    Friend WithEvents butHoja2 As System.Windows.Forms.Button
    Friend WithEvents butSaveasImage As System.Windows.Forms.Button
End Class
