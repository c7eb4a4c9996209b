<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntTiposProductosPY
    Inherits ControlConsumo.FrmAHeredarEnt2

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OrdenTxt = New ControlConsumo.CuadroDeTexto()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SKUTxt = New ControlConsumo.CuadroDeTexto()
        Me.NombreTxt = New ControlConsumo.CuadroDeTexto()
        Me.SuspendLayout()
        '
        'txtTodoCorrecto
        '
        Me.txtTodoCorrecto.Margin = New System.Windows.Forms.Padding(4)
        '
        'OrdenTxt
        '
        Me.OrdenTxt.EsUnicoCampo = ""
        Me.OrdenTxt.EsUnicoCampoID = ""
        Me.OrdenTxt.EsUnicoID = 0
        Me.OrdenTxt.EsUnicoTabla = ""
        Me.OrdenTxt.Location = New System.Drawing.Point(80, 143)
        Me.OrdenTxt.Margin = New System.Windows.Forms.Padding(2)
        Me.OrdenTxt.MaxLength = 50
        Me.OrdenTxt.Minimo = 0
        Me.OrdenTxt.Modificado = False
        Me.OrdenTxt.Name = "OrdenTxt"
        Me.OrdenTxt.Numerico_EsNumerico = True
        Me.OrdenTxt.Numerico_NumeroDecimales = 0
        Me.OrdenTxt.Numerico_SeparadorMiles = False
        Me.OrdenTxt.Obligatorio = True
        Me.OrdenTxt.ParametroID = 0
        Me.OrdenTxt.Size = New System.Drawing.Size(86, 20)
        Me.OrdenTxt.TabIndex = 3
        Me.OrdenTxt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.OrdenTxt.ValorMaximo = 0R
        Me.OrdenTxt.ValorMinimo = 0R
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 146)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 1000000002
        Me.Label1.Text = "Orden"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 1000000003
        Me.Label2.Text = "Nombre:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 1000000005
        Me.Label3.Text = "SKU:"
        '
        'SKUTxt
        '
        Me.SKUTxt.EsUnicoCampo = ""
        Me.SKUTxt.EsUnicoCampoID = ""
        Me.SKUTxt.EsUnicoID = 0
        Me.SKUTxt.EsUnicoTabla = ""
        Me.SKUTxt.Location = New System.Drawing.Point(80, 88)
        Me.SKUTxt.Margin = New System.Windows.Forms.Padding(2)
        Me.SKUTxt.MaxLength = 50
        Me.SKUTxt.Minimo = 0
        Me.SKUTxt.Modificado = False
        Me.SKUTxt.Name = "SKUTxt"
        Me.SKUTxt.Numerico_EsNumerico = False
        Me.SKUTxt.Numerico_NumeroDecimales = 0
        Me.SKUTxt.Numerico_SeparadorMiles = False
        Me.SKUTxt.Obligatorio = False
        Me.SKUTxt.ParametroID = 0
        Me.SKUTxt.Size = New System.Drawing.Size(208, 20)
        Me.SKUTxt.TabIndex = 1
        Me.SKUTxt.ValorMaximo = 0R
        Me.SKUTxt.ValorMinimo = 0R
        '
        'NombreTxt
        '
        Me.NombreTxt.EsUnicoCampo = ""
        Me.NombreTxt.EsUnicoCampoID = ""
        Me.NombreTxt.EsUnicoID = 0
        Me.NombreTxt.EsUnicoTabla = ""
        Me.NombreTxt.Location = New System.Drawing.Point(80, 115)
        Me.NombreTxt.Margin = New System.Windows.Forms.Padding(2)
        Me.NombreTxt.MaxLength = 50
        Me.NombreTxt.Minimo = 0
        Me.NombreTxt.Modificado = False
        Me.NombreTxt.Name = "NombreTxt"
        Me.NombreTxt.Numerico_EsNumerico = False
        Me.NombreTxt.Numerico_NumeroDecimales = 0
        Me.NombreTxt.Numerico_SeparadorMiles = False
        Me.NombreTxt.Obligatorio = False
        Me.NombreTxt.ParametroID = 0
        Me.NombreTxt.Size = New System.Drawing.Size(208, 20)
        Me.NombreTxt.TabIndex = 2
        Me.NombreTxt.ValorMaximo = 0R
        Me.NombreTxt.ValorMinimo = 0R
        '
        'frmEntTiposProductosPY
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(317, 196)
        Me.Controls.Add(Me.NombreTxt)
        Me.Controls.Add(Me.SKUTxt)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.OrdenTxt)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmEntTiposProductosPY"
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.OrdenTxt, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.SKUTxt, 0)
        Me.Controls.SetChildIndex(Me.NombreTxt, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OrdenTxt As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SKUTxt As ControlConsumo.CuadroDeTexto
    Friend WithEvents NombreTxt As ControlConsumo.CuadroDeTexto
End Class
