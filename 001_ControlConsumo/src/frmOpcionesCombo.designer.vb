<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmOpcionesCombo
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvPedido = New System.Windows.Forms.DataGridView()
        Me.lblMesa = New System.Windows.Forms.Label()
        Me.pbCancelar = New System.Windows.Forms.PictureBox()
        Me.pbSiguiente = New System.Windows.Forms.PictureBox()
        Me.txtProductoSearch = New System.Windows.Forms.TextBox()
        CType(Me.dgvPedido, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCancelar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSiguiente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvPedido
        '
        Me.dgvPedido.AllowUserToAddRows = False
        Me.dgvPedido.AllowUserToDeleteRows = False
        Me.dgvPedido.AllowUserToResizeColumns = False
        Me.dgvPedido.AllowUserToResizeRows = False
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvPedido.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvPedido.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvPedido.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.dgvPedido.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPedido.Location = New System.Drawing.Point(2, 65)
        Me.dgvPedido.MultiSelect = False
        Me.dgvPedido.Name = "dgvPedido"
        Me.dgvPedido.RowHeadersVisible = False
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvPedido.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvPedido.RowTemplate.Height = 45
        Me.dgvPedido.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPedido.Size = New System.Drawing.Size(766, 476)
        Me.dgvPedido.TabIndex = 106
        '
        'lblMesa
        '
        Me.lblMesa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesa.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesa.Location = New System.Drawing.Point(345, 4)
        Me.lblMesa.Name = "lblMesa"
        Me.lblMesa.Size = New System.Drawing.Size(418, 34)
        Me.lblMesa.TabIndex = 107
        Me.lblMesa.Text = "Cantidad:"
        '
        'pbCancelar
        '
        Me.pbCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbCancelar.BackgroundImage = My.Resources.Resources.CANCELAR1
        Me.pbCancelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbCancelar.ErrorImage = Nothing
        Me.pbCancelar.InitialImage = Nothing
        Me.pbCancelar.Location = New System.Drawing.Point(186, 5)
        Me.pbCancelar.Name = "pbCancelar"
        Me.pbCancelar.Size = New System.Drawing.Size(155, 57)
        Me.pbCancelar.TabIndex = 109
        Me.pbCancelar.TabStop = False
        '
        'pbSiguiente
        '
        Me.pbSiguiente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbSiguiente.BackgroundImage = My.Resources.Resources.SIGUIENTE1
        Me.pbSiguiente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbSiguiente.ErrorImage = Nothing
        Me.pbSiguiente.InitialImage = Nothing
        Me.pbSiguiente.Location = New System.Drawing.Point(7, 6)
        Me.pbSiguiente.Name = "pbSiguiente"
        Me.pbSiguiente.Size = New System.Drawing.Size(168, 58)
        Me.pbSiguiente.TabIndex = 108
        Me.pbSiguiente.TabStop = False
        '
        'txtProductoSearch
        '
        Me.txtProductoSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProductoSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProductoSearch.Location = New System.Drawing.Point(345, 35)
        Me.txtProductoSearch.MaxLength = 255
        Me.txtProductoSearch.Name = "txtProductoSearch"
        Me.txtProductoSearch.Size = New System.Drawing.Size(419, 29)
        Me.txtProductoSearch.TabIndex = 1
        '
        'frmOpcionesCombo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(769, 545)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtProductoSearch)
        Me.Controls.Add(Me.pbCancelar)
        Me.Controls.Add(Me.pbSiguiente)
        Me.Controls.Add(Me.lblMesa)
        Me.Controls.Add(Me.dgvPedido)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOpcionesCombo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Opciones de Combo"
        CType(Me.dgvPedido, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCancelar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSiguiente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvPedido As System.Windows.Forms.DataGridView
    Friend WithEvents lblMesa As System.Windows.Forms.Label
    Friend WithEvents pbSiguiente As System.Windows.Forms.PictureBox
    Friend WithEvents pbCancelar As System.Windows.Forms.PictureBox
    Friend WithEvents txtProductoSearch As System.Windows.Forms.TextBox
End Class
