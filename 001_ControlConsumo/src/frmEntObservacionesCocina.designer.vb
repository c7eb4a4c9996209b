Imports ControlConsumoLib
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntObservacionesCocina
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
        Me.OrdenCuadroDeTexto = New CuadroDeTexto()
        Me.DescripcionCuadroDeTexto = New CuadroDeTexto()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(53, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 1000000002
        Me.Label1.Text = "Orden"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 1000000003
        Me.Label2.Text = "Descripcion"
        '
        'OrdenCuadroDeTexto
        '
        Me.OrdenCuadroDeTexto.EsUnicoCampo = "Orden"
        Me.OrdenCuadroDeTexto.EsUnicoCampoID = "ObservacionCocinaID"
        Me.OrdenCuadroDeTexto.EsUnicoID = 0
        Me.OrdenCuadroDeTexto.EsUnicoTabla = "ObservacionesCocina"
        Me.OrdenCuadroDeTexto.Location = New System.Drawing.Point(95, 53)
        Me.OrdenCuadroDeTexto.Minimo = 0
        Me.OrdenCuadroDeTexto.Modificado = False
        Me.OrdenCuadroDeTexto.Name = "OrdenCuadroDeTexto"
        Me.OrdenCuadroDeTexto.Numerico_EsNumerico = True
        Me.OrdenCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.OrdenCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.OrdenCuadroDeTexto.Obligatorio = True
        Me.OrdenCuadroDeTexto.ParametroID = 0
        Me.OrdenCuadroDeTexto.Size = New System.Drawing.Size(100, 20)
        Me.OrdenCuadroDeTexto.TabIndex = 1000000004
        Me.OrdenCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.OrdenCuadroDeTexto.ValorMaximo = 0.0R
        Me.OrdenCuadroDeTexto.ValorMinimo = 0.0R
        '
        'DescripcionCuadroDeTexto
        '
        Me.DescripcionCuadroDeTexto.EsUnicoCampo = ""
        Me.DescripcionCuadroDeTexto.EsUnicoCampoID = ""
        Me.DescripcionCuadroDeTexto.EsUnicoID = 0
        Me.DescripcionCuadroDeTexto.EsUnicoTabla = ""
        Me.DescripcionCuadroDeTexto.Location = New System.Drawing.Point(95, 79)
        Me.DescripcionCuadroDeTexto.Minimo = 0
        Me.DescripcionCuadroDeTexto.Modificado = False
        Me.DescripcionCuadroDeTexto.Name = "DescripcionCuadroDeTexto"
        Me.DescripcionCuadroDeTexto.Numerico_EsNumerico = False
        Me.DescripcionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.DescripcionCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.DescripcionCuadroDeTexto.Obligatorio = True
        Me.DescripcionCuadroDeTexto.ParametroID = 0
        Me.DescripcionCuadroDeTexto.Size = New System.Drawing.Size(336, 20)
        Me.DescripcionCuadroDeTexto.TabIndex = 1000000005
        Me.DescripcionCuadroDeTexto.ValorMaximo = 0.0R
        Me.DescripcionCuadroDeTexto.ValorMinimo = 0.0R
        '
        'frmEntObservacionesCocina
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(485, 123)
        Me.Controls.Add(Me.DescripcionCuadroDeTexto)
        Me.Controls.Add(Me.OrdenCuadroDeTexto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Name = "frmEntObservacionesCocina"
        Me.Text = "Observaciones"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.OrdenCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.DescripcionCuadroDeTexto, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents OrdenCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents DescripcionCuadroDeTexto As ControlConsumo.CuadroDeTexto
End Class
