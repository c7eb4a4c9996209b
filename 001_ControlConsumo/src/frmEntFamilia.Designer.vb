<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntFamilia
    Inherits FrmAHeredarEnt2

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
        Me.DescripcionCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.CodigoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Dim DescripcionLabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        DescripcionLabel = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'DescripcionLabel
        '
        DescripcionLabel.AutoSize = True
        DescripcionLabel.Location = New System.Drawing.Point(32, 101)
        DescripcionLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        DescripcionLabel.Name = "DescripcionLabel"
        DescripcionLabel.Size = New System.Drawing.Size(66, 13)
        DescripcionLabel.TabIndex = 1000000080
        DescripcionLabel.Text = "Descripcion:"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(55, 62)
        Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(43, 13)
        Label1.TabIndex = 1000000082
        Label1.Text = "Codigo:"
        '
        'DescripcionCuadroDeTexto
        '
        Me.DescripcionCuadroDeTexto.EsUnicoCampo = ""
        Me.DescripcionCuadroDeTexto.EsUnicoCampoID = ""
        Me.DescripcionCuadroDeTexto.EsUnicoID = 0
        Me.DescripcionCuadroDeTexto.EsUnicoTabla = ""
        Me.DescripcionCuadroDeTexto.Location = New System.Drawing.Point(103, 96)
        Me.DescripcionCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.DescripcionCuadroDeTexto.MaxLength = 300
        Me.DescripcionCuadroDeTexto.Minimo = 0
        Me.DescripcionCuadroDeTexto.Modificado = False
        Me.DescripcionCuadroDeTexto.Multiline = True
        Me.DescripcionCuadroDeTexto.Name = "DescripcionCuadroDeTexto"
        Me.DescripcionCuadroDeTexto.Numerico_EsNumerico = False
        Me.DescripcionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.DescripcionCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.DescripcionCuadroDeTexto.Obligatorio = False
        Me.DescripcionCuadroDeTexto.ParametroID = 0
        Me.DescripcionCuadroDeTexto.Size = New System.Drawing.Size(221, 24)
        Me.DescripcionCuadroDeTexto.TabIndex = 2
        Me.DescripcionCuadroDeTexto.ValorMaximo = 0.0R
        Me.DescripcionCuadroDeTexto.ValorMinimo = 0.0R
        '
        'CodigoCuadroDeTexto
        '
        Me.CodigoCuadroDeTexto.EsUnicoCampo = "Codigo"
        Me.CodigoCuadroDeTexto.EsUnicoCampoID = "FamiliaID"
        Me.CodigoCuadroDeTexto.EsUnicoID = 0
        Me.CodigoCuadroDeTexto.EsUnicoTabla = "Familias"
        Me.CodigoCuadroDeTexto.Location = New System.Drawing.Point(103, 59)
        Me.CodigoCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.CodigoCuadroDeTexto.MaxLength = 300
        Me.CodigoCuadroDeTexto.Minimo = 0
        Me.CodigoCuadroDeTexto.Modificado = False
        Me.CodigoCuadroDeTexto.Multiline = True
        Me.CodigoCuadroDeTexto.Name = "CodigoCuadroDeTexto"
        Me.CodigoCuadroDeTexto.Numerico_EsNumerico = False
        Me.CodigoCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CodigoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.CodigoCuadroDeTexto.Obligatorio = True
        Me.CodigoCuadroDeTexto.ParametroID = 0
        Me.CodigoCuadroDeTexto.Size = New System.Drawing.Size(125, 24)
        Me.CodigoCuadroDeTexto.TabIndex = 1
        Me.CodigoCuadroDeTexto.ValorMaximo = 0.0R
        Me.CodigoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'frmEntFamilia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 171)
        Me.Controls.Add(Label1)
        Me.Controls.Add(Me.CodigoCuadroDeTexto)
        Me.Controls.Add(DescripcionLabel)
        Me.Controls.Add(Me.DescripcionCuadroDeTexto)
        Me.KeyPreview = True
        Me.Name = "frmEntFamilia"
        Me.Text = "frmEntFamilia"
        Me.Controls.SetChildIndex(Me.DescripcionCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(DescripcionLabel, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.CodigoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Label1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DescripcionCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents CodigoCuadroDeTexto As CuadroDeTexto
End Class
