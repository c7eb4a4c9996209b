<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntReferencias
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
        Me.ReferenciaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ReferenciaCuadroDeTexto
        '
        Me.ReferenciaCuadroDeTexto.EsUnicoCampo = "ReferidoPor"
        Me.ReferenciaCuadroDeTexto.EsUnicoCampoID = "ReferenciaID"
        Me.ReferenciaCuadroDeTexto.EsUnicoID = 0
        Me.ReferenciaCuadroDeTexto.EsUnicoTabla = "Referencias"
        Me.ReferenciaCuadroDeTexto.Location = New System.Drawing.Point(90, 32)
        Me.ReferenciaCuadroDeTexto.MaxLength = 19
        Me.ReferenciaCuadroDeTexto.Minimo = 0
        Me.ReferenciaCuadroDeTexto.Modificado = False
        Me.ReferenciaCuadroDeTexto.Name = "ReferenciaCuadroDeTexto"
        Me.ReferenciaCuadroDeTexto.Numerico_EsNumerico = False
        Me.ReferenciaCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.ReferenciaCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ReferenciaCuadroDeTexto.Obligatorio = False
        Me.ReferenciaCuadroDeTexto.ParametroID = 0
        Me.ReferenciaCuadroDeTexto.Size = New System.Drawing.Size(182, 20)
        Me.ReferenciaCuadroDeTexto.TabIndex = 1000000025
        Me.ReferenciaCuadroDeTexto.ValorMaximo = 0R
        Me.ReferenciaCuadroDeTexto.ValorMinimo = 0R
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 1000000026
        Me.Label1.Text = "Referencia:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ReferenciaCuadroDeTexto)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 53)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(286, 76)
        Me.GroupBox1.TabIndex = 1000000027
        Me.GroupBox1.TabStop = False
        '
        'frmEntReferencias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(319, 145)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmEntReferencias"
        Me.Text = "frmReferencias"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReferenciaCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
