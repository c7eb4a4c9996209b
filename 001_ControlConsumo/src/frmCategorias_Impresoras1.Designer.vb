<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCategorias_Impresoras1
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
        Me.ImpresoraComboSYBEMEX = New ControlConsumo.ComboSYBEMEX()
        Me.SuspendLayout()
        '
        'SalonComboSYBEMEX
        '
        Me.SalonComboSYBEMEX.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.SalonComboSYBEMEX.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.SalonComboSYBEMEX.Enabled = False
        Me.SalonComboSYBEMEX.FormattingEnabled = True
        Me.SalonComboSYBEMEX.Location = New System.Drawing.Point(64, 57)
        Me.SalonComboSYBEMEX.Name = "SalonComboSYBEMEX"
        Me.SalonComboSYBEMEX.Size = New System.Drawing.Size(247, 21)
        Me.SalonComboSYBEMEX.TabIndex = 0
        '
        'CategoriaSYBEMEX
        '
        Me.CategoriaSYBEMEX.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CategoriaSYBEMEX.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CategoriaSYBEMEX.FormattingEnabled = True
        Me.CategoriaSYBEMEX.Location = New System.Drawing.Point(64, 89)
        Me.CategoriaSYBEMEX.Name = "CategoriaSYBEMEX"
        Me.CategoriaSYBEMEX.Size = New System.Drawing.Size(247, 21)
        Me.CategoriaSYBEMEX.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Salon: "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Categoria:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 121)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Impresora:"
        '
        'ImpresoraComboSYBEMEX
        '
        Me.ImpresoraComboSYBEMEX.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ImpresoraComboSYBEMEX.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ImpresoraComboSYBEMEX.FormattingEnabled = True
        Me.ImpresoraComboSYBEMEX.Location = New System.Drawing.Point(64, 118)
        Me.ImpresoraComboSYBEMEX.Name = "ImpresoraComboSYBEMEX"
        Me.ImpresoraComboSYBEMEX.Size = New System.Drawing.Size(247, 21)
        Me.ImpresoraComboSYBEMEX.TabIndex = 6
        '
        'frmCategorias_Impresoras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(331, 164)
        Me.Controls.Add(Me.ImpresoraComboSYBEMEX)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CategoriaSYBEMEX)
        Me.Controls.Add(Me.SalonComboSYBEMEX)
        Me.KeyPreview = True
        Me.Name = "frmCategorias_Impresoras"
        Me.Text = "Categoria Impresora"
        Me.Controls.SetChildIndex(Me.SalonComboSYBEMEX, 0)
        Me.Controls.SetChildIndex(Me.CategoriaSYBEMEX, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.ImpresoraComboSYBEMEX, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SalonComboSYBEMEX As ControlConsumo.ComboSYBEMEX
    Friend WithEvents CategoriaSYBEMEX As ControlConsumo.ComboSYBEMEX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ImpresoraComboSYBEMEX As ControlConsumo.ComboSYBEMEX
End Class
