<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteForecast
    Inherits ControlConsumo.frmAHeredarReporte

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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.dtpDesdeDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpHastaDate = New System.Windows.Forms.DateTimePicker()
        Me.rbProductos = New System.Windows.Forms.RadioButton()
        Me.rbGrupos = New System.Windows.Forms.RadioButton()
        Me.rbBs = New System.Windows.Forms.RadioButton()
        CType(Me.GridGroupingControl2,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'GridGroupingControl2
        '
        Me.GridGroupingControl2.Appearance.AnyCell.Font.Facename = "Verdana"
        Me.GridGroupingControl2.Appearance.AnyCell.TextColor = System.Drawing.Color.MidnightBlue
        Me.GridGroupingControl2.ChildGroupOptions.ShowAddNewRecordBeforeDetails = false
        Me.GridGroupingControl2.Location = New System.Drawing.Point(5, 43)
        Me.GridGroupingControl2.NestedTableGroupOptions.ShowAddNewRecordBeforeDetails = false
        Me.GridGroupingControl2.Size = New System.Drawing.Size(1025, 263)
        Me.GridGroupingControl2.TableOptions.GridLineBorder = New Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid, System.Drawing.Color.FromArgb(CType(CType(208,Byte),Integer), CType(CType(215,Byte),Integer), CType(CType(229,Byte),Integer)))
        Me.GridGroupingControl2.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = false
        Me.GridGroupingControl2.TopLevelGroupOptions.ShowCaption = false
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(562, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "Generar"
        Me.Button1.UseVisualStyleBackColor = true
        '
        'dtpDesdeDate
        '
        Me.dtpDesdeDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesdeDate.Location = New System.Drawing.Point(67, 16)
        Me.dtpDesdeDate.Name = "dtpDesdeDate"
        Me.dtpDesdeDate.Size = New System.Drawing.Size(111, 20)
        Me.dtpDesdeDate.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(191, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Hasta:"
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Desde:"
        '
        'dtpHastaDate
        '
        Me.dtpHastaDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHastaDate.Location = New System.Drawing.Point(235, 16)
        Me.dtpHastaDate.Name = "dtpHastaDate"
        Me.dtpHastaDate.Size = New System.Drawing.Size(111, 20)
        Me.dtpHastaDate.TabIndex = 17
        '
        'rbProductos
        '
        Me.rbProductos.AutoSize = true
        Me.rbProductos.Checked = true
        Me.rbProductos.Location = New System.Drawing.Point(352, 18)
        Me.rbProductos.Name = "rbProductos"
        Me.rbProductos.Size = New System.Drawing.Size(73, 17)
        Me.rbProductos.TabIndex = 40
        Me.rbProductos.TabStop = true
        Me.rbProductos.Text = "Productos"
        Me.rbProductos.UseVisualStyleBackColor = true
        '
        'rbGrupos
        '
        Me.rbGrupos.AutoSize = true
        Me.rbGrupos.Location = New System.Drawing.Point(431, 16)
        Me.rbGrupos.Name = "rbGrupos"
        Me.rbGrupos.Size = New System.Drawing.Size(59, 17)
        Me.rbGrupos.TabIndex = 41
        Me.rbGrupos.Text = "Grupos"
        Me.rbGrupos.UseVisualStyleBackColor = true
        '
        'rbBs
        '
        Me.rbBs.AutoSize = true
        Me.rbBs.Location = New System.Drawing.Point(496, 16)
        Me.rbBs.Name = "rbBs"
        Me.rbBs.Size = New System.Drawing.Size(37, 17)
        Me.rbBs.TabIndex = 42
        Me.rbBs.Text = "Bs"
        Me.rbBs.UseVisualStyleBackColor = true
        '
        'frmReporteForecast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1042, 310)
        Me.Controls.Add(Me.rbBs)
        Me.Controls.Add(Me.rbGrupos)
        Me.Controls.Add(Me.rbProductos)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.dtpDesdeDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpHastaDate)
        Me.Name = "frmReporteForecast"
        Me.Text = "Reporte Forecast"
        Me.Controls.SetChildIndex(Me.dtpHastaDate, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.dtpDesdeDate, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.GridGroupingControl2, 0)
        Me.Controls.SetChildIndex(Me.rbProductos, 0)
        Me.Controls.SetChildIndex(Me.rbGrupos, 0)
        Me.Controls.SetChildIndex(Me.rbBs, 0)
        CType(Me.GridGroupingControl2,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dtpDesdeDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpHastaDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbProductos As System.Windows.Forms.RadioButton
    Friend WithEvents rbGrupos As System.Windows.Forms.RadioButton
    Friend WithEvents rbBs As System.Windows.Forms.RadioButton
End Class
