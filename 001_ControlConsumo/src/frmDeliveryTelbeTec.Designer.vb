<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeliveryTelbeTec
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeliveryTelbeTec))
        Me.butStart = New System.Windows.Forms.Button()
        Me.lblErrors = New System.Windows.Forms.Label()
        Me.butComparar = New System.Windows.Forms.Button()
        Me.dgvPedidos = New System.Windows.Forms.DataGridView()
        Me.txtPedido = New System.Windows.Forms.TextBox()
        Me.dtpDesdeDate = New System.Windows.Forms.DateTimePicker()
        Me.lblImpresora = New System.Windows.Forms.Label()
        Me.TimerColor = New System.Windows.Forms.Timer(Me.components)
        Me.butonPedirMoto = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.butCuentas = New System.Windows.Forms.Button()
        CType(Me.dgvPedidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'butStart
        '
        Me.butStart.Location = New System.Drawing.Point(26, 27)
        Me.butStart.Name = "butStart"
        Me.butStart.Size = New System.Drawing.Size(75, 24)
        Me.butStart.TabIndex = 39
        Me.butStart.Text = "Download"
        Me.butStart.UseVisualStyleBackColor = True
        '
        'lblErrors
        '
        Me.lblErrors.AutoSize = True
        Me.lblErrors.Location = New System.Drawing.Point(144, 18)
        Me.lblErrors.Name = "lblErrors"
        Me.lblErrors.Size = New System.Drawing.Size(43, 13)
        Me.lblErrors.TabIndex = 41
        Me.lblErrors.Text = "Errores:"
        '
        'butComparar
        '
        Me.butComparar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butComparar.Location = New System.Drawing.Point(566, 3)
        Me.butComparar.Name = "butComparar"
        Me.butComparar.Size = New System.Drawing.Size(63, 36)
        Me.butComparar.TabIndex = 1000000016
        Me.butComparar.Text = "Comparar Prods"
        Me.butComparar.UseVisualStyleBackColor = True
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
        Me.dgvPedidos.Location = New System.Drawing.Point(2, 55)
        Me.dgvPedidos.MultiSelect = False
        Me.dgvPedidos.Name = "dgvPedidos"
        Me.dgvPedidos.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPedidos.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPedidos.RowHeadersVisible = False
        Me.dgvPedidos.RowTemplate.Height = 30
        Me.dgvPedidos.Size = New System.Drawing.Size(465, 261)
        Me.dgvPedidos.TabIndex = 1000000017
        '
        'txtPedido
        '
        Me.txtPedido.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPedido.Location = New System.Drawing.Point(473, 55)
        Me.txtPedido.Multiline = True
        Me.txtPedido.Name = "txtPedido"
        Me.txtPedido.ReadOnly = True
        Me.txtPedido.Size = New System.Drawing.Size(156, 262)
        Me.txtPedido.TabIndex = 1000000018
        '
        'dtpDesdeDate
        '
        Me.dtpDesdeDate.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.dtpDesdeDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDesdeDate.Location = New System.Drawing.Point(2, 4)
        Me.dtpDesdeDate.Name = "dtpDesdeDate"
        Me.dtpDesdeDate.Size = New System.Drawing.Size(134, 20)
        Me.dtpDesdeDate.TabIndex = 1000000019
        '
        'lblImpresora
        '
        Me.lblImpresora.AutoSize = True
        Me.lblImpresora.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImpresora.Location = New System.Drawing.Point(145, 4)
        Me.lblImpresora.Name = "lblImpresora"
        Me.lblImpresora.Size = New System.Drawing.Size(47, 12)
        Me.lblImpresora.TabIndex = 1000000021
        Me.lblImpresora.Text = "Impresora"
        Me.lblImpresora.Visible = False
        '
        'TimerColor
        '
        Me.TimerColor.Enabled = True
        Me.TimerColor.Interval = 30000
        '
        'butonPedirMoto
        '
        Me.butonPedirMoto.Location = New System.Drawing.Point(473, 4)
        Me.butonPedirMoto.Name = "butonPedirMoto"
        Me.butonPedirMoto.Size = New System.Drawing.Size(73, 29)
        Me.butonPedirMoto.TabIndex = 1000000022
        Me.butonPedirMoto.Text = "Pedir Moto"
        Me.butonPedirMoto.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(368, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(73, 29)
        Me.Button1.TabIndex = 1000000023
        Me.Button1.Text = "FACTURAR"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'butCuentas
        '
        Me.butCuentas.Location = New System.Drawing.Point(289, 4)
        Me.butCuentas.Name = "butCuentas"
        Me.butCuentas.Size = New System.Drawing.Size(73, 29)
        Me.butCuentas.TabIndex = 1000000024
        Me.butCuentas.Text = "CUENTAS"
        Me.butCuentas.UseVisualStyleBackColor = True
        '
        'frmDeliveryTelbeTec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(633, 317)
        Me.Controls.Add(Me.butCuentas)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.butonPedirMoto)
        Me.Controls.Add(Me.lblImpresora)
        Me.Controls.Add(Me.dtpDesdeDate)
        Me.Controls.Add(Me.lblErrors)
        Me.Controls.Add(Me.dgvPedidos)
        Me.Controls.Add(Me.txtPedido)
        Me.Controls.Add(Me.butStart)
        Me.Controls.Add(Me.butComparar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDeliveryTelbeTec"
        Me.Text = "TelbeTec"
        CType(Me.dgvPedidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents butStart As System.Windows.Forms.Button
    Friend WithEvents lblErrors As System.Windows.Forms.Label
    Friend WithEvents butComparar As System.Windows.Forms.Button
    Friend WithEvents dgvPedidos As System.Windows.Forms.DataGridView
    Friend WithEvents txtPedido As System.Windows.Forms.TextBox
    Friend WithEvents dtpDesdeDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblImpresora As System.Windows.Forms.Label
    Friend WithEvents TimerColor As System.Windows.Forms.Timer
    Friend WithEvents butonPedirMoto As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents butCuentas As System.Windows.Forms.Button
End Class
