<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteAjustes
    Inherits ControlConsumo.frmAHeredarReporte

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReporteAjustes))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.dtpDesdeDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpHastaDate = New System.Windows.Forms.DateTimePicker()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboAlmacen = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.gbReporteResumen = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cboAjuste = New System.Windows.Forms.ComboBox()
        CType(Me.GridGroupingControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbReporteResumen.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridGroupingControl2
        '
        Me.GridGroupingControl2.Appearance.AnyCell.Font.Facename = "Verdana"
        Me.GridGroupingControl2.Appearance.AnyCell.TextColor = System.Drawing.Color.MidnightBlue
        Me.GridGroupingControl2.ChildGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridGroupingControl2.Location = New System.Drawing.Point(4, 40)
        Me.GridGroupingControl2.Margin = New System.Windows.Forms.Padding(4)
        Me.GridGroupingControl2.NestedTableGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.Size = New System.Drawing.Size(1305, 339)
        Me.GridGroupingControl2.TableOptions.AllowSortColumns = False
        Me.GridGroupingControl2.TableOptions.GridLineBorder = New Syncfusion.Windows.Forms.Grid.GridBorder(CType(6, Syncfusion.Windows.Forms.Grid.GridBorderStyle), System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer)))
        Me.GridGroupingControl2.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.TopLevelGroupOptions.ShowCaption = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(679, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(81, 37)
        Me.Button1.TabIndex = 41
        Me.Button1.Text = "Generar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'dtpDesdeDate
        '
        Me.dtpDesdeDate.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.dtpDesdeDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDesdeDate.Location = New System.Drawing.Point(47, 9)
        Me.dtpDesdeDate.Name = "dtpDesdeDate"
        Me.dtpDesdeDate.Size = New System.Drawing.Size(140, 20)
        Me.dtpDesdeDate.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(199, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Hasta:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Desde:"
        '
        'dtpHastaDate
        '
        Me.dtpHastaDate.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.dtpHastaDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHastaDate.Location = New System.Drawing.Point(238, 9)
        Me.dtpHastaDate.Name = "dtpHastaDate"
        Me.dtpHastaDate.Size = New System.Drawing.Size(142, 20)
        Me.dtpHastaDate.TabIndex = 37
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(401, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 13)
        Me.Label8.TabIndex = 61
        Me.Label8.Text = "Almacen:"
        '
        'cboAlmacen
        '
        Me.cboAlmacen.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboAlmacen.FormattingEnabled = True
        Me.cboAlmacen.Location = New System.Drawing.Point(453, 8)
        Me.cboAlmacen.Name = "cboAlmacen"
        Me.cboAlmacen.Size = New System.Drawing.Size(211, 21)
        Me.cboAlmacen.TabIndex = 60
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Button2.Location = New System.Drawing.Point(762, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(85, 37)
        Me.Button2.TabIndex = 62
        Me.Button2.Text = "Version 2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'gbReporteResumen
        '
        Me.gbReporteResumen.Controls.Add(Me.Label3)
        Me.gbReporteResumen.Controls.Add(Me.Button3)
        Me.gbReporteResumen.Controls.Add(Me.cboAjuste)
        Me.gbReporteResumen.Location = New System.Drawing.Point(873, -1)
        Me.gbReporteResumen.Name = "gbReporteResumen"
        Me.gbReporteResumen.Size = New System.Drawing.Size(436, 37)
        Me.gbReporteResumen.TabIndex = 63
        Me.gbReporteResumen.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Ajuste:"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(355, 9)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "Resumen"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'cboAjuste
        '
        Me.cboAjuste.FormattingEnabled = True
        Me.cboAjuste.Location = New System.Drawing.Point(50, 10)
        Me.cboAjuste.Name = "cboAjuste"
        Me.cboAjuste.Size = New System.Drawing.Size(299, 21)
        Me.cboAjuste.TabIndex = 0
        '
        'frmReporteAjustes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1318, 371)
        Me.Controls.Add(Me.gbReporteResumen)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboAlmacen)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.dtpDesdeDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpHastaDate)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmReporteAjustes"
        Me.Text = "Reportes Ajustes"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.GridGroupingControl2, 0)
        Me.Controls.SetChildIndex(Me.dtpHastaDate, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.dtpDesdeDate, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.cboAlmacen, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.Button2, 0)
        Me.Controls.SetChildIndex(Me.gbReporteResumen, 0)
        CType(Me.GridGroupingControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbReporteResumen.ResumeLayout(False)
        Me.gbReporteResumen.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dtpDesdeDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpHastaDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboAlmacen As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents gbReporteResumen As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents cboAjuste As System.Windows.Forms.ComboBox
End Class
