<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmBuscarProdTouch
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.txtProductoSearch = New System.Windows.Forms.TextBox()
        Me.lstProductos = New System.Windows.Forms.ListBox()
        Me.flpTeclas = New System.Windows.Forms.FlowLayoutPanel()
        Me.butEspacio = New System.Windows.Forms.Button()
        Me.butBorrar = New System.Windows.Forms.Button()
        Me.butAceptar = New System.Windows.Forms.Button()
        Me.butCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtProductoSearch
        '
        Me.txtProductoSearch.Name = "txtProductoSearch"
        Me.txtProductoSearch.Location = New System.Drawing.Point(12, 12)
        Me.txtProductoSearch.Size = New System.Drawing.Size(560, 34)
        Me.txtProductoSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!)
        Me.txtProductoSearch.TabIndex = 0
        '
        'lstProductos
        '
        Me.lstProductos.Name = "lstProductos"
        Me.lstProductos.Location = New System.Drawing.Point(12, 52)
        Me.lstProductos.Size = New System.Drawing.Size(560, 196)
        Me.lstProductos.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.lstProductos.TabIndex = 1
        '
        'flpTeclas
        '
        Me.flpTeclas.Name = "flpTeclas"
        Me.flpTeclas.Location = New System.Drawing.Point(12, 254)
        Me.flpTeclas.Size = New System.Drawing.Size(560, 224)
        Me.flpTeclas.TabIndex = 2
        '
        'butEspacio
        '
        Me.butEspacio.Name = "butEspacio"
        Me.butEspacio.Location = New System.Drawing.Point(12, 484)
        Me.butEspacio.Size = New System.Drawing.Size(300, 46)
        Me.butEspacio.Text = "Espacio"
        Me.butEspacio.TabIndex = 3
        Me.butEspacio.UseVisualStyleBackColor = True
        '
        'butBorrar
        '
        Me.butBorrar.Name = "butBorrar"
        Me.butBorrar.Location = New System.Drawing.Point(318, 484)
        Me.butBorrar.Size = New System.Drawing.Size(90, 46)
        Me.butBorrar.Text = "<"
        Me.butBorrar.TabIndex = 4
        Me.butBorrar.UseVisualStyleBackColor = True
        '
        'butAceptar
        '
        Me.butAceptar.Name = "butAceptar"
        Me.butAceptar.Location = New System.Drawing.Point(414, 484)
        Me.butAceptar.Size = New System.Drawing.Size(74, 46)
        Me.butAceptar.Text = "&Aceptar"
        Me.butAceptar.TabIndex = 5
        Me.butAceptar.UseVisualStyleBackColor = True
        '
        'butCancelar
        '
        Me.butCancelar.Name = "butCancelar"
        Me.butCancelar.Location = New System.Drawing.Point(494, 484)
        Me.butCancelar.Size = New System.Drawing.Size(78, 46)
        Me.butCancelar.Text = "&Cancelar"
        Me.butCancelar.TabIndex = 6
        Me.butCancelar.UseVisualStyleBackColor = True
        Me.butCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'frmBuscarProdTouch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtProductoSearch)
        Me.Controls.Add(Me.lstProductos)
        Me.Controls.Add(Me.flpTeclas)
        Me.Controls.Add(Me.butEspacio)
        Me.Controls.Add(Me.butBorrar)
        Me.Controls.Add(Me.butAceptar)
        Me.Controls.Add(Me.butCancelar)
        Me.ClientSize = New System.Drawing.Size(584, 540)
        Me.AcceptButton = Me.butAceptar
        Me.CancelButton = Me.butCancelar
        Me.Text = "Buscar Producto"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmBuscarProdTouch"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txtProductoSearch As System.Windows.Forms.TextBox
    Friend WithEvents lstProductos As System.Windows.Forms.ListBox
    Friend WithEvents flpTeclas As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents butEspacio As System.Windows.Forms.Button
    Friend WithEvents butBorrar As System.Windows.Forms.Button
    Friend WithEvents butAceptar As System.Windows.Forms.Button
    Friend WithEvents butCancelar As System.Windows.Forms.Button
End Class
