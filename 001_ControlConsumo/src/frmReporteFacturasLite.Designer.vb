<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteFacturasLite
    Inherits ControlConsumo.frmAHeredarReporte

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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.dtpDesdeDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpHastaDate = New System.Windows.Forms.DateTimePicker()
        Me.chbNombre = New System.Windows.Forms.CheckBox()
        Me.chbSNombre = New System.Windows.Forms.CheckBox()
        Me.chbAnulado = New System.Windows.Forms.CheckBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.chbPagoCon = New System.Windows.Forms.CheckBox()
        CType(Me.GridGroupingControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridGroupingControl2
        '
        Me.GridGroupingControl2.Appearance.AnyCell.Font.Facename = "Verdana"
        Me.GridGroupingControl2.Appearance.AnyCell.TextColor = System.Drawing.Color.MidnightBlue
        Me.GridGroupingControl2.ChildGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.Location = New System.Drawing.Point(0, 37)
        Me.GridGroupingControl2.Margin = New System.Windows.Forms.Padding(4)
        Me.GridGroupingControl2.NestedTableGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.Size = New System.Drawing.Size(995, 472)
        Me.GridGroupingControl2.TableOptions.AllowSortColumns = False
        Me.GridGroupingControl2.TableOptions.GridLineBorder = New Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.ColoredLines, System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer)))
        Me.GridGroupingControl2.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.TopLevelGroupOptions.ShowCaption = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(564, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 37)
        Me.Button1.TabIndex = 41
        Me.Button1.Text = "Generar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'dtpDesdeDate
        '
        Me.dtpDesdeDate.CustomFormat = "dd/MM/yyyy   HH:mm:ss"
        Me.dtpDesdeDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDesdeDate.Location = New System.Drawing.Point(42, 5)
        Me.dtpDesdeDate.Name = "dtpDesdeDate"
        Me.dtpDesdeDate.Size = New System.Drawing.Size(146, 20)
        Me.dtpDesdeDate.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(195, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Hasta:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Desde:"
        '
        'dtpHastaDate
        '
        Me.dtpHastaDate.CustomFormat = "dd/MM/yyyy   HH:mm:ss"
        Me.dtpHastaDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHastaDate.Location = New System.Drawing.Point(233, 5)
        Me.dtpHastaDate.Name = "dtpHastaDate"
        Me.dtpHastaDate.Size = New System.Drawing.Size(157, 20)
        Me.dtpHastaDate.TabIndex = 37
        '
        'chbNombre
        '
        Me.chbNombre.AutoSize = True
        Me.chbNombre.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbNombre.Checked = True
        Me.chbNombre.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbNombre.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbNombre.Location = New System.Drawing.Point(405, 0)
        Me.chbNombre.Name = "chbNombre"
        Me.chbNombre.Size = New System.Drawing.Size(66, 17)
        Me.chbNombre.TabIndex = 42
        Me.chbNombre.Text = "Con NIT"
        Me.chbNombre.UseVisualStyleBackColor = True
        '
        'chbSNombre
        '
        Me.chbSNombre.AutoSize = True
        Me.chbSNombre.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbSNombre.Checked = True
        Me.chbSNombre.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbSNombre.Location = New System.Drawing.Point(408, 18)
        Me.chbSNombre.Name = "chbSNombre"
        Me.chbSNombre.Size = New System.Drawing.Size(62, 17)
        Me.chbSNombre.TabIndex = 43
        Me.chbSNombre.Text = "Sin NIT"
        Me.chbSNombre.UseVisualStyleBackColor = True
        '
        'chbAnulado
        '
        Me.chbAnulado.AutoSize = True
        Me.chbAnulado.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbAnulado.Checked = True
        Me.chbAnulado.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbAnulado.Location = New System.Drawing.Point(479, 0)
        Me.chbAnulado.Name = "chbAnulado"
        Me.chbAnulado.Size = New System.Drawing.Size(79, 17)
        Me.chbAnulado.TabIndex = 44
        Me.chbAnulado.Text = "+ Anuladas"
        Me.chbAnulado.UseVisualStyleBackColor = True
        '
        'chbPagoCon
        '
        Me.chbPagoCon.AutoSize = True
        Me.chbPagoCon.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbPagoCon.Location = New System.Drawing.Point(486, 19)
        Me.chbPagoCon.Name = "chbPagoCon"
        Me.chbPagoCon.Size = New System.Drawing.Size(73, 17)
        Me.chbPagoCon.TabIndex = 48
        Me.chbPagoCon.Text = "Pago Con"
        Me.chbPagoCon.UseVisualStyleBackColor = True
        Me.chbPagoCon.Visible = False
        '
        'frmReporteFacturasLite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1008, 98)
        Me.Controls.Add(Me.chbPagoCon)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chbAnulado)
        Me.Controls.Add(Me.chbSNombre)
        Me.Controls.Add(Me.chbNombre)
        Me.Controls.Add(Me.dtpDesdeDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpHastaDate)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmReporteFacturasLite"
        Me.Text = "Reportes Facturas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.GridGroupingControl2, 0)
        Me.Controls.SetChildIndex(Me.dtpHastaDate, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.dtpDesdeDate, 0)
        Me.Controls.SetChildIndex(Me.chbNombre, 0)
        Me.Controls.SetChildIndex(Me.chbSNombre, 0)
        Me.Controls.SetChildIndex(Me.chbAnulado, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.chbPagoCon, 0)
        CType(Me.GridGroupingControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dtpDesdeDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpHastaDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents chbNombre As System.Windows.Forms.CheckBox
    Friend WithEvents chbSNombre As System.Windows.Forms.CheckBox
    Friend WithEvents chbAnulado As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents chbPagoCon As CheckBox
End Class
