<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCalcularDescuentoCompra
    Inherits FrmAHeredarEnt2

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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMontoTotal = New ControlConsumo.CuadroDeTexto()
        Me.txtMontoPagado = New ControlConsumo.CuadroDeTexto()
        Me.txtdescuento = New ControlConsumo.CuadroDeTexto()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(56, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Monto Total : "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(43, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "&Monto Pagado : "
        '
        'txtMontoTotal
        '
        Me.txtMontoTotal.EsUnicoCampo = ""
        Me.txtMontoTotal.EsUnicoCampoID = ""
        Me.txtMontoTotal.EsUnicoID = 0
        Me.txtMontoTotal.EsUnicoTabla = ""
        Me.txtMontoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMontoTotal.Location = New System.Drawing.Point(151, 53)
        Me.txtMontoTotal.Minimo = 0
        Me.txtMontoTotal.Modificado = False
        Me.txtMontoTotal.Name = "txtMontoTotal"
        Me.txtMontoTotal.Numerico_EsNumerico = True
        Me.txtMontoTotal.Numerico_NumeroDecimales = 0
        Me.txtMontoTotal.Numerico_SeparadorMiles = False
        Me.txtMontoTotal.Obligatorio = False
        Me.txtMontoTotal.ParametroID = 0
        Me.txtMontoTotal.Size = New System.Drawing.Size(73, 22)
        Me.txtMontoTotal.TabIndex = 2
        Me.txtMontoTotal.Text = "0"
        Me.txtMontoTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMontoTotal.ValorMaximo = 0.0R
        Me.txtMontoTotal.ValorMinimo = 0.0R
        '
        'txtMontoPagado
        '
        Me.txtMontoPagado.EsUnicoCampo = ""
        Me.txtMontoPagado.EsUnicoCampoID = ""
        Me.txtMontoPagado.EsUnicoID = 0
        Me.txtMontoPagado.EsUnicoTabla = ""
        Me.txtMontoPagado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMontoPagado.Location = New System.Drawing.Point(151, 82)
        Me.txtMontoPagado.Minimo = 0
        Me.txtMontoPagado.Modificado = False
        Me.txtMontoPagado.Name = "txtMontoPagado"
        Me.txtMontoPagado.Numerico_EsNumerico = True
        Me.txtMontoPagado.Numerico_NumeroDecimales = 0
        Me.txtMontoPagado.Numerico_SeparadorMiles = False
        Me.txtMontoPagado.Obligatorio = False
        Me.txtMontoPagado.ParametroID = 0
        Me.txtMontoPagado.Size = New System.Drawing.Size(73, 22)
        Me.txtMontoPagado.TabIndex = 3
        Me.txtMontoPagado.Text = "0"
        Me.txtMontoPagado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMontoPagado.ValorMaximo = 0.0R
        Me.txtMontoPagado.ValorMinimo = 0.0R
        '
        'txtdescuento
        '
        Me.txtdescuento.EsUnicoCampo = ""
        Me.txtdescuento.EsUnicoCampoID = ""
        Me.txtdescuento.EsUnicoID = 0
        Me.txtdescuento.EsUnicoTabla = ""
        Me.txtdescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescuento.Location = New System.Drawing.Point(128, 156)
        Me.txtdescuento.Minimo = 0
        Me.txtdescuento.Modificado = False
        Me.txtdescuento.Name = "txtdescuento"
        Me.txtdescuento.Numerico_EsNumerico = True
        Me.txtdescuento.Numerico_NumeroDecimales = 0
        Me.txtdescuento.Numerico_SeparadorMiles = False
        Me.txtdescuento.Obligatorio = False
        Me.txtdescuento.ParametroID = 0
        Me.txtdescuento.ReadOnly = True
        Me.txtdescuento.Size = New System.Drawing.Size(134, 22)
        Me.txtdescuento.TabIndex = 4
        Me.txtdescuento.Text = "0"
        Me.txtdescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtdescuento.ValorMaximo = 0.0R
        Me.txtdescuento.ValorMinimo = 0.0R
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(43, 159)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "&Descuento :"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(102, 119)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "&Calcular"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FrmCalcularDescuentoCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(318, 193)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtdescuento)
        Me.Controls.Add(Me.txtMontoPagado)
        Me.Controls.Add(Me.txtMontoTotal)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Name = "FrmCalcularDescuentoCompra"
        Me.Text = "CalcularDescuentoCompra"
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.txtMontoTotal, 0)
        Me.Controls.SetChildIndex(Me.txtMontoPagado, 0)
        Me.Controls.SetChildIndex(Me.txtdescuento, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMontoTotal As ControlConsumo.CuadroDeTexto
    Friend WithEvents txtMontoPagado As ControlConsumo.CuadroDeTexto
    Friend WithEvents txtdescuento As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
