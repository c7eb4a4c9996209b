<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntBlackList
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
        Me.ObservacionCuadroDeTexto = New CuadroDeTexto()
        Me.txtNit = New CuadroDeTexto()
        Dim DescripcionLabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        DescripcionLabel = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'DescripcionLabel
        '
        DescripcionLabel.AutoSize = True
        DescripcionLabel.Location = New System.Drawing.Point(32, 100)
        DescripcionLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        DescripcionLabel.Name = "DescripcionLabel"
        DescripcionLabel.Size = New System.Drawing.Size(70, 13)
        DescripcionLabel.TabIndex = 1000000080
        DescripcionLabel.Text = "Observacion:"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(53, 69)
        Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(28, 13)
        Label1.TabIndex = 1000000086
        Label1.Text = "NIT:"
        '
        'ObservacionCuadroDeTexto
        '
        Me.ObservacionCuadroDeTexto.EsUnicoCampo = ""
        Me.ObservacionCuadroDeTexto.EsUnicoCampoID = ""
        Me.ObservacionCuadroDeTexto.EsUnicoID = 0
        Me.ObservacionCuadroDeTexto.EsUnicoTabla = ""
        Me.ObservacionCuadroDeTexto.Location = New System.Drawing.Point(102, 96)
        Me.ObservacionCuadroDeTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.ObservacionCuadroDeTexto.MaxLength = 300
        Me.ObservacionCuadroDeTexto.Minimo = 0
        Me.ObservacionCuadroDeTexto.Modificado = False
        Me.ObservacionCuadroDeTexto.Multiline = True
        Me.ObservacionCuadroDeTexto.Name = "ObservacionCuadroDeTexto"
        Me.ObservacionCuadroDeTexto.Numerico_EsNumerico = False
        Me.ObservacionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.ObservacionCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ObservacionCuadroDeTexto.Obligatorio = False
        Me.ObservacionCuadroDeTexto.ParametroID = 0
        Me.ObservacionCuadroDeTexto.Size = New System.Drawing.Size(221, 24)
        Me.ObservacionCuadroDeTexto.TabIndex = 2
        Me.ObservacionCuadroDeTexto.ValorMaximo = 0.0R
        Me.ObservacionCuadroDeTexto.ValorMinimo = 0.0R
        '
        'txtNit
        '
        Me.txtNit.EsUnicoCampo = ""
        Me.txtNit.EsUnicoCampoID = ""
        Me.txtNit.EsUnicoID = 0
        Me.txtNit.EsUnicoTabla = ""
        Me.txtNit.Location = New System.Drawing.Point(102, 65)
        Me.txtNit.Margin = New System.Windows.Forms.Padding(2)
        Me.txtNit.MaxLength = 20
        Me.txtNit.Minimo = 0
        Me.txtNit.Modificado = False
        Me.txtNit.Multiline = True
        Me.txtNit.Name = "txtNit"
        Me.txtNit.Numerico_EsNumerico = False
        Me.txtNit.Numerico_NumeroDecimales = 0
        Me.txtNit.Numerico_SeparadorMiles = False
        Me.txtNit.Obligatorio = True
        Me.txtNit.ParametroID = 0
        Me.txtNit.Size = New System.Drawing.Size(101, 24)
        Me.txtNit.TabIndex = 1
        Me.txtNit.ValorMaximo = 0.0R
        Me.txtNit.ValorMinimo = 0.0R
        '
        'frmEntBlackList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 157)
        Me.Controls.Add(Label1)
        Me.Controls.Add(Me.txtNit)
        Me.Controls.Add(DescripcionLabel)
        Me.Controls.Add(Me.ObservacionCuadroDeTexto)
        Me.Name = "frmEntBlackList"
        Me.Text = "frmEntBlackList"
        Me.Controls.SetChildIndex(Me.ObservacionCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(DescripcionLabel, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.txtNit, 0)
        Me.Controls.SetChildIndex(Label1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ObservacionCuadroDeTexto As CuadroDeTexto
    Friend WithEvents txtNit As CuadroDeTexto
End Class
