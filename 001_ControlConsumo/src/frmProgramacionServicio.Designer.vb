<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgramacionServicio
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
        Me.TipoProductoComboSYBEMEX = New ControlConsumo.ComboSYBEMEX()
        Me.ProductoComboSYBEMEX = New ControlConsumo.ComboSYBEMEX()
        Me.CantidadCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TipoProductoComboSYBEMEX
        '
        Me.TipoProductoComboSYBEMEX.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TipoProductoComboSYBEMEX.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TipoProductoComboSYBEMEX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TipoProductoComboSYBEMEX.FormattingEnabled = True
        Me.TipoProductoComboSYBEMEX.Location = New System.Drawing.Point(102, 23)
        Me.TipoProductoComboSYBEMEX.Name = "TipoProductoComboSYBEMEX"
        Me.TipoProductoComboSYBEMEX.Size = New System.Drawing.Size(326, 21)
        Me.TipoProductoComboSYBEMEX.TabIndex = 0
        '
        'ProductoComboSYBEMEX
        '
        Me.ProductoComboSYBEMEX.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ProductoComboSYBEMEX.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProductoComboSYBEMEX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProductoComboSYBEMEX.FormattingEnabled = True
        Me.ProductoComboSYBEMEX.Location = New System.Drawing.Point(102, 50)
        Me.ProductoComboSYBEMEX.Name = "ProductoComboSYBEMEX"
        Me.ProductoComboSYBEMEX.Size = New System.Drawing.Size(326, 21)
        Me.ProductoComboSYBEMEX.TabIndex = 1
        '
        'CantidadCuadroDeTexto
        '
        Me.CantidadCuadroDeTexto.EsUnicoCampo = ""
        Me.CantidadCuadroDeTexto.EsUnicoCampoID = ""
        Me.CantidadCuadroDeTexto.EsUnicoID = 0
        Me.CantidadCuadroDeTexto.EsUnicoTabla = ""
        Me.CantidadCuadroDeTexto.Location = New System.Drawing.Point(102, 80)
        Me.CantidadCuadroDeTexto.Minimo = 0
        Me.CantidadCuadroDeTexto.Modificado = False
        Me.CantidadCuadroDeTexto.Name = "CantidadCuadroDeTexto"
        Me.CantidadCuadroDeTexto.Numerico_EsNumerico = False
        Me.CantidadCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CantidadCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.CantidadCuadroDeTexto.Obligatorio = False
        Me.CantidadCuadroDeTexto.ParametroID = 0
        Me.CantidadCuadroDeTexto.Size = New System.Drawing.Size(60, 20)
        Me.CantidadCuadroDeTexto.TabIndex = 2
        Me.CantidadCuadroDeTexto.Text = "1"
        Me.CantidadCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CantidadCuadroDeTexto.ValorMaximo = 0R
        Me.CantidadCuadroDeTexto.ValorMinimo = 0R
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Tipo Producto: "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(33, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Producto:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(34, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Cantidad:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.CantidadCuadroDeTexto)
        Me.GroupBox1.Controls.Add(Me.ProductoComboSYBEMEX)
        Me.GroupBox1.Controls.Add(Me.TipoProductoComboSYBEMEX)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(448, 118)
        Me.GroupBox1.TabIndex = 1000000002
        Me.GroupBox1.TabStop = False
        '
        'frmProgramacionServicio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 194)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.Name = "frmProgramacionServicio"
        Me.Text = "ProgramacionServicio"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TipoProductoComboSYBEMEX As ControlConsumo.ComboSYBEMEX
    Friend WithEvents ProductoComboSYBEMEX As ControlConsumo.ComboSYBEMEX
    Friend WithEvents CantidadCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
