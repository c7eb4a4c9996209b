<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContingencia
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
        Me.lblIP = New System.Windows.Forms.Label()
        Me.lblCAFC = New System.Windows.Forms.Label()
        Me.butIni = New System.Windows.Forms.Button()
        Me.butCancel = New System.Windows.Forms.Button()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvCUFD = New System.Windows.Forms.DataGridView()
        Me.txtCAFC = New ControlConsumo.CuadroDeTexto()
        Me.cboTipo = New ControlConsumo.ComboSYBEMEX()
        CType(Me.dgvCUFD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblIP
        '
        Me.lblIP.AutoSize = True
        Me.lblIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIP.Location = New System.Drawing.Point(17, 40)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(37, 18)
        Me.lblIP.TabIndex = 1000000009
        Me.lblIP.Text = "Tipo"
        '
        'lblCAFC
        '
        Me.lblCAFC.AutoSize = True
        Me.lblCAFC.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCAFC.Location = New System.Drawing.Point(8, 77)
        Me.lblCAFC.Name = "lblCAFC"
        Me.lblCAFC.Size = New System.Drawing.Size(48, 18)
        Me.lblCAFC.TabIndex = 1000000010
        Me.lblCAFC.Text = "CAFC"
        Me.lblCAFC.Visible = False
        '
        'butIni
        '
        Me.butIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butIni.Location = New System.Drawing.Point(116, 165)
        Me.butIni.Name = "butIni"
        Me.butIni.Size = New System.Drawing.Size(75, 33)
        Me.butIni.TabIndex = 3
        Me.butIni.Text = "Iniciar"
        Me.butIni.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCancel.Location = New System.Drawing.Point(239, 165)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(75, 33)
        Me.butCancel.TabIndex = 4
        Me.butCancel.Text = "Cancelar"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'dtpFecha
        '
        Me.dtpFecha.CustomFormat = "dd/MM/yyyy   HH:mm:ss"
        Me.dtpFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFecha.Location = New System.Drawing.Point(57, 110)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(202, 24)
        Me.dtpFecha.TabIndex = 1000000012
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 18)
        Me.Label2.TabIndex = 1000000013
        Me.Label2.Text = "Inicio"
        '
        'dgvCUFD
        '
        Me.dgvCUFD.AllowUserToAddRows = False
        Me.dgvCUFD.AllowUserToDeleteRows = False
        Me.dgvCUFD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCUFD.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvCUFD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCUFD.Location = New System.Drawing.Point(460, 2)
        Me.dgvCUFD.Name = "dgvCUFD"
        Me.dgvCUFD.ReadOnly = True
        Me.dgvCUFD.Size = New System.Drawing.Size(386, 203)
        Me.dgvCUFD.TabIndex = 1000000016
        '
        'txtCAFC
        '
        Me.txtCAFC.BackColor = System.Drawing.Color.White
        Me.txtCAFC.EsUnicoCampo = ""
        Me.txtCAFC.EsUnicoCampoID = ""
        Me.txtCAFC.EsUnicoID = 0
        Me.txtCAFC.EsUnicoTabla = ""
        Me.txtCAFC.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAFC.Location = New System.Drawing.Point(57, 74)
        Me.txtCAFC.MaxLength = 50
        Me.txtCAFC.Minimo = 0
        Me.txtCAFC.Modificado = False
        Me.txtCAFC.Name = "txtCAFC"
        Me.txtCAFC.Numerico_EsNumerico = False
        Me.txtCAFC.Numerico_NumeroDecimales = 0
        Me.txtCAFC.Numerico_SeparadorMiles = False
        Me.txtCAFC.Obligatorio = False
        Me.txtCAFC.ParametroID = 0
        Me.txtCAFC.Size = New System.Drawing.Size(202, 24)
        Me.txtCAFC.TabIndex = 2
        Me.txtCAFC.ValorMaximo = 0R
        Me.txtCAFC.ValorMinimo = 0R
        Me.txtCAFC.Visible = False
        '
        'cboTipo
        '
        Me.cboTipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipo.FormattingEnabled = True
        Me.cboTipo.Items.AddRange(New Object() {"Corte del servicio de Internet", "Inaccesibilidad al Servicio Web de la Administración Tributaria.", "Ingreso a zonas sin Internet por despliegue de puntos de venta.", "Venta en Lugares sin internet.", "Virus informático o falla de software.", "Cambio de infraestructura de sistema o falla de hardware.", "Corte de suministro de energía eléctrica"})
        Me.cboTipo.Location = New System.Drawing.Point(57, 37)
        Me.cboTipo.Name = "cboTipo"
        Me.cboTipo.Size = New System.Drawing.Size(384, 26)
        Me.cboTipo.TabIndex = 1
        '
        'frmContingencia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(847, 208)
        Me.Controls.Add(Me.dgvCUFD)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butIni)
        Me.Controls.Add(Me.txtCAFC)
        Me.Controls.Add(Me.cboTipo)
        Me.Controls.Add(Me.lblCAFC)
        Me.Controls.Add(Me.lblIP)
        Me.Name = "frmContingencia"
        Me.Text = "Iniciar Contingencia"
        CType(Me.dgvCUFD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblIP As System.Windows.Forms.Label
    Friend WithEvents lblCAFC As System.Windows.Forms.Label
    Friend WithEvents txtCAFC As CuadroDeTexto
    Friend WithEvents cboTipo As ComboSYBEMEX
    Friend WithEvents butIni As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvCUFD As System.Windows.Forms.DataGridView
End Class
