<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntCategoriasProduccion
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
        Me.NombreCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'NombreCuadroDeTexto
        '
        Me.NombreCuadroDeTexto.EsUnicoCampo = ""
        Me.NombreCuadroDeTexto.EsUnicoCampoID = ""
        Me.NombreCuadroDeTexto.EsUnicoID = 0
        Me.NombreCuadroDeTexto.EsUnicoTabla = ""
        Me.NombreCuadroDeTexto.Location = New System.Drawing.Point(80, 64)
        Me.NombreCuadroDeTexto.Minimo = 0
        Me.NombreCuadroDeTexto.Modificado = False
        Me.NombreCuadroDeTexto.Name = "NombreCuadroDeTexto"
        Me.NombreCuadroDeTexto.Numerico_EsNumerico = False
        Me.NombreCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.NombreCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NombreCuadroDeTexto.Obligatorio = False
        Me.NombreCuadroDeTexto.ParametroID = 0
        Me.NombreCuadroDeTexto.Size = New System.Drawing.Size(327, 20)
        Me.NombreCuadroDeTexto.TabIndex = 1000000002
        Me.NombreCuadroDeTexto.ValorMaximo = 0R
        Me.NombreCuadroDeTexto.ValorMinimo = 0R
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 1000000003
        Me.Label1.Text = "Nombre:"
        Me.NombreCuadroDeTexto.TabIndex = 1
        Me.NombreCuadroDeTexto.Obligatorio = True
        Me.NombreCuadroDeTexto.MaxLength = 100
        Me.NombreCuadroDeTexto.EsUnicoCampo = "Nombre"
        Me.NombreCuadroDeTexto.EsUnicoCampoID = "CategoriaProduccionID"
        Me.NombreCuadroDeTexto.EsUnicoTabla = "CategoriasProduccion"
        '
        'frmEntCategoriasProduccion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(464, 116)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NombreCuadroDeTexto)
        Me.Name = "frmEntCategoriasProduccion"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.NombreCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NombreCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
