<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecoge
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCelular = New ControlConsumo.CuadroDeTexto()
        Me.txtNombre = New ControlConsumo.CuadroDeTexto()
        Me.butEnviar = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Recoge"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Celular"
        '
        'txtCelular
        '
        Me.txtCelular.EsUnicoCampo = ""
        Me.txtCelular.EsUnicoCampoID = ""
        Me.txtCelular.EsUnicoID = 0
        Me.txtCelular.EsUnicoTabla = ""
        Me.txtCelular.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCelular.Location = New System.Drawing.Point(93, 71)
        Me.txtCelular.Minimo = 0
        Me.txtCelular.Modificado = False
        Me.txtCelular.Name = "txtCelular"
        Me.txtCelular.Numerico_EsNumerico = True
        Me.txtCelular.Numerico_NumeroDecimales = 0
        Me.txtCelular.Numerico_SeparadorMiles = False
        Me.txtCelular.Obligatorio = False
        Me.txtCelular.ParametroID = 0
        Me.txtCelular.Size = New System.Drawing.Size(124, 29)
        Me.txtCelular.TabIndex = 2
        Me.txtCelular.Text = "0"
        Me.txtCelular.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCelular.ValorMaximo = 0R
        Me.txtCelular.ValorMinimo = 0R
        '
        'txtNombre
        '
        Me.txtNombre.EsUnicoCampo = ""
        Me.txtNombre.EsUnicoCampoID = ""
        Me.txtNombre.EsUnicoID = 0
        Me.txtNombre.EsUnicoTabla = ""
        Me.txtNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombre.Location = New System.Drawing.Point(93, 29)
        Me.txtNombre.MaxLength = 100
        Me.txtNombre.Minimo = 0
        Me.txtNombre.Modificado = False
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Numerico_EsNumerico = False
        Me.txtNombre.Numerico_NumeroDecimales = 0
        Me.txtNombre.Numerico_SeparadorMiles = False
        Me.txtNombre.Obligatorio = False
        Me.txtNombre.ParametroID = 0
        Me.txtNombre.Size = New System.Drawing.Size(301, 29)
        Me.txtNombre.TabIndex = 1
        Me.txtNombre.ValorMaximo = 0R
        Me.txtNombre.ValorMinimo = 0R
        '
        'butEnviar
        '
        Me.butEnviar.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2010
        Me.butEnviar.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.butEnviar.BeforeTouchSize = New System.Drawing.Size(77, 43)
        Me.butEnviar.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Rectangular
        Me.butEnviar.ComboEditBackColor = System.Drawing.Color.Silver
        Me.butEnviar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butEnviar.Location = New System.Drawing.Point(159, 127)
        Me.butEnviar.Name = "butEnviar"
        Me.butEnviar.Office2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Silver
        Me.butEnviar.PushButton = True
        Me.butEnviar.Size = New System.Drawing.Size(77, 43)
        Me.butEnviar.TabIndex = 3
        Me.butEnviar.Text = "Aceptar"
        Me.butEnviar.ThemeName = "Office2010"
        Me.butEnviar.UseVisualStyle = True
        Me.butEnviar.UseVisualStyleBackColor = True
        '
        'frmRecoge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 182)
        Me.ControlBox = False
        Me.Controls.Add(Me.butEnviar)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.txtCelular)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmRecoge"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Caracteristica de la persona que recoge"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCelular As ControlConsumo.CuadroDeTexto
    Friend WithEvents txtNombre As ControlConsumo.CuadroDeTexto
    Friend WithEvents butEnviar As Syncfusion.Windows.Forms.ButtonAdv
End Class
