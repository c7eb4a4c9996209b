<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntDescuentos
    Inherits ControlConsumo.FrmAHeredarEnt2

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
        Me.NombreCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.PorcentajeCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.MinimoMontoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.MontoMaximoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.ObservacionCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.AvisoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.checkActivo = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtTodoCorrecto
        '
        Me.txtTodoCorrecto.Location = New System.Drawing.Point(-15, 33)
        Me.txtTodoCorrecto.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTodoCorrecto.Size = New System.Drawing.Size(13, 24)
        '
        'NombreCuadroDeTexto
        '
        Me.NombreCuadroDeTexto.EsUnicoCampo = "Nombre"
        Me.NombreCuadroDeTexto.EsUnicoCampoID = "DescuentoID"
        Me.NombreCuadroDeTexto.EsUnicoID = 0
        Me.NombreCuadroDeTexto.EsUnicoTabla = "Descuentos"
        Me.NombreCuadroDeTexto.Location = New System.Drawing.Point(156, 70)
        Me.NombreCuadroDeTexto.Margin = New System.Windows.Forms.Padding(4)
        Me.NombreCuadroDeTexto.Minimo = 0
        Me.NombreCuadroDeTexto.Modificado = False
        Me.NombreCuadroDeTexto.Name = "NombreCuadroDeTexto"
        Me.NombreCuadroDeTexto.Numerico_EsNumerico = False
        Me.NombreCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.NombreCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NombreCuadroDeTexto.Obligatorio = True
        Me.NombreCuadroDeTexto.ParametroID = 0
        Me.NombreCuadroDeTexto.Size = New System.Drawing.Size(188, 24)
        Me.NombreCuadroDeTexto.TabIndex = 1
        Me.NombreCuadroDeTexto.ValorMaximo = 0R
        Me.NombreCuadroDeTexto.ValorMinimo = 0R
        '
        'PorcentajeCuadroDeTexto
        '
        Me.PorcentajeCuadroDeTexto.EsUnicoCampo = ""
        Me.PorcentajeCuadroDeTexto.EsUnicoCampoID = ""
        Me.PorcentajeCuadroDeTexto.EsUnicoID = 0
        Me.PorcentajeCuadroDeTexto.EsUnicoTabla = ""
        Me.PorcentajeCuadroDeTexto.Location = New System.Drawing.Point(156, 101)
        Me.PorcentajeCuadroDeTexto.Margin = New System.Windows.Forms.Padding(4)
        Me.PorcentajeCuadroDeTexto.Minimo = 0
        Me.PorcentajeCuadroDeTexto.Modificado = False
        Me.PorcentajeCuadroDeTexto.Name = "PorcentajeCuadroDeTexto"
        Me.PorcentajeCuadroDeTexto.Numerico_EsNumerico = True
        Me.PorcentajeCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.PorcentajeCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.PorcentajeCuadroDeTexto.Obligatorio = False
        Me.PorcentajeCuadroDeTexto.ParametroID = 0
        Me.PorcentajeCuadroDeTexto.Size = New System.Drawing.Size(133, 24)
        Me.PorcentajeCuadroDeTexto.TabIndex = 2
        Me.PorcentajeCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PorcentajeCuadroDeTexto.ValorMaximo = 0R
        Me.PorcentajeCuadroDeTexto.ValorMinimo = 0R
        '
        'MinimoMontoCuadroDeTexto
        '
        Me.MinimoMontoCuadroDeTexto.EsUnicoCampo = ""
        Me.MinimoMontoCuadroDeTexto.EsUnicoCampoID = ""
        Me.MinimoMontoCuadroDeTexto.EsUnicoID = 0
        Me.MinimoMontoCuadroDeTexto.EsUnicoTabla = ""
        Me.MinimoMontoCuadroDeTexto.Location = New System.Drawing.Point(156, 134)
        Me.MinimoMontoCuadroDeTexto.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimoMontoCuadroDeTexto.Minimo = 0
        Me.MinimoMontoCuadroDeTexto.Modificado = False
        Me.MinimoMontoCuadroDeTexto.Name = "MinimoMontoCuadroDeTexto"
        Me.MinimoMontoCuadroDeTexto.Numerico_EsNumerico = True
        Me.MinimoMontoCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.MinimoMontoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.MinimoMontoCuadroDeTexto.Obligatorio = False
        Me.MinimoMontoCuadroDeTexto.ParametroID = 0
        Me.MinimoMontoCuadroDeTexto.Size = New System.Drawing.Size(133, 24)
        Me.MinimoMontoCuadroDeTexto.TabIndex = 3
        Me.MinimoMontoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MinimoMontoCuadroDeTexto.ValorMaximo = 0R
        Me.MinimoMontoCuadroDeTexto.ValorMinimo = 0R
        '
        'MontoMaximoCuadroDeTexto
        '
        Me.MontoMaximoCuadroDeTexto.EsUnicoCampo = ""
        Me.MontoMaximoCuadroDeTexto.EsUnicoCampoID = ""
        Me.MontoMaximoCuadroDeTexto.EsUnicoID = 0
        Me.MontoMaximoCuadroDeTexto.EsUnicoTabla = ""
        Me.MontoMaximoCuadroDeTexto.Location = New System.Drawing.Point(156, 170)
        Me.MontoMaximoCuadroDeTexto.Margin = New System.Windows.Forms.Padding(4)
        Me.MontoMaximoCuadroDeTexto.Minimo = 0
        Me.MontoMaximoCuadroDeTexto.Modificado = False
        Me.MontoMaximoCuadroDeTexto.Name = "MontoMaximoCuadroDeTexto"
        Me.MontoMaximoCuadroDeTexto.Numerico_EsNumerico = True
        Me.MontoMaximoCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.MontoMaximoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.MontoMaximoCuadroDeTexto.Obligatorio = False
        Me.MontoMaximoCuadroDeTexto.ParametroID = 0
        Me.MontoMaximoCuadroDeTexto.Size = New System.Drawing.Size(133, 24)
        Me.MontoMaximoCuadroDeTexto.TabIndex = 4
        Me.MontoMaximoCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MontoMaximoCuadroDeTexto.ValorMaximo = 0R
        Me.MontoMaximoCuadroDeTexto.ValorMinimo = 0R
        '
        'ObservacionCuadroDeTexto
        '
        Me.ObservacionCuadroDeTexto.EsUnicoCampo = ""
        Me.ObservacionCuadroDeTexto.EsUnicoCampoID = ""
        Me.ObservacionCuadroDeTexto.EsUnicoID = 0
        Me.ObservacionCuadroDeTexto.EsUnicoTabla = ""
        Me.ObservacionCuadroDeTexto.Location = New System.Drawing.Point(156, 203)
        Me.ObservacionCuadroDeTexto.Margin = New System.Windows.Forms.Padding(4)
        Me.ObservacionCuadroDeTexto.Minimo = 0
        Me.ObservacionCuadroDeTexto.Modificado = False
        Me.ObservacionCuadroDeTexto.Multiline = True
        Me.ObservacionCuadroDeTexto.Name = "ObservacionCuadroDeTexto"
        Me.ObservacionCuadroDeTexto.Numerico_EsNumerico = False
        Me.ObservacionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.ObservacionCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ObservacionCuadroDeTexto.Obligatorio = False
        Me.ObservacionCuadroDeTexto.ParametroID = 0
        Me.ObservacionCuadroDeTexto.Size = New System.Drawing.Size(295, 58)
        Me.ObservacionCuadroDeTexto.TabIndex = 5
        Me.ObservacionCuadroDeTexto.ValorMaximo = 0R
        Me.ObservacionCuadroDeTexto.ValorMinimo = 0R
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 274)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 18)
        Me.Label2.TabIndex = 1000000014
        Me.Label2.Text = "Aviso para el Cajero"
        '
        'AvisoCuadroDeTexto
        '
        Me.AvisoCuadroDeTexto.EsUnicoCampo = ""
        Me.AvisoCuadroDeTexto.EsUnicoCampoID = ""
        Me.AvisoCuadroDeTexto.EsUnicoID = 0
        Me.AvisoCuadroDeTexto.EsUnicoTabla = ""
        Me.AvisoCuadroDeTexto.Location = New System.Drawing.Point(156, 269)
        Me.AvisoCuadroDeTexto.Margin = New System.Windows.Forms.Padding(4)
        Me.AvisoCuadroDeTexto.Minimo = 0
        Me.AvisoCuadroDeTexto.Modificado = False
        Me.AvisoCuadroDeTexto.Multiline = True
        Me.AvisoCuadroDeTexto.Name = "AvisoCuadroDeTexto"
        Me.AvisoCuadroDeTexto.Numerico_EsNumerico = False
        Me.AvisoCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.AvisoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.AvisoCuadroDeTexto.Obligatorio = False
        Me.AvisoCuadroDeTexto.ParametroID = 0
        Me.AvisoCuadroDeTexto.Size = New System.Drawing.Size(295, 58)
        Me.AvisoCuadroDeTexto.TabIndex = 6
        Me.AvisoCuadroDeTexto.ValorMaximo = 0R
        Me.AvisoCuadroDeTexto.ValorMinimo = 0R
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(57, 210)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 18)
        Me.Label1.TabIndex = 1000000015
        Me.Label1.Text = "Observacion"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(41, 175)
        Me.label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(108, 18)
        Me.label3.TabIndex = 1000000016
        Me.label3.Text = "Monto Maximo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(41, 137)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 18)
        Me.Label4.TabIndex = 1000000017
        Me.Label4.Text = "Monto Minimo "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(70, 104)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 18)
        Me.Label5.TabIndex = 1000000018
        Me.Label5.Text = "Porcentaje"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(87, 73)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 18)
        Me.Label6.TabIndex = 1000000019
        Me.Label6.Text = "Nombre"
        '
        'checkActivo
        '
        Me.checkActivo.AutoSize = True
        Me.checkActivo.Location = New System.Drawing.Point(156, 43)
        Me.checkActivo.Margin = New System.Windows.Forms.Padding(4)
        Me.checkActivo.Name = "checkActivo"
        Me.checkActivo.Size = New System.Drawing.Size(67, 22)
        Me.checkActivo.TabIndex = 7
        Me.checkActivo.Text = "Activo"
        Me.checkActivo.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(293, 176)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(249, 16)
        Me.Label7.TabIndex = 1000000020
        Me.Label7.Text = "* El % se aplicara hasta este monto max."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(293, 134)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(260, 32)
        Me.Label8.TabIndex = 1000000021
        Me.Label8.Text = "* Debe superar ese monto min para que el" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " % se active"
        '
        'frmEntDescuentos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 346)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.checkActivo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.AvisoCuadroDeTexto)
        Me.Controls.Add(Me.ObservacionCuadroDeTexto)
        Me.Controls.Add(Me.MontoMaximoCuadroDeTexto)
        Me.Controls.Add(Me.MinimoMontoCuadroDeTexto)
        Me.Controls.Add(Me.PorcentajeCuadroDeTexto)
        Me.Controls.Add(Me.NombreCuadroDeTexto)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmEntDescuentos"
        Me.Text = "Descuentos"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.NombreCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.PorcentajeCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.MinimoMontoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.MontoMaximoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.ObservacionCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.AvisoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.label3, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.checkActivo, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NombreCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents PorcentajeCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents MinimoMontoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents MontoMaximoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents ObservacionCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label2 As Label
    Friend WithEvents AvisoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label1 As Label
    Friend WithEvents label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents checkActivo As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
End Class
