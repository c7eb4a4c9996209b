<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModificarExpiracionPaquete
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
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.cboPaquete = New ControlConsumo.ComboSYBEMEX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FechaLbl = New System.Windows.Forms.Label()
        Me.butBuscar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(115, 52)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(166, 26)
        Me.DateTimePicker1.TabIndex = 1000000002
        '
        'cboPaquete
        '
        Me.cboPaquete.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboPaquete.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPaquete.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaquete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPaquete.FormattingEnabled = True
        Me.cboPaquete.Location = New System.Drawing.Point(49, 84)
        Me.cboPaquete.Margin = New System.Windows.Forms.Padding(2)
        Me.cboPaquete.Name = "cboPaquete"
        Me.cboPaquete.Size = New System.Drawing.Size(281, 23)
        Me.cboPaquete.TabIndex = 1000000055
        Me.cboPaquete.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 16)
        Me.Label1.TabIndex = 1000000056
        Me.Label1.Text = "Plan"
        Me.Label1.Visible = False
        '
        'FechaLbl
        '
        Me.FechaLbl.AutoSize = True
        Me.FechaLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaLbl.Location = New System.Drawing.Point(59, 55)
        Me.FechaLbl.Name = "FechaLbl"
        Me.FechaLbl.Size = New System.Drawing.Size(49, 18)
        Me.FechaLbl.TabIndex = 1000000059
        Me.FechaLbl.Text = "Fecha"
        '
        'butBuscar
        '
        Me.butBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butBuscar.Image = My.Resources.Resources.search_icon
        Me.butBuscar.Location = New System.Drawing.Point(335, 81)
        Me.butBuscar.Name = "butBuscar"
        Me.butBuscar.Size = New System.Drawing.Size(39, 30)
        Me.butBuscar.TabIndex = 1000000060
        Me.butBuscar.UseVisualStyleBackColor = True
        Me.butBuscar.Visible = False
        '
        'frmModificarExpiracionPaquete
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 176)
        Me.Controls.Add(Me.butBuscar)
        Me.Controls.Add(Me.FechaLbl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboPaquete)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.KeyPreview = True
        Me.Name = "frmModificarExpiracionPaquete"
        Me.Text = "Modificar Expiracion Paquete"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.DateTimePicker1, 0)
        Me.Controls.SetChildIndex(Me.cboPaquete, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.FechaLbl, 0)
        Me.Controls.SetChildIndex(Me.butBuscar, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents cboPaquete As ComboSYBEMEX
    Friend WithEvents Label1 As Label
    Friend WithEvents FechaLbl As Label
    Friend WithEvents butBuscar As Button
End Class
