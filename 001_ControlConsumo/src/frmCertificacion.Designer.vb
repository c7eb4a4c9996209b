<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCertificacion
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtFecha = New CuadroDeTexto()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtResultado = New CuadroDeTexto()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAutorizacion = New CuadroDeTexto()
        Me.txtLlave = New CuadroDeTexto()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNroFactura = New CuadroDeTexto()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMonto = New CuadroDeTexto()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtNit = New CuadroDeTexto()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.txtFecha)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtResultado)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtAutorizacion)
        Me.GroupBox1.Controls.Add(Me.txtLlave)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtNroFactura)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtMonto)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtNit)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(525, 239)
        Me.GroupBox1.TabIndex = 1000000015
        Me.GroupBox1.TabStop = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(242, 19)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(68, 45)
        Me.Button3.TabIndex = 9
        Me.Button3.Text = "Limpiar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(362, 186)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(68, 45)
        Me.Button2.TabIndex = 1000000033
        Me.Button2.Text = "Copy"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtFecha
        '
        Me.txtFecha.EsUnicoCampo = ""
        Me.txtFecha.EsUnicoCampoID = ""
        Me.txtFecha.EsUnicoID = 0
        Me.txtFecha.EsUnicoTabla = ""
        Me.txtFecha.Location = New System.Drawing.Point(213, 89)
        Me.txtFecha.Minimo = 0
        Me.txtFecha.Modificado = False
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.Numerico_EsNumerico = False
        Me.txtFecha.Numerico_NumeroDecimales = 0
        Me.txtFecha.Numerico_SeparadorMiles = False
        Me.txtFecha.Obligatorio = False
        Me.txtFecha.ParametroID = 0
        Me.txtFecha.Size = New System.Drawing.Size(158, 20)
        Me.txtFecha.TabIndex = 1000000032
        Me.txtFecha.ValorMaximo = 0R
        Me.txtFecha.ValorMinimo = 0R
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(79, 88)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(125, 20)
        Me.DateTimePicker1.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 212)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 1000000030
        Me.Label1.Text = "Resultado"
        '
        'txtResultado
        '
        Me.txtResultado.EsUnicoCampo = ""
        Me.txtResultado.EsUnicoCampoID = ""
        Me.txtResultado.EsUnicoID = 0
        Me.txtResultado.EsUnicoTabla = ""
        Me.txtResultado.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResultado.Location = New System.Drawing.Point(79, 200)
        Me.txtResultado.Minimo = 0
        Me.txtResultado.Modificado = False
        Me.txtResultado.Name = "txtResultado"
        Me.txtResultado.Numerico_EsNumerico = False
        Me.txtResultado.Numerico_NumeroDecimales = 0
        Me.txtResultado.Numerico_SeparadorMiles = False
        Me.txtResultado.Obligatorio = False
        Me.txtResultado.ParametroID = 0
        Me.txtResultado.Size = New System.Drawing.Size(202, 31)
        Me.txtResultado.TabIndex = 8
        Me.txtResultado.Text = "##-##-##-##-##"
        Me.txtResultado.ValorMaximo = 0R
        Me.txtResultado.ValorMinimo = 0R
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 1000000028
        Me.Label5.Text = "Autorizacion"
        '
        'txtAutorizacion
        '
        Me.txtAutorizacion.EsUnicoCampo = ""
        Me.txtAutorizacion.EsUnicoCampoID = ""
        Me.txtAutorizacion.EsUnicoID = 0
        Me.txtAutorizacion.EsUnicoTabla = ""
        Me.txtAutorizacion.Location = New System.Drawing.Point(79, 10)
        Me.txtAutorizacion.Minimo = 0
        Me.txtAutorizacion.Modificado = False
        Me.txtAutorizacion.Name = "txtAutorizacion"
        Me.txtAutorizacion.Numerico_EsNumerico = False
        Me.txtAutorizacion.Numerico_NumeroDecimales = 0
        Me.txtAutorizacion.Numerico_SeparadorMiles = False
        Me.txtAutorizacion.Obligatorio = True
        Me.txtAutorizacion.ParametroID = 0
        Me.txtAutorizacion.Size = New System.Drawing.Size(123, 20)
        Me.txtAutorizacion.TabIndex = 1
        Me.txtAutorizacion.ValorMaximo = 0R
        Me.txtAutorizacion.ValorMinimo = 0R
        '
        'txtLlave
        '
        Me.txtLlave.EsUnicoCampo = ""
        Me.txtLlave.EsUnicoCampoID = ""
        Me.txtLlave.EsUnicoID = 0
        Me.txtLlave.EsUnicoTabla = ""
        Me.txtLlave.Location = New System.Drawing.Point(79, 141)
        Me.txtLlave.Minimo = 0
        Me.txtLlave.Modificado = False
        Me.txtLlave.Multiline = True
        Me.txtLlave.Name = "txtLlave"
        Me.txtLlave.Numerico_EsNumerico = False
        Me.txtLlave.Numerico_NumeroDecimales = 0
        Me.txtLlave.Numerico_SeparadorMiles = False
        Me.txtLlave.Obligatorio = True
        Me.txtLlave.ParametroID = 0
        Me.txtLlave.Size = New System.Drawing.Size(424, 39)
        Me.txtLlave.TabIndex = 6
        Me.txtLlave.ValorMaximo = 0R
        Me.txtLlave.ValorMinimo = 0R
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(42, 148)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 1000000025
        Me.Label3.Text = "Llave"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 1000000023
        Me.Label10.Text = "Nro Fact."
        '
        'txtNroFactura
        '
        Me.txtNroFactura.EsUnicoCampo = ""
        Me.txtNroFactura.EsUnicoCampoID = ""
        Me.txtNroFactura.EsUnicoID = 0
        Me.txtNroFactura.EsUnicoTabla = ""
        Me.txtNroFactura.Location = New System.Drawing.Point(79, 36)
        Me.txtNroFactura.Minimo = 0
        Me.txtNroFactura.Modificado = False
        Me.txtNroFactura.Name = "txtNroFactura"
        Me.txtNroFactura.Numerico_EsNumerico = False
        Me.txtNroFactura.Numerico_NumeroDecimales = 0
        Me.txtNroFactura.Numerico_SeparadorMiles = False
        Me.txtNroFactura.Obligatorio = False
        Me.txtNroFactura.ParametroID = 0
        Me.txtNroFactura.Size = New System.Drawing.Size(125, 20)
        Me.txtNroFactura.TabIndex = 2
        Me.txtNroFactura.ValorMaximo = 0R
        Me.txtNroFactura.ValorMinimo = 0R
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(210, 121)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 13)
        Me.Label6.TabIndex = 1000000020
        Me.Label6.Text = "Bs."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(38, 119)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 1000000019
        Me.Label7.Text = "Monto"
        '
        'txtMonto
        '
        Me.txtMonto.EsUnicoCampo = ""
        Me.txtMonto.EsUnicoCampoID = ""
        Me.txtMonto.EsUnicoID = 0
        Me.txtMonto.EsUnicoTabla = ""
        Me.txtMonto.Location = New System.Drawing.Point(79, 115)
        Me.txtMonto.Minimo = 0
        Me.txtMonto.Modificado = False
        Me.txtMonto.Name = "txtMonto"
        Me.txtMonto.Numerico_EsNumerico = False
        Me.txtMonto.Numerico_NumeroDecimales = 0
        Me.txtMonto.Numerico_SeparadorMiles = False
        Me.txtMonto.Obligatorio = False
        Me.txtMonto.ParametroID = 0
        Me.txtMonto.Size = New System.Drawing.Size(125, 20)
        Me.txtMonto.TabIndex = 5
        Me.txtMonto.ValorMaximo = 0R
        Me.txtMonto.ValorMinimo = 0R
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(38, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 1000000017
        Me.Label8.Text = "Fecha"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(50, 66)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 13)
        Me.Label9.TabIndex = 1000000016
        Me.Label9.Text = "NIT"
        '
        'txtNit
        '
        Me.txtNit.EsUnicoCampo = ""
        Me.txtNit.EsUnicoCampoID = ""
        Me.txtNit.EsUnicoID = 0
        Me.txtNit.EsUnicoTabla = ""
        Me.txtNit.Location = New System.Drawing.Point(79, 62)
        Me.txtNit.Minimo = 0
        Me.txtNit.Modificado = False
        Me.txtNit.Name = "txtNit"
        Me.txtNit.Numerico_EsNumerico = False
        Me.txtNit.Numerico_NumeroDecimales = 0
        Me.txtNit.Numerico_SeparadorMiles = False
        Me.txtNit.Obligatorio = False
        Me.txtNit.ParametroID = 0
        Me.txtNit.Size = New System.Drawing.Size(125, 20)
        Me.txtNit.TabIndex = 3
        Me.txtNit.ValorMaximo = 0R
        Me.txtNit.ValorMinimo = 0R
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(287, 186)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(68, 45)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Generar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmCertificacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(556, 259)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmCertificacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Certificacion"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtNroFactura As CuadroDeTexto
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMonto As CuadroDeTexto
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtNit As CuadroDeTexto
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtResultado As CuadroDeTexto
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAutorizacion As CuadroDeTexto
    Friend WithEvents txtLlave As CuadroDeTexto
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFecha As CuadroDeTexto
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
