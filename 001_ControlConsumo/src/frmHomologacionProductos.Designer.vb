<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHomologacionProductos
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
        Me.dgvProductos = New System.Windows.Forms.DataGridView
        Me.cboActividad = New ComboSYBEMEX
        Me.cboUnidadSIN = New ComboSYBEMEX
        Me.CboCodigoSIN = New ComboSYBEMEX
        Me.Button1 = New System.Windows.Forms.Button
        Dim Label13 As System.Windows.Forms.Label = New System.Windows.Forms.Label
        Dim Label17 As System.Windows.Forms.Label = New System.Windows.Forms.Label
        Dim Label16 As System.Windows.Forms.Label = New System.Windows.Forms.Label
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label13
        '
        Label13.AutoSize = True
        Label13.Location = New System.Drawing.Point(15, 12)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(37, 13)
        Label13.TabIndex = 1000000131
        Label13.Text = "Activ.:"
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.Location = New System.Drawing.Point(8, 65)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(44, 13)
        Label17.TabIndex = 1000000129
        Label17.Text = "Unidad:"
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.Location = New System.Drawing.Point(9, 37)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(43, 13)
        Label16.TabIndex = 1000000127
        Label16.Text = "Codigo:"
        '
        'dgvProductos
        '
        Me.dgvProductos.AllowUserToAddRows = False
        Me.dgvProductos.AllowUserToDeleteRows = False
        Me.dgvProductos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductos.Location = New System.Drawing.Point(6, 88)
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.ReadOnly = True
        Me.dgvProductos.Size = New System.Drawing.Size(1001, 360)
        Me.dgvProductos.TabIndex = 1
        '
        'cboActividad
        '
        Me.cboActividad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboActividad.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboActividad.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboActividad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActividad.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboActividad.FormattingEnabled = True
        Me.cboActividad.Location = New System.Drawing.Point(55, 7)
        Me.cboActividad.Name = "cboActividad"
        Me.cboActividad.Size = New System.Drawing.Size(792, 20)
        Me.cboActividad.TabIndex = 1000000132
        '
        'cboUnidadSIN
        '
        Me.cboUnidadSIN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboUnidadSIN.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboUnidadSIN.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUnidadSIN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnidadSIN.FormattingEnabled = True
        Me.cboUnidadSIN.Location = New System.Drawing.Point(55, 61)
        Me.cboUnidadSIN.Name = "cboUnidadSIN"
        Me.cboUnidadSIN.Size = New System.Drawing.Size(792, 21)
        Me.cboUnidadSIN.TabIndex = 1000000128
        '
        'CboCodigoSIN
        '
        Me.CboCodigoSIN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CboCodigoSIN.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboCodigoSIN.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboCodigoSIN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCodigoSIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboCodigoSIN.FormattingEnabled = True
        Me.CboCodigoSIN.Location = New System.Drawing.Point(55, 34)
        Me.CboCodigoSIN.Name = "CboCodigoSIN"
        Me.CboCodigoSIN.Size = New System.Drawing.Size(792, 20)
        Me.CboCodigoSIN.TabIndex = 1000000130
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(865, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(119, 48)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Asignar a Categoria escogida en grilla"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmHomologacionProductos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 450)
        Me.Controls.Add(Me.cboActividad)
        Me.Controls.Add(Label13)
        Me.Controls.Add(Me.dgvProductos)
        Me.Controls.Add(Me.cboUnidadSIN)
        Me.Controls.Add(Me.CboCodigoSIN)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Label17)
        Me.Controls.Add(Label16)
        Me.Name = "frmHomologacionProductos"
        Me.Text = "Homologacion Productos"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvProductos As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cboActividad As ComboSYBEMEX
    Friend WithEvents cboUnidadSIN As ComboSYBEMEX
    Friend WithEvents CboCodigoSIN As ComboSYBEMEX
End Class
