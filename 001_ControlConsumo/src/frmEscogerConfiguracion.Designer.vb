<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEscogerConfiguracion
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
        Me.butsave = New System.Windows.Forms.Button()
        Me.ComboSYBEMEX1 = New ControlConsumo.ComboSYBEMEX()
        Me.SuspendLayout()
        '
        'butsave
        '
        Me.butsave.BackgroundImage = My.Resources.Resources.Grabar
        Me.butsave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butsave.Location = New System.Drawing.Point(242, 144)
        Me.butsave.Name = "butsave"
        Me.butsave.Size = New System.Drawing.Size(72, 66)
        Me.butsave.TabIndex = 1000000054
        Me.butsave.UseVisualStyleBackColor = True
        '
        'ComboSYBEMEX1
        '
        Me.ComboSYBEMEX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboSYBEMEX1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSYBEMEX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboSYBEMEX1.FormattingEnabled = True
        Me.ComboSYBEMEX1.Location = New System.Drawing.Point(22, 70)
        Me.ComboSYBEMEX1.Name = "ComboSYBEMEX1"
        Me.ComboSYBEMEX1.Size = New System.Drawing.Size(526, 28)
        Me.ComboSYBEMEX1.TabIndex = 0
        '
        'frmEscogerConfiguracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(580, 242)
        Me.ControlBox = False
        Me.Controls.Add(Me.butsave)
        Me.Controls.Add(Me.ComboSYBEMEX1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEscogerConfiguracion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Escoger"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboSYBEMEX1 As ComboSYBEMEX
    Friend WithEvents butsave As Button
End Class
