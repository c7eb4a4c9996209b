<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCategorias_Almacen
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
        Me.SalonComboSYBEMEX = New ControlConsumo.ComboSYBEMEX()
        Me.CategoriaSYBEMEX = New ControlConsumo.ComboSYBEMEX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AlmacenComboSYBEMEX = New ControlConsumo.ComboSYBEMEX()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SalonComboSYBEMEX
        '
        Me.SalonComboSYBEMEX.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.SalonComboSYBEMEX.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.SalonComboSYBEMEX.Enabled = False
        Me.SalonComboSYBEMEX.FormattingEnabled = True
        Me.SalonComboSYBEMEX.Location = New System.Drawing.Point(102, 23)
        Me.SalonComboSYBEMEX.Name = "SalonComboSYBEMEX"
        Me.SalonComboSYBEMEX.Size = New System.Drawing.Size(157, 21)
        Me.SalonComboSYBEMEX.TabIndex = 0
        '
        'CategoriaSYBEMEX
        '
        Me.CategoriaSYBEMEX.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CategoriaSYBEMEX.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CategoriaSYBEMEX.FormattingEnabled = True
        Me.CategoriaSYBEMEX.Location = New System.Drawing.Point(102, 50)
        Me.CategoriaSYBEMEX.Name = "CategoriaSYBEMEX"
        Me.CategoriaSYBEMEX.Size = New System.Drawing.Size(157, 21)
        Me.CategoriaSYBEMEX.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(48, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Salon: "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(33, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Categoria:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(34, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Almacen:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AlmacenComboSYBEMEX)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.CategoriaSYBEMEX)
        Me.GroupBox1.Controls.Add(Me.SalonComboSYBEMEX)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(288, 118)
        Me.GroupBox1.TabIndex = 1000000002
        Me.GroupBox1.TabStop = False
        '
        'AlmacenComboSYBEMEX
        '
        Me.AlmacenComboSYBEMEX.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.AlmacenComboSYBEMEX.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.AlmacenComboSYBEMEX.FormattingEnabled = True
        Me.AlmacenComboSYBEMEX.Location = New System.Drawing.Point(102, 79)
        Me.AlmacenComboSYBEMEX.Name = "AlmacenComboSYBEMEX"
        Me.AlmacenComboSYBEMEX.Size = New System.Drawing.Size(157, 21)
        Me.AlmacenComboSYBEMEX.TabIndex = 6
        '
        'frmCategorias_Almacen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(331, 194)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.Name = "frmCategorias_Almacen"
        Me.Text = "Categoria Almacen"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SalonComboSYBEMEX As ControlConsumo.ComboSYBEMEX
    Friend WithEvents CategoriaSYBEMEX As ControlConsumo.ComboSYBEMEX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents AlmacenComboSYBEMEX As ControlConsumo.ComboSYBEMEX
End Class
