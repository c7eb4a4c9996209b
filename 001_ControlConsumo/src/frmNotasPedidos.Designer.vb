<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotasPedidos
    Inherits ControlConsumo.FrmAHeredarEnt2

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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumProveCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.NumNotaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.DireccionCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nro Proveedor :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(38, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Nro Nota :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(36, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Direccion :"
        '
        'NumProveCuadroDeTexto
        '
        Me.NumProveCuadroDeTexto.EsUnicoCampo = ""
        Me.NumProveCuadroDeTexto.EsUnicoCampoID = ""
        Me.NumProveCuadroDeTexto.EsUnicoID = 0
        Me.NumProveCuadroDeTexto.EsUnicoTabla = ""
        Me.NumProveCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumProveCuadroDeTexto.Location = New System.Drawing.Point(120, 56)
        Me.NumProveCuadroDeTexto.Minimo = 0
        Me.NumProveCuadroDeTexto.Modificado = False
        Me.NumProveCuadroDeTexto.Name = "NumProveCuadroDeTexto"
        Me.NumProveCuadroDeTexto.Numerico_EsNumerico = True
        Me.NumProveCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.NumProveCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NumProveCuadroDeTexto.Obligatorio = False
        Me.NumProveCuadroDeTexto.ParametroID = 0
        Me.NumProveCuadroDeTexto.Size = New System.Drawing.Size(157, 21)
        Me.NumProveCuadroDeTexto.TabIndex = 3
        Me.NumProveCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumProveCuadroDeTexto.ValorMaximo = 0R
        Me.NumProveCuadroDeTexto.ValorMinimo = 0R
        '
        'NumNotaCuadroDeTexto
        '
        Me.NumNotaCuadroDeTexto.EsUnicoCampo = ""
        Me.NumNotaCuadroDeTexto.EsUnicoCampoID = ""
        Me.NumNotaCuadroDeTexto.EsUnicoID = 0
        Me.NumNotaCuadroDeTexto.EsUnicoTabla = ""
        Me.NumNotaCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumNotaCuadroDeTexto.Location = New System.Drawing.Point(120, 80)
        Me.NumNotaCuadroDeTexto.Minimo = 0
        Me.NumNotaCuadroDeTexto.Modificado = False
        Me.NumNotaCuadroDeTexto.Name = "NumNotaCuadroDeTexto"
        Me.NumNotaCuadroDeTexto.Numerico_EsNumerico = True
        Me.NumNotaCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.NumNotaCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NumNotaCuadroDeTexto.Obligatorio = False
        Me.NumNotaCuadroDeTexto.ParametroID = 0
        Me.NumNotaCuadroDeTexto.Size = New System.Drawing.Size(157, 21)
        Me.NumNotaCuadroDeTexto.TabIndex = 4
        Me.NumNotaCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumNotaCuadroDeTexto.ValorMaximo = 0R
        Me.NumNotaCuadroDeTexto.ValorMinimo = 0R
        '
        'DireccionCuadroDeTexto
        '
        Me.DireccionCuadroDeTexto.EsUnicoCampo = ""
        Me.DireccionCuadroDeTexto.EsUnicoCampoID = ""
        Me.DireccionCuadroDeTexto.EsUnicoID = 0
        Me.DireccionCuadroDeTexto.EsUnicoTabla = ""
        Me.DireccionCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DireccionCuadroDeTexto.Location = New System.Drawing.Point(120, 104)
        Me.DireccionCuadroDeTexto.Minimo = 0
        Me.DireccionCuadroDeTexto.Modificado = False
        Me.DireccionCuadroDeTexto.Multiline = True
        Me.DireccionCuadroDeTexto.Name = "DireccionCuadroDeTexto"
        Me.DireccionCuadroDeTexto.Numerico_EsNumerico = False
        Me.DireccionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.DireccionCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.DireccionCuadroDeTexto.Obligatorio = False
        Me.DireccionCuadroDeTexto.ParametroID = 0
        Me.DireccionCuadroDeTexto.Size = New System.Drawing.Size(206, 73)
        Me.DireccionCuadroDeTexto.TabIndex = 5
        Me.DireccionCuadroDeTexto.ValorMaximo = 0R
        Me.DireccionCuadroDeTexto.ValorMinimo = 0R
        '
        'frmNotasPedidos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(375, 183)
        Me.Controls.Add(Me.DireccionCuadroDeTexto)
        Me.Controls.Add(Me.NumNotaCuadroDeTexto)
        Me.Controls.Add(Me.NumProveCuadroDeTexto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmNotasPedidos"
        Me.Text = "frmNotasPedidos"
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.NumProveCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.NumNotaCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.DireccionCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumProveCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents NumNotaCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents DireccionCuadroDeTexto As ControlConsumo.CuadroDeTexto
End Class
